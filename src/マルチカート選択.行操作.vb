' Builds and drives a table of multi-cart rows on a form, one per game file. Each row is a set of
' parallel control arrays that share an index: a file path, a title, PRG and CHR page counts, a
' mapper label, a computed start page, and insert and delete buttons. Load sizes the arrays to
' 最大作成テーブル数 and shows only the rows that fit 最大PRGページ数. It restores each row's text from
' My.Settings under the control names, then clears and seeds the shared menu buffer before loading
' fonts and codes. Row handlers recover their row from the last two characters of the sender's
' Name. Every edit that moves, clears or loads rows ends by calling セグメント開始表示, which rechecks each
' file, fills default page counts, and recomputes start pages and totals.
Partial Public Class マルチカート選択
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs as the form opens and publishes the form through マルチカート_HDL. The row arrays built below
    ''' must exist before the settings restore and the first セグメント開始表示 call, because both index all
    ''' 最大作成テーブル数 rows.
    ''' </summary>
    Private Sub マルチカート_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim 建設日時 As String

        Dim i, カセット位置 As Integer

        Dim バッファ(), ハート字形() As Byte

        建設日時 = "2014/06/25 12:34:56"

        ReDim ハート字形(8)


        マルチカート_HDL = Me
        If NES出力フラグ = 1 Then
            フォント作成ボタン.Visible = True

        End If

        ＲＡＭカセットタイプ表示.Text = メイン_HDL.RAMカセット選択入力.Text

        カセット位置 = InStr(ＲＡＭカセットタイプ表示.Text, "マッパー１")
        NESファイル作成.Enabled = True
        NESファイル作成.Visible = True
        NESファイル名ラベル.Enabled = True
        NESファイル名ラベル.Visible = True
        NESファイル名入力.Enabled = True
        NESファイル名入力.Visible = True

        ' Page limits come from the ROM sizes. Mapper type 5 counts PRG in 8 KB units less four;
        ' other types count it in 16 KB units less one; CHR is always 8 KB units less one. For a
        ' 524288-byte PRG, type 5 gives 64 - 4 = 60 and other types give 32 - 1 = 31.
        If マッパータイプ = 5 Then
            最大PRGページ数 = FROM_PRGサイズ \ 8192 - 4
            最大CHRページ数 = FROM_CHRサイズ \ 8192 - 1
        Else
            最大PRGページ数 = FROM_PRGサイズ \ 16384 - 1
            最大CHRページ数 = FROM_CHRサイズ \ 8192 - 1

            ' With no CHR this gives 0 \ 8192 - 0 = 0, instead of the -1 from the line above.
            If FROM_CHRサイズ = 0 Then
                最大CHRページ数 = FROM_CHRサイズ \ 8192 - 0
            End If

        End If

        ' Also covers mapper type 5, whose branch has no zero-CHR case, so 最大CHRページ数 does not stay
        ' at -1.
        If FROM_CHRサイズ = 0 Then

            最大CHRページ数 = 0

        End If

        ' LIST2 is the same ListView as LIST1, so writes through either show in the message list
        ' window opened here.
        MSG_LST.Show()
        LIST1 = MSG_LST.ListView1

        LIST2 = LIST1

        ' Panel2 stays hidden while the rows are created and filled. It is shown again once the
        ' restored values and start pages are in place.
        Panel2.Visible = False

        ' Each column is a separate array of 最大作成テーブル数 controls. Index i in every array is the
        ' same row, placed at Top = i * 20, so row 3 sits 60 pixels down.
        ReDim LineNumberLabels(最大作成テーブル数 - 1)

        For i = 0 To 最大作成テーブル数 - 1

            LineNumberLabels(i) = New Label()

            ' The "_00" format makes every name end in two digits, for example No_07 for row 7.
            ' Handlers parse those two digits back into the row index, so the scheme holds for
            ' rows 0 through 99.
            LineNumberLabels(i).Name = "No" & Format(i, "_00")
            LineNumberLabels(i).Text = ""
            LineNumberLabels(i).Left = 5 + 0
            LineNumberLabels(i).Top = 0 + (i * 20)

            LineNumberLabels(i).Width = 23
            LineNumberLabels(i).Height = 16
            LineNumberLabels(i).AutoSize = False
            LineNumberLabels(i).BorderStyle = BorderStyle.Fixed3D

            LineNumberLabels(i).BackColor = Color.Gold

            LineNumberLabels(i).Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
            ' Shows the 1-based row number, while 選択番号 in the same row later shows a 0-based start
            ' page.
            LineNumberLabels(i).Text = i + 1

            LineNumberLabels(i).TextAlign = ContentAlignment.MiddleRight

            ' Rows at or past 最大PRGページ数 are created but hidden. With a limit of 31, rows 31 and up
            ' are hidden, and every column repeats the same test.
            If i > 最大PRGページ数 - 1 Then
                LineNumberLabels(i).Visible = False
            End If

            ' Adding the label to Panel2 after the form reparents it, so Panel2 is its final
            ' parent.
            Me.Controls.Add(LineNumberLabels(i))
            Panel2.Controls.Add(LineNumberLabels(i))

            ' Clicking the number toggles the row's highlight through 行番号表示ボタン_Click.
            AddHandler LineNumberLabels(i).Click, AddressOf 行番号表示ボタン_Click


        Next

        ' Start-page labels start blank. セグメント開始表示 fills them from the PRG counts, and they are
        ' not read from settings.
        ReDim 選択番号(最大作成テーブル数 - 1)

        For i = 0 To 最大作成テーブル数 - 1

            選択番号(i) = New Label()

            選択番号(i).Name = "開始ページ" & Format(i, "_00")
            選択番号(i).Text = ""
            選択番号(i).Left = 36 + 0
            選択番号(i).Top = 0 + (i * 20)

            選択番号(i).Width = 31
            選択番号(i).Height = 16
            選択番号(i).AutoSize = False
            選択番号(i).BorderStyle = BorderStyle.Fixed3D
            選択番号(i).Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)

            選択番号(i).BackColor = Color.Aquamarine
            選択番号(i).Text = i + 1

            選択番号(i).TextAlign = ContentAlignment.MiddleRight

            If i > 最大PRGページ数 - 1 Then
                選択番号(i).Visible = False
            End If

            Me.Controls.Add(選択番号(i))
            Panel2.Controls.Add(選択番号(i))


        Next

        ReDim 表示タイトル名(最大作成テーブル数 - 1)
        For i = 0 To 最大作成テーブル数 - 1

            表示タイトル名(i) = New TextBox()

            表示タイトル名(i).Name = "表示タイトル名" & Format(i, "_00")
            表示タイトル名(i).Text = ""
            表示タイトル名(i).Left = 78 + 0
            表示タイトル名(i).Top = 0 + (i * 20)

            表示タイトル名(i).Width = 200
            表示タイトル名(i).Height = 19

            If i > 最大PRGページ数 - 1 Then
                表示タイトル名(i).Visible = False
            End If

            Panel2.Controls.Add(表示タイトル名(i))

            ' Title boxes get text-drag handlers here and the file-drop handlers again below, so
            ' one box accepts both plain text and dropped files.
            AddHandler 表示タイトル名(i).KeyDown, AddressOf 表示タイトル名_KeyDown

            AddHandler 表示タイトル名(i).DragEnter,
                AddressOf 表示タイトル名_DragEnter
            AddHandler 表示タイトル名(i).DragDrop,
                AddressOf 表示タイトル名_Dragdrop
            AddHandler 表示タイトル名(i).Enter,
                AddressOf 表示タイトル名_Enter
            AddHandler 表示タイトル名(i).Leave,
                AddressOf 表示タイトル名_Leave


        Next

        ' Each row's PRG count drives both its start page and the total shown against 最大PRGページ数.
        ReDim PRGページ数表示(最大作成テーブル数 - 1)

        For i = 0 To 最大作成テーブル数 - 1

            PRGページ数表示(i) = New Label()

            PRGページ数表示(i).Name = "PRGページ数表示" & Format(i, "_00")
            PRGページ数表示(i).Text = ""
            PRGページ数表示(i).Left = 290
            PRGページ数表示(i).Top = 0 + (i * 20)

            PRGページ数表示(i).Width = 24
            PRGページ数表示(i).Height = 14
            PRGページ数表示(i).AutoSize = False
            PRGページ数表示(i).BorderStyle = BorderStyle.Fixed3D
            PRGページ数表示(i).Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            PRGページ数表示(i).TextAlign = ContentAlignment.MiddleRight

            PRGページ数表示(i).BackColor = Color.Aquamarine

            If i > 最大PRGページ数 - 1 Then
                PRGページ数表示(i).Visible = False
            End If


            Panel2.Controls.Add(PRGページ数表示(i))

        Next

        ReDim CHRページ数表示(最大作成テーブル数 - 1)

        For i = 0 To 最大作成テーブル数 - 1

            CHRページ数表示(i) = New Label()

            CHRページ数表示(i).Name = "CHRページ数表示" & Format(i, "_00")
            CHRページ数表示(i).Text = ""
            CHRページ数表示(i).Left = 330
            CHRページ数表示(i).Top = 0 + (i * 20)

            CHRページ数表示(i).Width = 24
            CHRページ数表示(i).Height = 14
            CHRページ数表示(i).AutoSize = False
            CHRページ数表示(i).BorderStyle = BorderStyle.Fixed3D
            CHRページ数表示(i).Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            CHRページ数表示(i).TextAlign = ContentAlignment.MiddleRight

            CHRページ数表示(i).BackColor = Color.Aquamarine

            If i > 最大PRGページ数 - 1 Then
                CHRページ数表示(i).Visible = False
            End If

            Panel2.Controls.Add(CHRページ数表示(i))

        Next


        ReDim 選択ファイル名(最大作成テーブル数 - 1)
        ReDim コンテキストメニュー(最大作成テーブル数 - 1)
        ReDim コンテキストメニュー2(最大作成テーブル数 - 1)

        For i = 0 To 最大作成テーブル数 - 1

            選択ファイル名(i) = New TextBox()
            選択ファイル名(i).Name = "選択ファイル名" & Format(i, "_00")
            選択ファイル名(i).Text = ""
            選択ファイル名(i).Left = 357

            選択ファイル名(i).Top = 0 + (i * 20)

            選択ファイル名(i).Width = 348
            選択ファイル名(i).Height = 19

            選択ファイル名(i).AllowDrop = True
            選択ファイル名(i).HideSelection = False

            If i > 最大PRGページ数 - 1 Then
                選択ファイル名(i).Visible = False
            End If

            選択ファイル名(i).ContextMenuStrip = ContextMenuStrip1
            ' Mono は TextBox 既定の右クリックメニューを先に出すので外す（Windows では元々 Nothing）
            選択ファイル名(i).ContextMenu = Nothing

            AddHandler 選択ファイル名(i).ContextMenuStripChanged,
               AddressOf ＸＴＲファイルの編集_ToolStripMenuItem_Click


            AddHandler 選択ファイル名(i).ContextMenuStripChanged,
                AddressOf ファイルフォルダの表示ToolStripMenuItem_Click

            Panel2.Controls.Add(選択ファイル名(i))

            ' The drop handlers read the row from the sender's name, so a file dropped on a row's
            ' path box loads into that same row.
            AddHandler 選択ファイル名(i).DragEnter,
                AddressOf 選択ファイル名_DragEnter
            AddHandler 選択ファイル名(i).DragDrop,
                AddressOf 選択ファイル名_Dragdrop
            AddHandler 選択ファイル名(i).Enter,
                AddressOf 選択ファイル名_Enter
            AddHandler 選択ファイル名(i).Leave,
                AddressOf 選択ファイル名_Leave
            AddHandler 選択ファイル名(i).MouseClick,
                AddressOf 選択ファイル名_MouseClick

            表示タイトル名(i).AllowDrop = True

            ' With AllowDrop now set, the title box also accepts file drops, and a dropped file
            ' loads into the row just as it does on the path box.
            AddHandler 表示タイトル名(i).DragEnter,
                AddressOf 選択ファイル名_DragEnter
            AddHandler 表示タイトル名(i).DragDrop,
                AddressOf 選択ファイル名_Dragdrop
            AddHandler 表示タイトル名(i).Enter,
                AddressOf 選択ファイル名_Enter
            ' Leaving an edited title also triggers a recount through 選択ファイル名_Leave, in addition
            ' to 表示タイトル名_Leave updating 最終選択行.
            AddHandler 表示タイトル名(i).Leave,
                AddressOf 選択ファイル名_Leave
            AddHandler 表示タイトル名(i).MouseClick,
                AddressOf 選択ファイル名_MouseClick


        Next

        ReDim マッパ表示(最大作成テーブル数 - 1)

        For i = 0 To 最大作成テーブル数 - 1

            マッパ表示(i) = New Label()

            マッパ表示(i).Name = "マッパ表示" & Format(i, "_00")
            マッパ表示(i).Text = ""
            マッパ表示(i).Left = 712
            マッパ表示(i).Top = 0 + (i * 20) + 2

            マッパ表示(i).Width = 31
            マッパ表示(i).Height = 16
            マッパ表示(i).AutoSize = False
            マッパ表示(i).BorderStyle = BorderStyle.Fixed3D

            マッパ表示(i).BackColor = Color.Gold

            マッパ表示(i).Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)

            マッパ表示(i).TextAlign = ContentAlignment.MiddleRight

            If i > 最大PRGページ数 - 1 Then
                マッパ表示(i).Visible = False
            End If

            Me.Controls.Add(マッパ表示(i))
            Panel2.Controls.Add(マッパ表示(i))

        Next

        ' Insert and delete buttons carry the same two-digit suffix, which their click handlers
        ' use as the target row.
        ReDim 行挿入ボタン(最大作成テーブル数 - 1)

        For i = 0 To 最大作成テーブル数 - 1

            行挿入ボタン(i) = New Button()

            行挿入ボタン(i).Name = "行挿入ボタン" & Format(i, "_00")
            行挿入ボタン(i).Text = "行挿入↓"
            行挿入ボタン(i).Left = 746
            行挿入ボタン(i).Top = 0 + (i * 20)

            行挿入ボタン(i).Width = 52
            行挿入ボタン(i).Height = 19

            If i > 最大PRGページ数 - 1 Then
                行挿入ボタン(i).Visible = False
            End If

            Panel2.Controls.Add(行挿入ボタン(i))

            AddHandler 行挿入ボタン(i).Click, AddressOf 行挿入ボタン_Click


        Next

        ReDim 行削除ボタン(最大作成テーブル数 - 1)

        For i = 0 To 最大作成テーブル数 - 1

            行削除ボタン(i) = New Button()

            行削除ボタン(i).Name = "行削除ボタン" & Format(i, "_00")
            行削除ボタン(i).Text = "行削除↓"
            行削除ボタン(i).Left = 798
            行削除ボタン(i).Top = 0 + (i * 20)

            行削除ボタン(i).Width = 52
            行削除ボタン(i).Height = 19

            If i > 最大PRGページ数 - 1 Then
                行削除ボタン(i).Visible = False
            End If

            Panel2.Controls.Add(行削除ボタン(i))

            AddHandler 行削除ボタン(i).Click, AddressOf 行削除ボタン_Click

        Next

        ' Restores each row from settings whose keys match the control names, such as 選択ファイル名_04.
        ' The start-page column is rebuilt afterwards instead of being restored.
        For i = 0 To 最大作成テーブル数 - 1

            選択ファイル名(i).Text = My.Settings.Item(("選択ファイル名") & Format(i, "_00"))
            表示タイトル名(i).Text = My.Settings.Item(("表示タイトル名") & Format(i, "_00"))
            PRGページ数表示(i).Text = My.Settings.Item(("PRGページ数表示") & Format(i, "_00"))
            CHRページ数表示(i).Text = My.Settings.Item(("CHRページ数表示") & Format(i, "_00"))
            マッパ表示(i).Text = My.Settings.Item(("マッパ表示") & Format(i, "_00"))

        Next

        セグメント開始表示(0)


        Panel2.Visible = True
        ' The captions are set in code so that each spans two lines.
        Label3.Text = "PRG" & System.Environment.NewLine & "ページ数"
        Label9.Text = "CHR" & System.Environment.NewLine & "ページ数"


        初期設定完了2 = 1

        PictureBox1.BackColor = Color.White

        バッファ = {&H6C, &HFE, &HFE, &HFE, &HFE, &H7C, &H38, &H10}


        ハート字形 = バッファ
        ' The 8 KB menu buffer is zero-filled before the 8-byte pattern is written at offset
        ' &H1010 and before the font and code loaders run. Reversing the first two steps would
        ' erase the pattern.
        MemSet(FieldDefinitions.メニュー, &H0, &H2000)

        MemCopy2(ハート字形, &H0, FieldDefinitions.メニュー, &H1010, &H8)

        メニューフォント読込()

        メニューコード読込()

        漢字変換ファイル読込()

        ' The creation time is shown only when オープンＳＷ is non-zero.
        If オープンＳＷ <> 0 Then

            Call ＲＡＭ作成日時表示処理()

        End If
    End Sub
    ''' <summary>
    ''' Swaps the clicked row with the row above in every saved column, then recomputes start pages.
    ''' 選択番号 is not swapped because セグメント開始表示 rebuilds it. Row 0 has no row above, so it returns
    ''' unchanged.
    ''' </summary>
    Private Sub アップボタン_Click(sender As Object, e As EventArgs)


        Dim 移動ナンバー As Integer

        移動ナンバー = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))

        If 移動ナンバー = 0 Then Exit Sub

        Dim 変数1 As String
        Dim 変数2 As String
        Dim 変数3, 変数4 As String
        Dim 変数5, 変数6 As String

        変数1 = 表示タイトル名(移動ナンバー - 1).Text
        変数2 = 表示タイトル名(移動ナンバー).Text

        表示タイトル名(移動ナンバー - 1).Text = 変数2
        表示タイトル名(移動ナンバー).Text = 変数1

        変数3 = PRGページ数表示(移動ナンバー - 1).Text
        変数4 = PRGページ数表示(移動ナンバー).Text

        PRGページ数表示(移動ナンバー - 1).Text = 変数4
        PRGページ数表示(移動ナンバー).Text = 変数3

        変数5 = CHRページ数表示(移動ナンバー - 1).Text
        変数6 = CHRページ数表示(移動ナンバー).Text

        CHRページ数表示(移動ナンバー - 1).Text = 変数6
        CHRページ数表示(移動ナンバー).Text = 変数5

        Dim 変数7 As String
        Dim 変数8 As String

        Dim 変数9 As String
        Dim 変数10 As String

        変数7 = 選択ファイル名(移動ナンバー - 1).Text
        変数8 = 選択ファイル名(移動ナンバー).Text

        選択ファイル名(移動ナンバー - 1).Text = 変数8
        選択ファイル名(移動ナンバー).Text = 変数7

        変数9 = マッパ表示(移動ナンバー - 1).Text
        変数10 = マッパ表示(移動ナンバー).Text

        マッパ表示(移動ナンバー - 1).Text = 変数10
        マッパ表示(移動ナンバー).Text = 変数9

        セグメント開始表示(0)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Mirrors アップボタン_Click but swaps with the row below. The last visible row, 最大PRGページ数 - 1,
    ''' returns unchanged, so with 31 visible rows a click on row 30 does nothing.
    ''' </summary>
    Private Sub ダウンボタン_Click(sender As Object, e As EventArgs)


        Dim 移動ナンバー As Integer

        移動ナンバー = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))

        If 移動ナンバー = 最大PRGページ数 - 1 Then Exit Sub

        Dim 変数1 As String
        Dim 変数2 As String
        Dim 変数3, 変数4 As String
        Dim 変数5, 変数6 As String

        変数1 = 表示タイトル名(移動ナンバー).Text
        変数2 = 表示タイトル名(移動ナンバー + 1).Text

        表示タイトル名(移動ナンバー).Text = 変数2
        表示タイトル名(移動ナンバー + 1).Text = 変数1

        変数3 = PRGページ数表示(移動ナンバー).Text
        変数4 = PRGページ数表示(移動ナンバー + 1).Text

        PRGページ数表示(移動ナンバー).Text = 変数4
        PRGページ数表示(移動ナンバー + 1).Text = 変数3

        変数5 = CHRページ数表示(移動ナンバー).Text
        変数6 = CHRページ数表示(移動ナンバー + 1).Text

        CHRページ数表示(移動ナンバー).Text = 変数6
        CHRページ数表示(移動ナンバー + 1).Text = 変数5

        Dim 変数7 As String
        Dim 変数8 As String

        Dim 変数9 As String
        Dim 変数10 As String

        変数7 = 選択ファイル名(移動ナンバー).Text
        変数8 = 選択ファイル名(移動ナンバー + 1).Text

        選択ファイル名(移動ナンバー).Text = 変数8
        選択ファイル名(移動ナンバー + 1).Text = 変数7

        変数9 = マッパ表示(移動ナンバー).Text
        変数10 = マッパ表示(移動ナンバー + 1).Text

        マッパ表示(移動ナンバー).Text = 変数10
        マッパ表示(移動ナンバー + 1).Text = 変数9

        セグメント開始表示(0)
        Exit Sub

    End Sub
    ''' <summary>
    ''' Removes a row by shifting every later row up one and blanking the last row. With 5 rows and
    ''' a click on row 2, rows 3 and 4 move to 2 and 3, and row 4 is cleared. The initial clear
    ''' matters only when the clicked row is the last one, where the loop does not run.
    ''' </summary>
    Private Sub 行削除ボタン_Click(sender As Object, e As EventArgs)

        Dim i As Integer
        Dim 削除ナンバー As Integer

        削除ナンバー = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))

        選択番号(削除ナンバー).Text = ""
        表示タイトル名(削除ナンバー).Text = ""
        PRGページ数表示(削除ナンバー).Text = ""
        CHRページ数表示(削除ナンバー).Text = ""
        選択ファイル名(削除ナンバー).Text = ""
        マッパ表示(削除ナンバー).Text = ""


        ' Runs top-down, so each row i + 1 is read before the next pass overwrites it.
        For i = 削除ナンバー To 最大作成テーブル数 - 2

            選択番号(i).Text = 選択番号(i + 1).Text
            表示タイトル名(i).Text = 表示タイトル名(i + 1).Text
            PRGページ数表示(i).Text = PRGページ数表示(i + 1).Text
            CHRページ数表示(i).Text = CHRページ数表示(i + 1).Text
            選択ファイル名(i).Text = 選択ファイル名(i + 1).Text
            マッパ表示(i).Text = マッパ表示(i + 1).Text

        Next

        選択番号(最大作成テーブル数 - 1).Text = ""
        表示タイトル名(最大作成テーブル数 - 1).Text = ""
        PRGページ数表示(最大作成テーブル数 - 1).Text = ""
        CHRページ数表示(最大作成テーブル数 - 1).Text = ""
        選択ファイル名(最大作成テーブル数 - 1).Text = ""
        マッパ表示(最大作成テーブル数 - 1).Text = ""

        セグメント開始表示(0)
        Exit Sub

    End Sub
    ''' <summary>
    ''' Opens a blank row at the clicked position and pushes that row and everything below it down
    ''' one, so the last row's contents are overwritten. With 5 rows and a click on row 1, rows 1 to
    ''' 3 move to 2 to 4, and row 1 is cleared.
    ''' </summary>
    Private Sub 行挿入ボタン_Click(sender As Object, e As EventArgs)

        Dim i As Integer
        Dim 挿入ナンバー As Integer

        挿入ナンバー = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))

        ' Copies from the bottom up, so each row is read before the copy from above replaces it.
        For i = 最大作成テーブル数 - 1 To 挿入ナンバー Step -1

            ' For a click on row 0 the loop reaches i = 0, which has no row above to copy from, so
            ' it stops there.
            If i = 0 Then
                Exit For
            End If

            選択番号(i).Text = 選択番号(i - 1).Text
            表示タイトル名(i).Text = 表示タイトル名(i - 1).Text
            PRGページ数表示(i).Text = PRGページ数表示(i - 1).Text
            CHRページ数表示(i).Text = CHRページ数表示(i - 1).Text
            選択ファイル名(i).Text = 選択ファイル名(i - 1).Text
            マッパ表示(i).Text = マッパ表示(i - 1).Text

        Next
        選択番号(挿入ナンバー).Text = ""
        表示タイトル名(挿入ナンバー).Text = ""
        PRGページ数表示(挿入ナンバー).Text = ""
        CHRページ数表示(挿入ナンバー).Text = ""
        選択ファイル名(挿入ナンバー).Text = ""
        マッパ表示(挿入ナンバー).Text = ""
        セグメント開始表示(0)
        Exit Sub

    End Sub
    ''' <summary>
    ''' Toggles the row's entry in _lineNumberFlags between 0 and 1. The number turns Pink when the
    ''' flag is set and Gold when it is clear, and the flag array is indexed by the same two-digit
    ''' row number.
    ''' </summary>
    Private Sub 行番号表示ボタン_Click(sender As Object, e As EventArgs)

        Dim 表示ナンバー As Integer


        表示ナンバー = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))


        If _lineNumberFlags(表示ナンバー) = 0 Then

            LineNumberLabels(表示ナンバー).BackColor = Color.Pink

            _lineNumberFlags(表示ナンバー) = 1

        Else

            LineNumberLabels(表示ナンバー).BackColor = Color.Gold


            _lineNumberFlags(表示ナンバー) = 0

        End If


    End Sub

    '******************************************************
    '   表示タイトル名の行操作（行番号は Name の末尾２桁）
    '******************************************************
    Private Sub 表示タイトル名_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Focus moves only within visible rows: Enter or Down stops at row 最大PRGページ数 - 1, and Up
        ' stops at row 0.
        Dim 行 As Integer

        行 = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))
        ' Enter と↓で次の行、↑で前の行のタイトルへ移る
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down) And 行 < 最大PRGページ数 - 1 Then
            表示タイトル名(行 + 1).Focus()
        ElseIf e.KeyCode = Keys.Up And 行 > 0 Then
            表示タイトル名(行 - 1).Focus()
        End If
    End Sub

    ''' <summary>
    ''' When the data has no text, Effect keeps its default and the title box refuses the drop.
    ''' </summary>
    Private Sub 表示タイトル名_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
        ' ファイル以外の文字列はタイトルとして受ける（ファイルは選択ファイル名_DragEnter）
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' The dropped text replaces the title as it is. No recount runs, since セグメント開始表示 does not read
    ''' titles.
    ''' </summary>
    Private Sub 表示タイトル名_Dragdrop(ByVal sender As Object, ByVal e As DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.Text) Then
            sender.Text = e.Data.GetData(DataFormats.Text)
        End If
    End Sub

    ''' <summary>
    ''' Entering a title records its row in 最終選択行, the same way entering a path box does.
    ''' </summary>
    Private Sub 表示タイトル名_Enter(ByVal sender As Object, ByVal e As EventArgs)
        最終選択行 = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))
    End Sub

    Private Sub 表示タイトル名_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' ↑↓ボタンを押すとここを通るので、離れた行を最終選択行とする
        最終選択行 = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))
    End Sub

    '******************************************************
    '   選択ファイル名の行操作（表示タイトル名にも付く）
    '******************************************************
    Private Sub 選択ファイル名_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
        ' File drops are accepted on both path and title boxes; text-only drags are left to the
        ' title handler.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' The first dropped file is read into the row named by the sender, title included. A file the
    ''' reader refuses leaves the row as it was, after the reader's own message.
    ''' </summary>
    Private Sub 選択ファイル名_Dragdrop(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim 行 As Integer
        Dim ファイル名 As String

        ' FileDrop data is an array of paths. Only element 0 is used, and any further files in the
        ' same drop are ignored.
        If e.Data.GetDataPresent(DataFormats.FileDrop) = False Then Exit Sub
        行 = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))
        ファイル名 = e.Data.GetData(DataFormats.FileDrop)(0)

        ' Mode 1 is passed here, while セグメント開始表示 passes 0 for each row it rechecks. The path is
        ' stored only on a zero result, and the recount runs either way.
        If マルチカート_ファイル読込(ファイル名, 行, 1) = 0 Then
            選択ファイル名(行).Text = ファイル名
        End If
        セグメント開始表示(0)
    End Sub

    Private Sub 選択ファイル名_Enter(ByVal sender As Object, ByVal e As EventArgs)
        最終選択行 = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))
    End Sub

    ''' <summary>
    ''' Modified is set only by typing, because assigning Text from code clears it, so row shifts
    ''' and the settings restore do not trigger a recount here. Resetting it first stops a later
    ''' Leave without edits from recounting again.
    ''' </summary>
    Private Sub 選択ファイル名_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' 手で書き換えた時は開始ページを表示し直す
        If sender.Modified Then
            sender.Modified = False
            セグメント開始表示(0)
        End If
    End Sub

    Private Sub 選択ファイル名_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' 既に入力中の行をクリックした時も、その行を↑↓の対象にする
        最終選択行 = Integer.Parse(Mid(sender.name, sender.name.length - 1, 2))
    End Sub

    ''' <summary>
    ''' Walks every row and numbers each non-empty one with the sum of PRG pages from the non-empty
    ''' rows above it. It also totals PRG and CHR pages against the limits. For example, PRG counts
    ''' 2, 1, (empty path), 4 give start pages 0, 2, blank, 3 and a PRG total of 7. Returns 0 when
    ''' all rows load; otherwise it returns the reader's first non-zero code, leaving later rows and
    ''' the totals with their old text.
    ''' </summary>
    Private Function セグメント開始表示(チェックＳＷ As Integer)

        Dim i As Integer
        Dim PRG_Total, CHR_Total As Object   'データTotal
        Dim PRGページ目, CHRページ目 As Object     'データ数ページ目
        Dim リスト数 As Integer  '開始ページ
        Dim フラッグ, エラーコード As Integer

        PRG_Total = 0
        CHR_Total = 0
        フラッグ = 0
        PRGページ目 = 0
        CHRページ目 = 0

        リスト数 = 0

        ' An empty path marks an unused row. It gets no start page and adds nothing to the totals,
        ' whatever its count columns hold.
        For i = 0 To 最大作成テーブル数 - 1

            If 選択ファイル名(i).Text = "" Then

                選択番号(i).Text = ""

            Else


                選択番号(i).Text = リスト数 '開始ページをPRGページ数を加算して表示する.

                エラーコード = マルチカート_ファイル読込(選択ファイル名(i).Text, i, 0)

                If エラーコード <> 0 Then

                    Return エラーコード

                End If


                ' A PRG count still blank after the read gets a default by mapper type: 1 for
                ' types 0 and 1, and 2 for type 5. Other types get no default before the parse
                ' below.
                If PRGページ数表示(i).Text = "" And マッパータイプ = 0 Then
                    PRGページ数表示(i).Text = 1

                End If

                If PRGページ数表示(i).Text = "" And マッパータイプ = 1 Then
                    PRGページ数表示(i).Text = 1

                End If

                If PRGページ数表示(i).Text = "" And マッパータイプ = 5 Then
                    PRGページ数表示(i).Text = 2
                End If

                ' A blank CHR count defaults to 1 for every mapper type.
                If CHRページ数表示(i).Text = "" Then
                    CHRページ数表示(i).Text = 1
                End If

                ' Integer.Parse throws on text that is not a whole number, so both count labels
                ' must hold digits by this point.
                PRGページ目 = Integer.Parse(PRGページ数表示(i).Text)
                CHRページ目 = Integer.Parse(CHRページ数表示(i).Text)

                PRG_Total = PRG_Total + PRGページ目
                CHR_Total = CHR_Total + CHRページ目

                リスト数 = リスト数 + PRGページ目

            End If

        Next

        ' Shown as used / limit, for example 7 / 31.
        PRGページ数計表示.Text = PRG_Total & " / " & 最大PRGページ数
        CHRページ数計表示.Text = CHR_Total & " / " & 最大CHRページ数

        Return フラッグ

    End Function

    ''' <summary>
    ''' Writes a fixed message to the console when called.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Console.WriteLine("LostFocusイベントが発生しました。")

    End Sub

End Class
