' Builds a multicart ROM image from the menu rows and writes it out as an iNES file. It also
' checks the row layout against page limits, reorders rows, and turns menu title characters into
' 8-byte font tiles. The NES button resets the RAM map and the menu character tables, then calls
' the R1 or R5 write routine for the mapper type, then writes a 16-byte header followed by PRG2データ
' and CHR2データ. Title characters get codes on first use through the shared MNU_KNJ_LST and
' MNU_COD_LST tables, so メニュー新方式初期設定 must run before titles are converted. メニュー新方式メニュー登録 later
' draws each registered character and copies its bits into the menu data. Row controls are
' parallel arrays indexed by row number.
Imports System.IO

Partial Public Class マルチカート選択
    Inherits System.Windows.Forms.Form

    Friend WithEvents NESファイル作成 As System.Windows.Forms.Button
    Friend WithEvents NESファイル名入力 As System.Windows.Forms.TextBox
    Friend WithEvents NsfModeInput As System.Windows.Forms.CheckBox
    Friend WithEvents 全削除ボタン As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    '
    ' テストＳＷ
    '
    '
    '文字描画用
    Dim Canvas As Graphics

    Public LineNumberLabels() As Label          'No
    '
    Dim 最大CHRページ数 As Integer
    '
    Dim 最終選択行 As Integer
    '
    '=========================================================
    '　　　NESファイル作成
    '=========================================================
    Private Sub NESファイル作成_Click(sender As Object, e As EventArgs) Handles NESファイル作成.Click
        ' Only the first 16 bytes are written as the iNES header; bytes not set below stay zero
        ' because the array is new.
        Dim Ｆファイル１(16) As Byte
        Dim 戻り As Integer
        Dim j As Integer
        Dim i As Integer
        チートコードアドレス数 = 0
        FdsSwitch2 = 0
        Dim CHRサイズ As Integer
        Dim tmp As String
        Dim Stream As FileStream


        If NESファイル名入力.Text = "" Then
            MsgBox("ＮＥＳファイル名を入力して下さい")
            Exit Sub
        End If
        '
        ' ファイル名に拡張子を補う
        '
        戻り = InStr(Me.NESファイル名入力.Text, ".nes", CompareMethod.Text)
        ' InStr matches ".nes" anywhere in the name and ignores case, so "game" becomes "game.nes"
        ' while "GAME.NES" is left unchanged.
        If 戻り = 0 Then
            NESファイル名入力.Text &= ".nes"
        End If

        If File.Exists(Me.NESファイル名入力.Text) Then
            戻り = MsgBox("「" & Me.NESファイル名入力.Text & "」" & "ファイルは既にありますが、上書きして宜しいですか？", MsgBoxStyle.OkCancel)
            If 戻り = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        Call CRCSET_ファイル読取()

        '
        ' ＲＡＭデータのＩＮＤＥＸをクリア
        '
        RAMデータマップリスト数 = 0
        RAMデータ使用バイト数 = 0
        ' Every one of the 256 per-mapper RAM start addresses is reset to &H5FC0, so no RAM layout
        ' from an earlier build carries over into the write routine.
        For i = 0 To 255
            RAMマッパー毎開始アドレス(i) = &H5FC0
        Next

        ' メニューの新方式初期設定
        Call メニュー新方式初期設定()

        ' PRG変更OKSW is 1 only while the write routine runs and is cleared afterwards, whether or
        ' not it failed. Mapper types 0 and 1 both use the R1 routine; any other type uses R5. A
        ' nonzero result stops here, before any file is created.
        PRG変更OKSW = 1 :
        If マッパータイプ = 0 Then
            戻り = マルチカート書込実行_R1(1)
        ElseIf マッパータイプ = 1 Then
            戻り = マルチカート書込実行_R1(1)
        Else
            戻り = マルチカート書込実行_R5(1)
        End If
        PRG変更OKSW = 0

        If 戻り <> 0 Then
            Exit Sub
        End If
        '
        ' ＮＥＳファイル書込
        '
        If NES出力フラグ = 1 Then
            'ＮＥＳ出力の場合はここでファイル書き込みしない
        Else
            ' Unless NES出力フラグ is 1, the build needs オープンＳＷ to be nonzero, and nothing is written
            ' otherwise.
            If オープンＳＷ = 0 Then
                MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
                Exit Sub
            End If
        End If
        Ｆファイル１(0) = &H4E                                  ' N
        Ｆファイル１(1) = &H45                                  ' E
        Ｆファイル１(2) = &H53                                  ' S
        Ｆファイル１(3) = &H1A                                  ' 1A
        Ｆファイル１(4) = FROM_PRGサイズ >> 14                      ' PRG-ROMサイズを１６Ｋバイト単位
        ' Header byte 5 counts 8 KB CHR banks, and its source matches the CHR length written
        ' below. For example, 131072 >> 13 gives 16.
        If マッパータイプ = 5 Then
            Ｆファイル１(5) = CHR2サイズ >> 13    ' キャラクタROMのサイズを8Ｋバイト単位
        Else
            Ｆファイル１(5) = FROM_CHRサイズ >> 13    ' キャラクタROMのサイズを8Ｋバイト単位
        End If
        ' In iNES flags 6, the upper nibble holds the low bits of the mapper number and bit 0 sets
        ' vertical mirroring. So &H11 means mapper 1 and &H51 means mapper 5, which matches the
        ' number j reported at the end.
        If マッパータイプ = 0 Or マッパータイプ = 1 Then Ｆファイル１(6) = &H11 Else Ｆファイル１(6) = &H51
        Try
            ' FileMode.Create truncates an existing file; the user already confirmed the overwrite
            ' above.
            Stream = New FileStream(Me.NESファイル名入力.Text, FileMode.Create, FileAccess.Write)
            Stream.Write(Ｆファイル１, 0, &H10)
            ' The PRG bytes follow the 16-byte header directly, then the CHR bytes. The CHR length
            ' is chosen by the same mapper test as header byte 5, so the header and body agree.
            Stream.Write(PRG2データ, 0, FROM_PRGサイズ)
            If マッパータイプ = 5 Then
                Stream.Write(CHR2データ, 0, CHR2サイズ)
                CHRサイズ = CHR2サイズ
            Else
                Stream.Write(CHR2データ, 0, FROM_CHRサイズ)
                CHRサイズ = FROM_CHRサイズ
            End If
            Stream.Close()
            Stream.Dispose()
        Catch
            ' Any failure while opening or writing is reported as a bad drive, folder or file
            ' name, and the success message is skipped.
            If Stream IsNot Nothing Then Stream.Close()
            MsgBox(Me.NESファイル名入力.Text & "　に書き込みできません" & vbCrLf & _
                   "ドライブ名、フォルダー名が無い場合、" & vbCrLf & _
                   "あるいはファイル名に無効な文字が指定されています")
            Exit Sub
        End Try


        If マッパータイプ = 0 Or マッパータイプ = 1 Then
            j = 1
        Else
            j = 5
        End If
        ' The reported size leaves out the 16-byte header. For example, 262144 + 131072 = 393216,
        ' and 393216 \ 1024 gives 384.
        MsgBox("ＮＥＳファイル " & Me.NESファイル名入力.Text & " の書き込みが完了しました。" & vbCrLf & _
               "パソファミ等のファミコンエミュレータで使用出来ます。" & vbCrLf & _
               vbCrLf & _
               "   ■マッパー番号:" & j & vbCrLf & _
               "   ■PRGサイズ:" & FROM_PRGサイズ & vbCrLf & _
               "   ■CHRサイズ:" & CHRサイズ & vbCrLf & _
               "   ■ファイルサイズ:" & (FROM_PRGサイズ + CHRサイズ) \ 1024 & "Kバイト")

        tmp = Me.NESファイル名入力.Text
        ' The Mid statement overwrites the last three characters of the copy. "game.nes" has
        ' length 8, so writing starts at position 6 and gives "game.SVX".
        Mid(tmp, tmp.Length - 2) = "SVX"
    End Sub

    '=========================================================
    '　　　ＮＳＦモード設定
    '=========================================================
    Private Sub ＮＳＦモード入力_CheckedChanged(sender As Object, e As EventArgs) Handles NsfModeInput.CheckedChanged
        ' ＮＳＦモード mirrors the check box as 1 or 0.
        If NsfModeInput.Checked Then
            ＮＳＦモード = 1
        Else
            ＮＳＦモード = 0
        End If
    End Sub

    '********************************************************
    '       メニューの全行を削除する
    '********************************************************
    Private Sub 全削除ボタン_Click(sender As Object, e As EventArgs) Handles 全削除ボタン.Click
        Dim Ln As Object
        Dim 戻り As Object = MsgBox("メニューの全行を削除しますか？", MsgBoxStyle.YesNo)
        If 戻り = vbNo Then
            Exit Sub
        End If
        ' Clears the text of rows 0 to 最大作成テーブル数 - 1, resets both accumulated sizes to 0, and
        ' redisplays the segment starts from row 0.
        For Ln = 0 To 最大作成テーブル数 - 1
            選択ファイル名(Ln).Text = ""
            PRGページ数表示(Ln).Text = ""
            CHRページ数表示(Ln).Text = ""
            表示タイトル名(Ln).Text = ""
            選択番号(Ln).Text = ""
            マッパ表示(Ln).Text = ""
        Next Ln
        PRG2サイズ = 0
        CHR2サイズ = 0
        Call セグメント開始表示(0)
        Exit Sub
    End Sub

    '********************************************************
    '          エリアの書き込みチェック
    '********************************************************
    Private Function セグメント最終チェック() As Integer
        Dim TotalPRGPage As Object

        Dim SI As Object
        Dim Si2 As Integer
        Dim セグメントＮＯ As Integer
        Dim 選択ファイル名 As String
        Dim 戻り As Integer
        Dim fdlength As Integer
        Dim PRGページ数 As Object
        Dim CHRページ数 As Object
        Dim i As Integer
        Dim j As Integer

        ' Returns 0 when the layout is acceptable. It returns 1 at once for an odd PRG start, a
        ' CHR block crossing or an over-limit combined total. It sets 2 for the other limit errors
        ' but keeps checking. Rows with no file name only have their number cleared; .nsf rows are
        ' not counted at all.
        TotalPRGPage = 0
        SI = 0
        PRGページ数 = 0
        CHRページ数 = 0
        セグメント最終チェック = 0
        fdlength = 0
        For セグメントＮＯ = 0 To 最大作成テーブル数 - 1
            If Me.選択ファイル名(セグメントＮＯ).Text = "" Then
                Me.選択番号(セグメントＮＯ).Text = ""
            Else
                Si2 = セグメントＮＯ
                選択ファイル名 = Path.GetExtension(Me.選択ファイル名(セグメントＮＯ).Text)
                戻り = StrComp(選択ファイル名, ".nsf", CompareMethod.Text)
                If 戻り = 0 Then
                Else
                    PRGページ数 = Integer.Parse(Me.PRGページ数表示(セグメントＮＯ).Text)
                    CHRページ数 = Integer.Parse(Me.CHRページ数表示(セグメントＮＯ).Text)
                    ' fdlength holds the PRG pages used by earlier rows, so a row with more or
                    ' fewer than one page must start on an even page. For example, a 1-page row
                    ' followed by a 2-page row fails because fdlength is 1.
                    If PRGページ数 <> 1 Then
                        If (fdlength And &H1) <> 0 Then
                            MsgBox("No." & CStr(セグメントＮＯ + 1) & _
                                   "の 開始位置が偶数ではないので行を↑↓ボタンで位置を変更してください " & vbCrLf & _
                                   Me.選択ファイル名(セグメントＮＯ).Text)
                            Return 1
                        End If
                    End If
                    ' For mapper 5, SI is the CHR page where this row starts. x and en_page are
                    ' the 32-page blocks that hold the start and the end. A row may end exactly on
                    ' a block edge (y = 0) but may not cross one. For example, SI=24 with 16 pages
                    ' gives x=0, en_page=1 and y=8, so it is rejected, and the message shows 24
                    ' Mod 16 - 16 = -8. SI=16 with 16 pages gives y=0, so it passes.
                    If マッパータイプ = 5 Then
                        If CHRページ数 <> 0 Then
                            Dim startpage, x, en_page As Integer
                            startpage = SI Mod CHRページ数
                            x = SI \ 32
                            en_page = (CHRページ数 + SI) \ 32
                            Dim y As Integer
                            y = (CHRページ数 + SI) Mod 32
                            Debug.WriteLine(SI & "," & CHRページ数 & "," & x & "," & en_page & "," & y)
                            If x <> en_page Then
                                If y <> 0 Then
                                    MsgBox(CStr(セグメントＮＯ + 1) & "番目の行はＣＨＲの位置が「" & CHRページ数 & "」の倍数の位置" & vbCrLf & vbCrLf & _
                                           "になるように↑↓ボタンで移動させて下さい" & vbCrLf & vbCrLf & _
                                          "移動ページ数は「" & startpage - CHRページ数 & "」です")
                                    Return 1
                                End If
                            End If
                        End If
                    End If

                    fdlength += PRGページ数
                    TotalPRGPage += PRGページ数
                    SI += CHRページ数
                End If
            End If
        Next

        '
        ' セグメントの合計が制限を越えていないかチェック
        '
        If TotalPRGPage > 最大PRGページ数 Then
            MsgBox(" PRG割当頁数が最大最大PRG頁数(を超えています。行を削除して減らしてください")
            セグメント最終チェック = 2
        End If

        ' SI + 1 > 最大CHRページ数 rejects a CHR total equal to or above the maximum. This check applies
        ' only when FROM_CHRサイズ is nonzero.
        If FROM_CHRサイズ <> 0 And SI + 1 > 最大CHRページ数 Then
            MsgBox(" CHR割当頁数が最大最大CHR頁数(を超えています。行を削除して減らしてください")
            セグメント最終チェック = 2
        End If

        '
        ' PRG＋CHR合算し最大ページ数を越える場合チェック
        '
        If FROM_CHRサイズ = 0 Then
            ' With no separate CHR area, CHR pages count against the PRG limit. For example, 100
            ' PRG + 40 CHR against a maximum of 128 gives 140, and the user is asked to remove 12.
            i = TotalPRGPage + SI
            If i > 最大PRGページ数 Then
                MsgBox("PRGページ数 +  CHRページ数が合計制限を越えています。" & vbCrLf & _
                        i - 最大PRGページ数 & "個分減らしてください")
                Return 1
            End If
        End If

        ' When FdsSwitch2 is 1, the PRG total is limited to 112 pages.
        If FdsSwitch2 = 1 And TotalPRGPage > 112 Then
            MsgBox(" ディスクの場合はPRGページ数は最大が112までです")
            セグメント最終チェック = 2
        End If

        '最後が詰まってないかのチェック
        For j = 0 To Si2 - 1
            ' Si2 is the index of the last row with a file name, so any empty row before it is a
            ' gap. If no row is filled, Si2 stays 0 and the loop does not run.
            If Me.選択ファイル名(j).Text = "" Then
                MsgBox("途中にファイル名指定の無い行があります。" & CStr(j + 1) & "行")
                セグメント最終チェック = 2
                Exit For
            End If
        Next
    End Function

    '********************************************************
    '　　　　マルチカート切り替え時のコントロール無効設定
    '********************************************************
    Private Sub マルチカート_コントロール無効設定()
        マルチカート書込.Enabled = False
        ' These three buttons are always disabled and re-enabled together.
        NESファイル作成.Enabled = False
        全削除ボタン.Enabled = False
    End Sub
    '********************************************************
    '　　　　マルチカート切り替え時のコントロール有効設定
    '********************************************************
    Private Sub マルチカート_コントロール有効設定()
        マルチカート書込.Enabled = True
        NESファイル作成.Enabled = True
        全削除ボタン.Enabled = True
    End Sub


    '******************************************************
    '   行位置を一つ下に移動する
    '******************************************************
    Private Sub 下移動_Click(sender As Object, e As EventArgs) Handles 下移動.Click
        Dim SI As Integer
        Dim SI2 As Integer
        Dim Memo As String
        Dim Memo2 As String

        SI = 最終選択行
        ' Moving down is refused when SI is 最大PRGページ数 - 1, because the swap below indexes SI + 1.
        If SI = 最大PRGページ数 - 1 Then
            Exit Sub
        End If
        ' The same five text fields are swapped for both rows; 選択番号 is not swapped here. セグメント開始表示
        ' is then called with 0.
        Memo = Me.表示タイトル名(SI).Text
        Memo2 = Me.表示タイトル名(SI + 1).Text
        Me.表示タイトル名(SI).Text = Memo2
        Me.表示タイトル名(SI + 1).Text = Memo

        Memo = Me.PRGページ数表示(SI).Text
        Memo2 = Me.PRGページ数表示(SI + 1).Text
        Me.PRGページ数表示(SI).Text = Memo2
        Me.PRGページ数表示(SI + 1).Text = Memo

        Memo = Me.CHRページ数表示(SI).Text
        Memo2 = Me.CHRページ数表示(SI + 1).Text
        Me.CHRページ数表示(SI).Text = Memo2
        Me.CHRページ数表示(SI + 1).Text = Memo

        Memo = Me.選択ファイル名(SI).Text
        Memo2 = Me.選択ファイル名(SI + 1).Text
        Me.選択ファイル名(SI).Text = Memo2
        Me.選択ファイル名(SI + 1).Text = Memo

        Memo = Me.マッパ表示(SI).Text
        Memo2 = Me.マッパ表示(SI + 1).Text
        Me.マッパ表示(SI).Text = Memo2
        Me.マッパ表示(SI + 1).Text = Memo

        SI2 = 0
        Call セグメント開始表示(SI2)
        ' Focus moves with the row to its new position.
        Me.選択ファイル名(SI + 1).Focus()
    End Sub

    '******************************************************
    '   行位置を一つ上に移動する
    '******************************************************
    Private Sub 上移動_Click(sender As Object, e As EventArgs) Handles 上移動.Click
        Dim SI As Integer
        Dim SI2 As Integer
        Dim Memo As String
        Dim Memo2 As String

        SI = 最終選択行
        ' Row 0 has nothing above it, so it cannot move up.
        If SI = 0 Then
            Exit Sub
        End If
        Memo = Me.表示タイトル名(SI - 1).Text
        Memo2 = Me.表示タイトル名(SI).Text
        Me.表示タイトル名(SI - 1).Text = Memo2
        Me.表示タイトル名(SI).Text = Memo

        Memo = Me.PRGページ数表示(SI - 1).Text
        Memo2 = Me.PRGページ数表示(SI).Text
        Me.PRGページ数表示(SI - 1).Text = Memo2
        Me.PRGページ数表示(SI).Text = Memo

        Memo = Me.CHRページ数表示(SI - 1).Text
        Memo2 = Me.CHRページ数表示(SI).Text
        Me.CHRページ数表示(SI - 1).Text = Memo2
        Me.CHRページ数表示(SI).Text = Memo

        Memo = Me.選択ファイル名(SI - 1).Text
        Memo2 = Me.選択ファイル名(SI).Text
        Me.選択ファイル名(SI - 1).Text = Memo2
        Me.選択ファイル名(SI).Text = Memo

        Memo = Me.マッパ表示(SI - 1).Text
        Memo2 = Me.マッパ表示(SI).Text
        Me.マッパ表示(SI - 1).Text = Memo2
        Me.マッパ表示(SI).Text = Memo

        SI2 = 0
        Call セグメント開始表示(SI2)
        ' Focus moves with the row to its new position.
        Me.選択ファイル名(SI - 1).Focus()
    End Sub
    '============================================================================
    '   フォント表示
    '============================================================================
    Private Sub フォント表示(ByVal g As Graphics, ByVal 文字 As String)
        Dim font As New Font("ＭＳ Ｐゴシック", 7)
        Dim font2 As New Font("ＭＳ Ｐゴシック", 8)
        Dim myPen As Pen
        myPen = New Pen(Color.Green, 16)
        ' The red ellipse is painted over by the green one, and the 16-pixel-wide green lines
        ' cover the top-left cell. The glyph is then drawn in blue on that green background. A
        ' blue pixel has a blue byte of 255 and Color.Green has 0, which lets フォントビット変換 tell glyph
        ' pixels from background.
        g.FillEllipse(Brushes.Red, -2, -1, 10, 9)
        g.FillEllipse(Brushes.Green, -2, -1, 10, 9)
        g.DrawLine(myPen, 0, 0, 8, 0)
        g.DrawLine(myPen, 0, 1, 8, 1)
        g.DrawLine(myPen, 0, 2, 8, 2)
        g.DrawLine(myPen, 0, 3, 8, 3)
        g.DrawLine(myPen, 0, 4, 8, 4)
        g.DrawLine(myPen, 0, 5, 8, 5)
        g.DrawLine(myPen, 0, 6, 8, 6)
        g.DrawLine(myPen, 0, 7, 8, 7)
        g.DrawLine(myPen, 0, 8, 8, 8)
        Dim rect As New RectangleF(-2, -1, 10, 9)
        Dim format As New StringFormat()
        g.DrawString(文字, font2, Brushes.Blue, -2, -1)
        font2.Dispose()
        font.Dispose()
        myPen.Dispose()
    End Sub
    '============================================================================
    '   フォントビット変換
    '============================================================================
    Private Sub フォントビット変換()
        ' Saves the image as a BMP and reads the pixel bytes directly. Offset 28 is the bits per
        ' pixel and pixel data starts at offset 54, so BL is the number of bytes per pixel, for
        ' example 3 at 24 bits.
        Dim bm As Bitmap = PictureBox1.Image
        Dim i, k As Integer
        Dim FCol As Integer
        Dim stream As MemoryStream = New MemoryStream()
        PictureBox1.Image.Save(stream, System.Drawing.Imaging.ImageFormat.Bmp)
        Dim bytes() As Byte = stream.GetBuffer
        Dim bit(64) As Byte
        Dim bit2(64) As Object
        Dim フォント(8) As Object
        Dim BL As Object
        BL = bytes(28) / 8
        k = 0
        ' Takes the first byte (blue) of 64 consecutive pixels and treats them as eight rows of
        ' eight. This relies on an image 8 pixels wide, whose rows need no padding.
        For i = 54 To 54 + (((BL * 8) * 8) - BL) Step BL
            bit(k) = bytes(i + 0)
            k += 1
        Next i
        ' BMP rows are stored bottom-up, so the eight rows are reversed to put the top row first.
        For i = 0 To 7
            bit2(0 + i) = bit(56 + i)
        Next
        For i = 0 To 7
            bit2(8 + i) = bit(48 + i)
        Next
        For i = 0 To 7
            bit2(16 + i) = bit(40 + i)
        Next
        For i = 0 To 7
            bit2(24 + i) = bit(32 + i)
        Next
        For i = 0 To 7
            bit2(32 + i) = bit(24 + i)
        Next
        For i = 0 To 7
            bit2(40 + i) = bit(16 + i)
        Next
        For i = 0 To 7
            bit2(48 + i) = bit(8 + i)
        Next
        For i = 0 To 7
            bit2(56 + i) = bit(0 + i)
        Next
        k = 0
        ' Each row becomes one byte with the leftmost pixel in bit 7. For example, a row with blue
        ' only at pixels 0 and 7 gives &H81.
        For i = 0 To 56 Step 8
            FCol = 0
            If bit2(i + 0) = 255 Then FCol = FCol Or &H80
            If bit2(i + 1) = 255 Then FCol = FCol Or &H40
            If bit2(i + 2) = 255 Then FCol = FCol Or &H20
            If bit2(i + 3) = 255 Then FCol = FCol Or &H10
            If bit2(i + 4) = 255 Then FCol = FCol Or &H8
            If bit2(i + 5) = 255 Then FCol = FCol Or &H4
            If bit2(i + 6) = 255 Then FCol = FCol Or &H2
            If bit2(i + 7) = 255 Then FCol = FCol Or &H1
            フォント(k) = FCol
            k += 1
        Next
        フォントビット(0) = フォント(0)
        フォントビット(1) = フォント(1)
        フォントビット(2) = フォント(2)
        フォントビット(3) = フォント(3)
        フォントビット(4) = フォント(4)
        フォントビット(5) = フォント(5)
        フォントビット(6) = フォント(6)
        フォントビット(7) = フォント(7)
    End Sub


    ' ===============================================================
    '   メニューの新方式初期設定
    ' ===============================================================
    Public Sub メニュー新方式初期設定()
        ' Every code is &HFF except the full-width space (code 0) and the heart (code 1).
        ' Positions 3 to 255 of MNU_KNJ_LST hold "↑", which marks a free slot; a character's code
        ' is its position minus 1.
        MemSet(MNU_COD_LST, &HFF, 256)
        MNU_COD_LST(0) = 0
        MNU_COD_LST(1) = 1
        MNU_KNJ_LST = Space(256)
        For Ln As Integer = 1 To 255
            Mid(MNU_KNJ_LST, Ln, 1) = "↑"
        Next
        Mid(MNU_KNJ_LST, 1, 1) = "　"
        Mid(MNU_KNJ_LST, 2, 1) = "💛"

    End Sub

    Public Function メニュー新方式文字検索(ByVal 文字 As String) As Integer
        Dim i As Integer
        Try
            ' An empty string, a double quote or a single quote maps to code 0, the full-width
            ' space.
            If 文字 = "" Then Return 0
            If 文字 = Chr(34) Then Return 0
            If 文字 = Chr(39) Then Return 0
            If 文字 = "" Then 文字 = "　"
            ' A character already in the table returns its existing code. Otherwise the first "↑"
            ' slot is claimed and recorded in MNU_COD_LST. Right after initialisation, the first
            ' new character lands at position 3 and gets code 2. When no free slot is left, InStr
            ' returns 0, the Mid statement throws, and the Catch returns 0.
            i = InStr(MNU_KNJ_LST, 文字, CompareMethod.Binary)
            If i <> 0 Then Return i - 1
            i = InStr(MNU_KNJ_LST, "↑", CompareMethod.Text)
            Mid(MNU_KNJ_LST, i, 1) = 文字
            MNU_COD_LST(i - 1) = i - 1
            Return i - 1
        Catch
            Return 0
        End Try
    End Function

    '
    '  タイトルをメニューの文字コードに変換（バッファ(3)から１文字１バイト）
    '
    Public Function ファミコン文字変換(ByVal 文字列 As String, ByRef バッファ() As Byte, ByVal 行 As Integer) As Integer
        Dim i As Integer

        ' Kanji listed in the conversion table are replaced by their readings and everything is
        ' widened. Then one code per character is stored from index 3 onward. With a buffer
        ' declared (19), at most 17 characters fit (indices 3 to 19), and the rest are dropped.
        MemSet(バッファ, 0, バッファ.Length)
        ' 漢字変換.TXT の漢字はよみに置き換え、メニューのフォントに合わせて全角にする
        For i = 0 To 漢字変換データ件数 - 1
            文字列 = Replace(文字列, 漢字変換_漢字データ(i), 漢字変換_よみデータ(i))
        Next
        文字列 = StrConv(文字列, VbStrConv.Wide)
        For i = 1 To Len(文字列)
            If i + 2 > UBound(バッファ) Then Exit For
            バッファ(i + 2) = メニュー新方式文字検索(Mid(文字列, i, 1))
        Next
        ' The result is always 0.
        Return 0
    End Function

    '
    '  メニューのイメージで登録
    '
    Public Function メニュー新方式メニュー登録() As Integer
        Dim j As Integer
        Dim k As Integer
        Dim 戻り As Integer
        Dim bApi(8191) As Byte
        Dim Stream As FileStream
        Dim ＵＮＩ全角数字 As String
        Dim ＵＮＩ全角平仮名 As String
        Dim ＵＮＩ半角片仮名 As String
        Dim ＵＮＩカナスペシャル As String
        Dim フォント番号 As Integer

        ＵＮＩ全角数字 = "０１２３４５６７８９ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ"
        ＵＮＩ半角片仮名 = "アイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤユヨラリルレロワンヲァィゥェォャュョッ"
        ＵＮＩ全角平仮名 = "あいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほまみむめもやゆよらりるれろわんをぁぃぅぇぉゃゅょっ"
        ＵＮＩカナスペシャル = "ガギグゲゴザジズゼゾダヂヅデドバビブベボパピプペポがぎぐげござじずぜぞだぢづでどばびぶべぼぱぴぷぺぽ"
        Try
            If TestSwitch = 0 Then
                ' In normal mode the scan covers 255 positions; in test mode it covers the whole
                ' table string.
                k = 255
            Else
                k = MNU_KNJ_LST.Length
            End If
            For Ln As Integer = 1 To k
                ' The scan ends at the first free slot, because codes are claimed in order.
                If Mid(MNU_KNJ_LST, Ln, 1) = "↑" Then Exit For
                ' Entries whose code is 1 (the heart) are skipped. Every other entry is drawn only
                ' when ＵＮＩコードからＳＪＩＳに変換 returns nonzero.
                If Mid(MNU_KNJ_LST, Ln, 1) <> "↑" And MNU_COD_LST(Ln - 1) = 1 Then
                Else
                    j = ＵＮＩコードからＳＪＩＳに変換(Mid(MNU_KNJ_LST, Ln, 1))
                    If j = 0 Then
                    Else

                        フォント表示(Canvas, Mid(MNU_KNJ_LST, Ln, 1))
                        フォントビット変換()
                    End If
                    フォント番号 = MNU_COD_LST(Ln - 1) * 16
                    ' Each code owns 16 bytes starting at &H1000 in the menu data, and the 8 glyph
                    ' bytes fill the first half. For example, code 2 goes to &H1020.
                    MemCopy2(フォントビット, 0, FieldDefinitions.メニュー, &H1000 + フォント番号, 8)

                    If TestSwitch = 1 Then
                        ' In test mode the glyphs are also packed 8 bytes apart into bApi, and the
                        ' first 2048 bytes are saved to a file.
                        MemCopy2(フォントビット, 0, bApi, (Ln - 1) * 8, 8)

                    End If
                End If
            Next Ln

            If TestSwitch = 1 Then
                Stream = New FileStream("D:\PASODISK7_CRT\bin\Debug\DSKTOLV2.CHR", FileMode.Create, FileAccess.Write)
                Stream.Write(bApi, 0, 2048)
                Stream.Close()
            End If
        Catch
            戻り = 1
        End Try
        ' Returns 1 if anything above threw; otherwise it returns 0.
        Return 戻り
    End Function


End Class
