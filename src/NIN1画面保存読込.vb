' Lists the saved Nin1 screen files in the "Nin1画面情報" folder under the run folder, shows the
' current menu rows held in shared メニュー_ values, and saves those rows to a tab-separated text file
' or loads one back. Each file has a header line with RAM type, PRG and CHR page counts and the
' NES file name, then one line of eight fields per row. On load, 一覧表示 fills ListView1 and the name
' box from the headers, then メニュー読込 copies the shared menu state into the labels and ListView2.
' Clicking a ListView1 row replaces ListView2 with that file's rows. Only the change button writes
' ListView2 back to the shared state, through メニュー書込, before closing.
Imports System.IO

Public Class NIN1画面保存読込

    '----------------------------------------------------------------------------------------
    ' フォームのロード時に初期処理
    '----------------------------------------------------------------------------------------
    Private Sub NIN1画面保存読込_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'ＣＳＶファイルの格納されている場所のチェックと一覧表示
        一覧表示()
        'メニュー内容の取込
        メニュー読込()
    End Sub


    '--------------------------------------------------------------------------------------------
    ' 一覧表示……「 Nin1画面情報」フォルダ内の全てのファイルの内容を一覧表示する
    '--------------------------------------------------------------------------------------------
    Private Sub 一覧表示()
        Dim ファイル名 As String
        Dim ＲＡＭタイプ As String
        Dim PRGサイズ As String
        Dim CHRサイズ As String
        Dim NESファイル名 As String
        Dim 内容配列 As String()
        Dim ファイルの作成日時 As String
        Dim 読込行 As String
        Dim ＣＳＶ行情報数 As Integer
        Dim i As Integer

        '「Nin1画面情報」フォルダ内の　テキストファイルを取り出し
        If System.IO.Directory.Exists(実行フォルダ名 + "\Nin1画面情報\") = False Then
            'フォルダーがない時は作成する
            System.IO.Directory.CreateDirectory(実行フォルダ名 + "\Nin1画面情報\")
        End If
        ' Only .txt files directly inside the folder are taken. The folder is created just above,
        ' so GetFiles never meets a missing directory.
        Dim 画面ファイル一覧 As String() = System.IO.Directory.GetFiles(実行フォルダ名 + "\Nin1画面情報\", "*.txt", System.IO.SearchOption.TopDirectoryOnly)
        '一覧の所を初期化する
        ListView1.Items.Clear()
        ' DataSource is cleared before Items.Clear because a ComboBox refuses edits to its Items
        ' while a data source is bound.
        NIn1名称ボックス.DataSource = Nothing
        NIn1名称ボックス.Items.Clear()

        ' i counts every file visited, including ones whose header is rejected, so the shown
        ' numbers can jump: if the second of three files has a short header, the rows are numbered
        ' 1 and 3.
        i = 0
        Dim テキスト読込 As System.IO.StreamReader
        For j As Integer = 0 To 画面ファイル一覧.Length - 1

            テキスト読込 = New StreamReader(画面ファイル一覧(j), System.Text.Encoding.Default)
            ファイル名 = ""
            ' At most the first line is read: a short line leaves through the check below and a
            ' good one leaves after its row is added, so only the header decides whether a file is
            ' listed. An empty file never enters the loop.
            Do While テキスト読込.Peek() >= 0
                'ファイルの１行目を読み込む
                読込行 = テキスト読込.ReadLine()
                '１行をタブ区切りで読込配列に入れる
                内容配列 = Split(読込行, vbTab, -1, CompareMethod.Text)
                ＣＳＶ行情報数 = 内容配列.Length
                ' A header with fewer than four tab fields keeps the file out of both ListView1
                ' and the name box. A header written by the save button ends with a tab, so it
                ' splits into five fields, the last one empty.
                If ＣＳＶ行情報数 < 4 Then
                    Exit Do
                End If

                ファイル名 = System.IO.Path.GetFileNameWithoutExtension(画面ファイル一覧(j))
                ＲＡＭタイプ = 内容配列(0)
                PRGサイズ = 内容配列(1)
                CHRサイズ = 内容配列(2)
                NESファイル名 = 内容配列(3)
                ファイルの作成日時 = Format(File.GetLastWriteTime(画面ファイル一覧(j)), "yyyy/MM/dd HH:mm:ss")

                ' ListView1 columns are number, name, RAM type, PRG, CHR, last-write time and NES
                ' file name. Using i + 1 makes the numbering start at 1.
                Dim 書込内容() As String = {i + 1, ファイル名, ＲＡＭタイプ, PRGサイズ, CHRサイズ, ファイルの作成日時, NESファイル名}
                ListView1.Items.Add(New ListViewItem(書込内容))

                NIn1名称ボックス.Items.Add(ファイル名)
                Exit Do
            Loop
            テキスト読込.Close()
            i = i + 1
        Next

        'リストビューの文字の色を交互に変える
        Call リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)
        'ＣＳＶファイルが複数あった時、どれも表示させるが　備考を読む為に１番目を選んでおく
        If ListView1.Items.Count <> 0 Then
            ' Selecting the first entry puts its name into the box text, so 名称設定 can copy a name
            ' even if the user has picked nothing.
            NIn1名称ボックス.SelectedIndex = 0
        End If

    End Sub


    '----------------------------------------------------------------------------------------
    ' メニュー読込み……前の画面から取り込む
    '----------------------------------------------------------------------------------------
    Private Sub メニュー読込()
        Dim 識別符号 As String
        Dim i As Integer
        ＲＡＭタイプ表示.Text = メニュー_ＲＡＭタイプ
        PRGページ数表示.Text = メニュー_PRGページ数計表示
        CHRページ数表示.Text = メニュー_CHRページ数計表示
        出力NESファイル名表示.Text = メニュー_NESファイル名入力
        ListView2.Items.Clear()

        i = 0
        ' Only the first メニュー行内容数 entries are read, which is the count that メニュー書込 stores.
        For 行 As Integer = 0 To メニュー行内容数 - 1
            Dim 単語配列() As String = Split(メニュー行内容(行), vbTab, -1, CompareMethod.Text)
            ' Rows with an empty title are passed over. Each other row is expected to have at
            ' least 8 tab fields.
            If 単語配列(0) = "" Then
                Continue For
            End If

            識別符号 = ""
            識別符号 = i
            If 識別符号.Length = 1 Then
                識別符号 = " " + 識別符号
            End If
            ' Column 0 comes from i, which counts only non-empty rows, so numbering stays dense.
            ' For example, if row 1 is empty, rows 0, 2 and 3 show " 0", " 1" and " 2".
            Dim LW2data() As String = {識別符号, 単語配列(0), 単語配列(1), 単語配列(2), 単語配列(3), 単語配列(4), 単語配列(5), 単語配列(6), 単語配列(7)}

            i = i + 1
            ListView2.Items.Add(New ListViewItem(LW2data))
        Next
        ''リストビューの文字の色を交互に変える
        Call リストビュー２色設定(ListView2, Color.Aquamarine, Color.LightYellow)

        Nin1画面名称表示.Text = メニュー_画面名称

    End Sub


    '----------------------------------------------------------------------------------------
    ' 戻す…… メニューに書く
    '----------------------------------------------------------------------------------------
    Private Sub メニュー書込()
        Dim i As Integer
        Dim 書く内容 As String

        メニュー_PRGページ数計表示 = PRGページ数表示.Text
        メニュー_CHRページ数計表示 = CHRページ数表示.Text
        メニュー_NESファイル名入力 = 出力NESファイル名表示.Text
        メニュー_画面名称 = Nin1画面名称表示.Text

        'いったんクリア
        For i = 0 To 最大作成テーブル数 - 1
            メニュー行内容(i) = ""
        Next

        ' The clear loop above empties every slot up to 最大作成テーブル数, so rows from a longer earlier
        ' list do not remain. Each row is rebuilt from subitems 1 to 8, dropping the number
        ' column. A tab follows every field, so splitting again gives nine fields with an empty
        ' last one, and メニュー読込 uses fields 0 to 7.
        For i = 0 To ListView2.Items.Count - 1
            書く内容 = ""
            書く内容 = 書く内容 + ListView2.Items(i).SubItems(1).Text + vbTab
            書く内容 = 書く内容 + ListView2.Items(i).SubItems(2).Text + vbTab
            書く内容 = 書く内容 + ListView2.Items(i).SubItems(3).Text + vbTab
            書く内容 = 書く内容 + ListView2.Items(i).SubItems(4).Text + vbTab
            書く内容 = 書く内容 + ListView2.Items(i).SubItems(5).Text + vbTab
            書く内容 = 書く内容 + ListView2.Items(i).SubItems(6).Text + vbTab
            書く内容 = 書く内容 + ListView2.Items(i).SubItems(7).Text + vbTab
            書く内容 = 書く内容 + ListView2.Items(i).SubItems(8).Text + vbTab
            メニュー行内容(i) = 書く内容
        Next

        メニュー行内容数 = ListView2.Items.Count '各行の内容を保存
        メニュー_画面名称 = Nin1画面名称表示.Text
    End Sub


    '----------------------------------------------------------------------------------------
    ' Nin1作成画面を変更ボタンが押されたとき　メニュー画面に戻る
    '----------------------------------------------------------------------------------------
    Private Sub Nin1画面を変更ボタン_Click(sender As System.Object, e As System.EventArgs) Handles Nin1画面を変更ボタン.Click
        メニュー書込()
        ' Within this form, 完了コード is set only here. 終了ボタン closes without setting it.
        NIN1画面保存読込_完了コード = 1 '正常終了
        Me.Close()
    End Sub


    '----------------------------------------------------------------------------------------
    ' Nin1画面ファイルに保存ボタンが押されたとき　別ファイルを作る
    '----------------------------------------------------------------------------------------
    Private Sub Nin1画面ファイルに保存ボタン_Click(sender As System.Object, e As System.EventArgs) Handles Nin1画面ファイルに保存ボタン.Click
        Dim ファイル名 As String
        Dim i As Integer
        Dim コード As Integer
        Dim 書込内容 As String
        Dim テキストＲＷ As StreamWriter = Nothing

        ' An empty name stops the save before any folder or file work.
        If Nin1画面名称表示.Text = "" Then
            MsgBox("NIN1画面名称表示に名前を入れて下さい")
            Exit Sub
        End If

        ' StrConv with Wide turns the name into full-width characters, for example "abc1" into
        ' "ａｂｃ１". The box is updated, so the file name, the prompts and the later list all use the
        ' full-width form.
        Nin1画面名称表示.Text = StrConv(Nin1画面名称表示.Text, VbStrConv.Wide)

        '「Nin1画面情報」フォルダ内に付け足し
        If System.IO.Directory.Exists(実行フォルダ名 + "\Nin1画面情報\") = False Then
            'フォルダーがない時は作成する
            System.IO.Directory.CreateDirectory(実行フォルダ名 + "\Nin1画面情報\")
        End If
        ファイル名 = 実行フォルダ名 + "\Nin1画面情報\" + Nin1画面名称表示.Text + ".txt"
        ' Whether the file exists only chooses the prompt. Cancel in either case leaves nothing
        ' written.
        If System.IO.File.Exists(実行フォルダ名 + "\Nin1画面情報\" + Nin1画面名称表示.Text + ".txt") Then
            コード = MsgBox("「" + Nin1画面名称表示.Text + "」は既にありますが、上書きして宜しいですか？", vbOKCancel)
            If コード = vbCancel Then
                Exit Sub
            End If
        Else
            コード = MsgBox("「" + Nin1画面名称表示.Text + "」を新規に作成しますか？", vbOKCancel)
            If コード = vbCancel Then
                Exit Sub
            End If
        End If

        ' Append False truncates an existing file. Encoding.Default is used here and in both
        ' readers, so the text is read back with the same encoding on the same machine.
        Try
            テキストＲＷ = New StreamWriter(ファイル名, False, System.Text.Encoding.Default)

            '１行目にタイトル情報書く
            テキストＲＷ.WriteLine(ＲＡＭタイプ表示.Text + vbTab + PRGページ数表示.Text + vbTab + CHRページ数表示.Text + vbTab + 出力NESファイル名表示.Text + vbTab) ' 1列起動を書き込む

            '２行目からは各ページエリア情報書く
            For i = 0 To ListView2.Items.Count - 1
                書込内容 = ""
                書込内容 = 書込内容 + ListView2.Items(i).SubItems(1).Text + vbTab
                書込内容 = 書込内容 + ListView2.Items(i).SubItems(2).Text + vbTab
                書込内容 = 書込内容 + ListView2.Items(i).SubItems(3).Text + vbTab
                書込内容 = 書込内容 + ListView2.Items(i).SubItems(4).Text + vbTab
                書込内容 = 書込内容 + ListView2.Items(i).SubItems(5).Text + vbTab
                書込内容 = 書込内容 + ListView2.Items(i).SubItems(6).Text + vbTab
                書込内容 = 書込内容 + ListView2.Items(i).SubItems(7).Text + vbTab
                書込内容 = 書込内容 + ListView2.Items(i).SubItems(8).Text + vbTab
                テキストＲＷ.WriteLine(書込内容) ' 1行起動を書き込む
            Next
            テキストＲＷ.Flush()

        Catch ex As Exception
            ' On failure the error is shown and the method exits. Finally still closes the writer,
            ' and the completion message is skipped.
            Console.WriteLine("ファイルに書込めません:")
            Console.WriteLine(ex.Message)
            MsgBox("ファイルに書込めません:" + vbCrLf + ex.Message)
            Exit Sub
        Finally
            ' The writer is still Nothing if the constructor threw, for example when the path
            ' cannot be opened.
            If テキストＲＷ IsNot Nothing Then
                テキストＲＷ.Close()
            End If
        End Try

        MsgBox("「" + Nin1画面名称表示.Text + "」への保存が終わりました")

    End Sub


    '----------------------------------------------------------------------------------------
    ' ListView1のクリック　一覧では行クリック　ListView2にファイル毎の内容を表示
    '----------------------------------------------------------------------------------------
    Private Sub ListView1_Click(sender As System.Object, e As System.EventArgs) Handles ListView1.Click
        ' The file name comes from column 1 of the first selected item. It stays empty when the
        ' click leaves nothing selected.
        Dim 選択行 As String = ""
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected Then
                選択行 = ListView1.Items(i).SubItems(1).Text
                Exit For
            End If
        Next
        If 選択行 = "" Then
            Exit Sub
        End If

        ' The path is rebuilt from the listed name, so the file must still exist under exactly
        ' that name.
        Dim ファイル名 As String = 実行フォルダ名 + "\Nin1画面情報\" + 選択行 + ".txt"
        Dim テキスト読込 As System.IO.StreamReader
        テキスト読込 = New StreamReader(ファイル名, System.Text.Encoding.Default)
        ' 行数 0 is the header. Later lines are numbered from 1, so ListView2 starts at " 1" here,
        ' while メニュー読込 starts at " 0".
        Dim 行数 As Integer = 0
        ListView2.Items.Clear()

        Do While テキスト読込.Peek() >= 0
            'テキストファイルの１行を読み込む
            Dim 読込行 As String
            読込行 = テキスト読込.ReadLine()
            Dim 単語配列() As String
            単語配列 = Split(読込行, vbTab, -1, CompareMethod.Text)
            Dim 単語数 As Integer = 単語配列.Length
            ' Reading stops at the first line with fewer than four fields, so rows after a blank
            ' or short line are not loaded. Split of a blank line gives a single empty field.
            If 単語数 < 4 Then
                Exit Do
            End If
            If 行数 = 0 Then
                ＲＡＭタイプ表示.Text = 単語配列(0)
                PRGページ数表示.Text = 単語配列(1)
                CHRページ数表示.Text = 単語配列(2)
                出力NESファイル名表示.Text = 単語配列(3)
            Else
                'ListView2に単語を書く
                Dim 識別符号 As String = ""
                識別符号 = 行数
                If 識別符号.Length = 1 Then
                    識別符号 = " " + 識別符号
                End If
                Dim LW2data() As String = {識別符号, 単語配列(0), 単語配列(1), 単語配列(2), 単語配列(3), 単語配列(4), 単語配列(5), 単語配列(6), 単語配列(7)}
                ListView2.Items.Add(New ListViewItem(LW2data))
            End If
            行数 = 行数 + 1
        Loop '読み込んだものが無くなるまで繰り返す
        テキスト読込.Close()
        ' The name box takes the loaded file's name, so a following save writes back to that same
        ' file unless the name is changed.
        Nin1画面名称表示.Text = 選択行

        ''リストビューの文字の色を交互に変える
        Call リストビュー２色設定(ListView2, Color.Aquamarine, Color.LightYellow)

    End Sub


    '----------------------------------------------------------------------------------------
    ' 再表示ボタンが押されたとき
    '----------------------------------------------------------------------------------------
    Private Sub 再表示ボタン_Click(sender As System.Object, e As System.EventArgs) Handles 再表示ボタン.Click
        'ＣＳＶファイルの格納されている場所のチェックと一覧表示
        一覧表示()
    End Sub


    '----------------------------------------------------------------------------------------
    ' 名称設定ボタンが押されたとき
    '----------------------------------------------------------------------------------------
    Private Sub 名称設定ボタン_Click(sender As System.Object, e As System.EventArgs) Handles 名称設定ボタン.Click
        ' Copies whatever the combo box shows, whether picked from the list or typed.
        Nin1画面名称表示.Text = NIn1名称ボックス.Text
    End Sub


    '----------------------------------------------------------------------------------------
    ' ＣＳＶ一覧のカラム名がクリックされた時
    '----------------------------------------------------------------------------------------
    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        Dim s As String
        Dim i As Integer
        比較方法 = 0
        テキストアライン = 0

        sender.BeginUpdate()
        s = sender.Columns(e.Column).Text
        ' The arrow at the end of the header text records the direction. No arrow or ▼ becomes ▲
        ' with 比較方法 0, and ▲ becomes ▼ with 比較方法 1. For example, "名前" becomes "名前▲", then "名前▼",
        ' then "名前▲" again.
        If Strings.Right(s, 1) = "▲" Then
            s = Strings.Left(s, s.Length - 1) + "▼"
            比較方法 = 1
        ElseIf Strings.Right(s, 1) = "▼" Then
            s = Strings.Left(s, s.Length - 1) + "▲"
            比較方法 = 0
        Else
            s = s + "▲"
            比較方法 = 0
        End If
        sender.Columns(e.Column).Text = s
        ' Arrows are removed from every other column, so only the clicked header shows a
        ' direction.
        For i = 0 To sender.Columns.Count - 1
            If i <> e.Column Then
                s = sender.Columns(i).Text
                If Strings.Right(s, 1) = "▲" Or Strings.Right(s, 1) = "▼" Then
                    s = Strings.Left(s, s.Length - 1)
                    sender.Columns(i).Text = s
                End If
            End If
        Next
        ' テキストアライン becomes 1 for right-aligned columns. Both shared values are set before the
        ' comparer for this column is created and Sort runs.
        If sender.Columns(e.Column).TextAlign = HorizontalAlignment.Right Then
            テキストアライン = 1
        End If
        ' sender is typed as Object, so these member calls are late-bound at run time.
        sender.ListViewItemSorter = New ListViewItemComparer(e.Column)
        sender.Sort()
        'リストビューの文字の色を交互に変える
        Call リストビュー２色設定(sender, Color.Aquamarine, Color.LightYellow)
        ' The colours are reapplied after sorting because sorting changes row order. EndUpdate
        ' pairs with BeginUpdate above.
        sender.EndUpdate()
    End Sub
    '----------------------------------------------------------------------------------------
    ' ファイルの中身のカラム名がクリックされた時
    '----------------------------------------------------------------------------------------
    Private Sub ListView2_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        Dim s As String
        Dim i As Integer
        比較方法 = 0
        テキストアライン = 0

        ' Same direction logic as the ListView1 handler, applied to the file-contents list.
        sender.BeginUpdate()
        s = sender.Columns(e.Column).Text
        If Strings.Right(s, 1) = "▲" Then
            s = Strings.Left(s, s.Length - 1) + "▼"
            比較方法 = 1
        ElseIf Strings.Right(s, 1) = "▼" Then
            s = Strings.Left(s, s.Length - 1) + "▲"
            比較方法 = 0
        Else
            s = s + "▲"
            比較方法 = 0
        End If
        sender.Columns(e.Column).Text = s
        For i = 0 To sender.Columns.Count - 1
            If i <> e.Column Then
                s = sender.Columns(i).Text
                If Strings.Right(s, 1) = "▲" Or Strings.Right(s, 1) = "▼" Then
                    s = Strings.Left(s, s.Length - 1)
                    sender.Columns(i).Text = s
                End If
            End If
        Next
        If sender.Columns(e.Column).TextAlign = HorizontalAlignment.Right Then
            テキストアライン = 1
        End If
        sender.ListViewItemSorter = New ListViewItemComparer(e.Column)
        sender.Sort()
        'リストビューの文字の色を交互に変える
        Call リストビュー２色設定(sender, Color.Aquamarine, Color.LightYellow)
        sender.EndUpdate()
    End Sub


    '----------------------------------------------------------------------------------------
    ' 終了ボタンが押されたとき
    '----------------------------------------------------------------------------------------
    Private Sub 終了ボタン_Click(sender As System.Object, e As System.EventArgs) Handles 終了ボタン.Click
        ' Closing here does not run メニュー書込, so edits or loads shown in ListView2 are not copied
        ' back to the shared menu state.
        Me.Close()
    End Sub
End Class
