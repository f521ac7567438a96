' Encodes an 8 KB block with a zero-run scheme that picks its two marker bytes from values absent
' in the data, and provides byte-array copy, fill and compare helpers. It also holds the main
' form's shared services: list logging with an abort check, progress timer and estimated time,
' history settings, size labels, and patches that place small code stubs into free space near the
' end of a PRG image. Most routines read or write module-level state (PRGサイズ, メイン_HDL, LIST1, the
' marker bytes, the abort flag), so callers must set those first. Several functions declared As
' Integer end with Return Nothing, which yields 0.
Imports System.IO

Partial Module Module1






    '圧縮処理
    Public Function 圧縮処理(ByVal 入力文字列PRM() As Byte, ByRef 出力文字列() As Byte, ByVal listview1 As ListView) As Integer
        ' Holds 8208 bytes: the 8192 input bytes plus 16 padding bytes. The padding lets the
        ' look-ahead reads at pos + 1 and pos + 2 and the zero-run loop run past 8191 without
        ' leaving the array.
        Dim src() As Byte = New [Byte](&H200F) {}
        Dim pos As Integer
        Dim dos_pos As Integer
        Dim cnt As Integer
        Dim next_pos As Integer
        Dim i As Integer
        Dim same_cnt As Integer

        ' Counts how often each byte value occurs; an unused value can serve as a marker because
        ' it cannot be confused with data.
        Dim chr_cnt() As Integer = New Integer(255) {}
        Dim cmp_cnt As Integer


        cnt = 0
        For pos = 0 To 8191
            src(pos) = 入力文字列PRM(pos)
            出力文字列(pos) = 0
        Next

        '圧縮
        For i = 0 To 255
            chr_cnt(i) = 0
        Next
        For pos = 0 To 8191
            chr_cnt(src(pos)) += 1
        Next
        ' Takes the two lowest unused byte values, the first as the run marker and the second as
        ' the end marker. The end marker therefore can never be 0.
        For pos = 0 To 255
            If chr_cnt(pos) = 0 Then
                If cnt = 0 Then
                    圧縮制御文字 = pos And 255
                    cnt += 1
                Else
                    If cnt = 1 Then
                        停止制御文字 = pos And 255
                        cnt += 1
                        Exit For
                    End If
                End If

            End If
        Next
        ' If fewer than two values are unused, nothing is encoded. The function returns 0 on this
        ' path and on success alike.
        If cnt <> 2 Then
            MsgBox("圧縮の為の有効な２文字が見つかりません")
            Return 0
        End If

        '停止制御文字補充
        For pos = 8192 To 8207
            ' The padding is the end marker, which is nonzero, so a zero run that reaches the end
            ' of the block stops at 8192.
            src(pos) = 停止制御文字
        Next


        pos = 0
        dos_pos = 0
        ' Emits literals byte for byte and writes the end marker once pos reaches 8192. With no
        ' runs at all the output is 8193 bytes, so 出力文字列 must hold at least that many.
        Do While 1
            If (pos >= 8192) Then
                出力文字列(dos_pos) = 停止制御文字
                dos_pos += 1
                Exit Do
            End If

            ' Only three or more zeros starting before 8189 become a run. The And does not
            ' short-circuit, so every index is read, and the padding keeps those reads inside the
            ' array.
            If (src(pos + 0) = 0) And (src(pos + 1) = 0) And (src(pos + 2) = 0) And (pos < 8189) Then
                same_cnt = 0
                Do While 1
                    If (src(pos + 0) = 0) Then
                        same_cnt += 1
                        pos += 1
                    Else
                        ' Each pair holds the marker and a count of at most 255. For example, 300
                        ' zeros become (marker, FF) followed by (marker, 2D), because 300 - 255 =
                        ' 45.
                        Do While (same_cnt > &HFF)
                            出力文字列(dos_pos) = 圧縮制御文字
                            出力文字列(dos_pos + 1) = &HFF
                            dos_pos += 2
                            same_cnt = same_cnt - &HFF
                        Loop
                        If (same_cnt) Then
                            出力文字列(dos_pos) = 圧縮制御文字
                            出力文字列(dos_pos + 1) = same_cnt
                            dos_pos += 2
                        End If
                        Exit Do
                    End If
                Loop
            Else
                出力文字列(dos_pos) = src(pos)
                pos += 1
                dos_pos += 1
            End If
        Loop

        next_pos = dos_pos
        'NESデータサイズ
        cmp_cnt = next_pos

        ' The encoded length, including the end marker, is reported only here in hex; the return
        ' value does not carry it.
        listview1.Items.Add(New ListViewItem("圧縮バイト数 (hex):" & Hex(cmp_cnt) & _
                            "  圧縮文字:" & Hex(圧縮制御文字) & _
                             "  停止文字:" & " " & Hex(停止制御文字)))
        listview1.Items.Add(New ListViewItem(""))
        listview1.EnsureVisible(listview1.Items.Count - 1)
        My.Application.DoEvents()

        Return Nothing
    End Function


    'MEM SET
    Public Function MemCopy(ByVal 入力文字列() As Byte, ByRef 出力文字列() As Byte, ByVal len As Integer) As Integer

        Dim i As Integer
        ' Copies len bytes from index 0 of each array; len 0 or less copies nothing.
        For i = 0 To len - 1
            出力文字列(i) = 入力文字列(i)
        Next
    End Function


    'MEM SET
    Public Function MemCopy2(ByVal 入力文字列() As Byte, ByVal 開始位置１ As Integer, ByRef 出力文字列() As Byte, ByVal 開始位置２ As Integer, ByVal len As Integer) As Integer

        Dim i As Integer

        Dim 先 As Integer
        Dim 後 As Integer
        先 = 開始位置１
        後 = 開始位置２
        ' Copies len bytes from the source offset to the destination offset. Both ranges must fit
        ' their arrays.
        For i = 0 To len - 1
            出力文字列(後) = 入力文字列(先)
            先 += 1
            後 += 1
        Next
    End Function

    'MEM COMP
    Public Function MemComp(ByVal 比較データ１() As Byte, ByVal 開始位置１ As Integer, ByVal 比較データ２() As Byte, ByVal 開始位置２ As Integer, ByVal 比較バイト数 As Integer) As Integer
        Dim 先 As Integer
        Dim 後 As Integer
        Dim i As Integer

        先 = 開始位置１
        後 = 開始位置２

        ' Stops at the first mismatch, records its source index and both bytes in module fields,
        ' and returns 1. It returns 0 when every byte matches or the count is 0.
        For i = 0 To 比較バイト数 - 1
            If 比較データ１(先) <> 比較データ２(後) Then
                cmp_err_pos = 先
                cmp_err_dat1 = 比較データ１(先)
                cmp_err_dat2 = 比較データ２(後)
                Return 1
            End If
            先 += 1
            後 += 1
        Next
        Return 0
    End Function

    'MEM SET
    Public Function MemSet(ByRef 出力文字列() As Byte, ByVal セット文字 As Byte, ByVal len As Integer) As Integer

        Dim i As Integer

        ' Fills indices 0 to len - 1; MemSet2 below does the same from a start offset.
        For i = 0 To len - 1
            出力文字列(i) = セット文字
        Next
    End Function

    'MEM SET
    Public Function MemSet2(ByRef 出力文字列() As Byte, ByVal 開始位置 As Integer, ByVal セット文字 As Byte, ByVal len As Integer) As Integer

        Dim i As Integer
        Dim 先 As Integer

        先 = 開始位置
        For i = 0 To len - 1
            出力文字列(i + 先) = セット文字
        Next
    End Function

    'LIST出力
    Public Function LIST_MSG(ByVal msg As String) As Integer


        ' DoEvents lets pending UI input run between log lines, so a long operation that logs
        ' through this function can notice a stop request.
        LIST1.Items.Add(New ListViewItem(msg))
        LIST1.EnsureVisible(LIST1.Items.Count - 1)
        My.Application.DoEvents()
        ' If the stop flag is 1, it is cleared, the stop control's colour is restored and 1 is
        ' returned so the caller can abandon its work.
        If 書込中止SW = 1 Then
            書込中止SW = 0
            書込中止オブジェクト.BackColor = 書込中止オブジェクト色
            My.Application.DoEvents()
            Return 1
        End If


        Return 0
    End Function

    'FSR→
    Public Function FSR読取(ByVal ファイル名 As String, ByRef エリア() As Byte, ByVal 開始位置 As Integer) As Integer

        ' Reads up to 8 KB into the shared Address6000Data buffer, then copies only the bytes
        ' actually read to エリア at 開始位置. It returns that count, which can be less than 8 KB.
        Dim stream As FileStream = New FileStream(FSRフォルダー名 & ファイル名 & ".fld", FileMode.Open, FileAccess.Read)
        Dim len As Integer

        len = stream.Read(Address6000Data, 0, &H2000)
        stream.Close()
        stream.Dispose()

        MemCopy2(Address6000Data, 0, エリア, 開始位置, len)

        Return len
    End Function

    'PRGサイズ表示
    Public Function サイズ編集(ByVal PRGサイズ As Integer, ByRef PRGサイズ表示 As String) As Integer
        Dim 表示単位(9) As Integer
        Dim 表示文字(10) As String
        Dim i As Integer

        表示単位(0) = 0
        表示単位(1) = &H1000
        表示単位(2) = &H2000
        表示単位(3) = &H4000
        表示単位(4) = &H8000
        表示単位(5) = &H10000
        表示単位(6) = &H20000
        表示単位(7) = &H40000
        表示単位(8) = &H80000
        表示単位(9) = &H100000

        表示文字(0) = "０Ｋ"
        表示文字(1) = "４Ｋ"
        表示文字(2) = "８Ｋ"
        表示文字(3) = "１６Ｋ"
        表示文字(4) = "３２Ｋ"
        表示文字(5) = "６４Ｋ"
        表示文字(6) = "１Ｍ"
        表示文字(7) = "２Ｍ"
        表示文字(8) = "４Ｍ"
        表示文字(9) = "８Ｍ"
        表示文字(10) = "１６Ｍ"

        Dim K単位 As Integer
        Dim M単位 As Integer
        ' Integer division drops remainders. 24576 bytes give "２４Ｋ". From 128 KB up, the unit is
        ' 128 KB, so &H40000 (256 KB) gives "２Ｍ" and 384 KB gives "３Ｍ".
        K単位 = PRGサイズ \ 1024
        PRGサイズ表示 = StrConv(CStr(K単位), VbStrConv.Wide) + "Ｋ"
        If K単位 >= 128 Then
            M単位 = K単位 \ 128
            PRGサイズ表示 = StrConv(CStr(M単位), VbStrConv.Wide) + "Ｍ"
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns 0 when the byte pattern occurs in the first 文字列長 bytes and 1 when it does not.
    ''' </summary>
    Public Function 文字列検索(ByVal 文字列() As Byte, ByVal 文字列長 As Integer, ByVal 検索文字列 As String, ByVal 検索文字列数 As Integer) As Integer
        Dim pos As Integer
        Dim cpos As Integer
        Dim i As Integer
        Dim msk(&H10) As Byte
        Dim cnt As Integer

        cnt = 0

        ' The pattern string is hex pairs three characters apart, such as "A9 80 8D" for the bytes
        ' A9, 80 and 8D. Each pair is converted through an "&H" literal string, and msk holds up
        ' to 17 bytes.
        For pos = 1 To 検索文字列数 * 3 Step 3
            msk(cnt) = "&H" + Mid(検索文字列, pos, 2)
            cnt += 1
            If cnt = 検索文字列数 Then Exit For
        Next

        cpos = 0

        ' A brute-force scan. Completing the inner loop leaves i equal to the pattern length,
        ' which signals a match at pos.
        For pos = 0 To 文字列長 - 検索文字列数
            For i = 0 To 検索文字列数 - 1
                If 文字列(pos + i) <> msk(i) Then Exit For
            Next
            If i > 検索文字列数 - 1 Then Return 0
        Next


        Return 1

    End Function


    ''' <summary>
    ''' Alternates row colours by index: even rows get color1, and odd rows get color2 on the row
    ''' and on each of its sub-items.
    ''' </summary>
    Public Sub リストビュー２色設定(ByVal lv As ListView, ByVal color1 As Color, ByVal color2 As Color)

        Dim lvi As ListViewItem
        Dim fi As ListViewItem.ListViewSubItem
        For Each lvi In lv.Items
            If lvi.Index Mod 2 = 0 Then
                lvi.BackColor = color1
            Else
                lvi.BackColor = color2
                For Each fi In lvi.SubItems
                    fi.BackColor = lvi.BackColor
                Next
            End If
        Next

    End Sub

    Public Function 履歴情報更新(ByVal 追加ファイル名 As String) As Integer
        履歴情報 = My.Settings("履歴情報")
        Dim 履歴行() As String

        Dim cnt As Integer
        Dim lpos As Integer
        Dim hist_time As String
        Dim hist_name As String
        Dim r As Integer
        Dim new_hist As String

        ' The new entry goes first, so the most recent file heads the list.
        new_hist = Format(Now, "yyyy年MM月dd日 HH時mm分ss秒") + " " + 追加ファイル名


        履歴行 = Split(履歴情報, vbCrLf)
        For cnt = 0 To 履歴行.Length - 1
            If 履歴行(cnt).Length = 0 Then
                Continue For
            End If
            ' The timestamp format is 21 characters long, so the name starts at character 23,
            ' after the separating space.
            lpos = 1
            hist_time = Mid(履歴行(cnt), lpos, 21)
            lpos = 21 + 2
            hist_name = Mid(履歴行(cnt), lpos, 履歴行(cnt).Length - lpos + 1)
            ' Older entries for the same name are dropped without regard to case, so re-adding a
            ' file moves it to the top instead of duplicating it. The list has no length limit.
            r = StrComp(追加ファイル名, hist_name, CompareMethod.Text)
            If r = 0 Then
                Continue For
            End If
            new_hist = new_hist + vbCrLf & hist_time + " " & hist_name

        Next
        My.Settings("履歴情報") = new_hist

        Return Nothing
    End Function

    'タイマー表示
    Public Function タイマー表示()
        Dim 現在時刻 As DateTime
        Dim 分 As Integer
        Dim 秒 As Integer
        Dim 経過秒 As Long
        Dim 経過秒１ As Integer

        ' Updates nothing unless プログレスＳＷ is 1. Elapsed seconds are measured from the 開始時刻 set by
        ' タイマー初期設定.
        If プログレスＳＷ = 1 Then
            現在時刻 = Now
            経過秒 = DateDiff(DateInterval.Second, 開始時刻, 現在時刻)
            経過秒１ = 経過秒
            ' If the run outlasts the estimate, Maximum is raised to match, so the remaining time
            ' shows 0 rather than going negative.
            If 経過秒１ > メイン_HDL.プログレス.Maximum Then
                メイン_HDL.プログレス.Maximum = 経過秒１
            End If
            メイン_HDL.プログレス.Value = 経過秒１
            メイン_HDL.経過時間表示.Text = メイン_HDL.プログレス.Value \ 60 & "分" & メイン_HDL.プログレス.Value Mod 60 & "秒"
            分 = (メイン_HDL.プログレス.Maximum - メイン_HDL.プログレス.Value) \ 60
            秒 = (メイン_HDL.プログレス.Maximum - メイン_HDL.プログレス.Value) Mod 60
            メイン_HDL.残り時間表示.Text = 分 & "分" & 秒 & "秒"
            ' After the labels are written, the bar is moved 10 seconds ahead unless that would
            ' come within 10 seconds of Maximum. The bar therefore runs ahead of the elapsed-time
            ' text.
            If メイン_HDL.プログレス.Value + 10 < メイン_HDL.プログレス.Maximum Then
                メイン_HDL.プログレス.Value += 10
            End If
            イラスト変更()
        End If

        Return 0
    End Function

    Private Sub イラスト変更()

        ' Swaps between the two images on each timer tick; a キャラコード other than 0 or 1 leaves the
        ' picture unchanged.
        If キャラコード = 0 Then
            メイン_HDL.PictureBox1.Image = My.Resources.ＳＤキャラ_男の子
            キャラコード = 1
        ElseIf キャラコード = 1 Then
            メイン_HDL.PictureBox1.Image = My.Resources.ＳＤキャラ_女の子
            キャラコード = 0
        End If
    End Sub

    ''' <summary>
    ''' Resets the bar to the range 0 to 所要秒 and draws once. That draw takes effect only when
    ''' プログレスＳＷ is already 1.
    ''' </summary>
    Public Function タイマー初期設定(ByVal 所要秒 As Integer) As Integer
        開始時刻 = Now
        メイン_HDL.プログレス.Minimum = 0
        メイン_HDL.プログレス.Maximum = 所要秒
        メイン_HDL.プログレス.Value = 0
        タイマー表示()
        Return Nothing
    End Function

    'FLDローディング　確認用
    Function ロードＦＬＤ(ByVal ファイル名 As String, ByVal ロードテーブル名() As Byte) As Integer

        ' Ignores the file name and returns the array length.
        Return ロードテーブル名.Length

    End Function

    Function ロードＦＬＤ確認(ByVal ファイル名 As String, ByVal ロードテーブル名() As Byte) As Integer
        Dim stream As FileStream
        Dim len As Integer
        Dim 読込エリア(&H8000) As Byte

        Try
            ' Checks only that the file under the fsr subfolder opens, and returns how many bytes
            ' one Read gives, up to 32 KB. The data is not passed back, and any exception shows a
            ' message and returns 0.
            stream = New FileStream(FSRフォルダー名 & "\fsr\" & ファイル名 & ".FLD", FileMode.Open, FileAccess.Read)
            len = stream.Read(読込エリア, 0, &H8000)
            stream.Close()
            stream.Dispose()
            Return len
        Catch
            MsgBox(ファイル名 & ".fld が見つかりません")
            Return 0
        End Try

    End Function

    Function 書込予想時間算出() As Integer
        Dim 予想時間 As Integer
        Dim 書込予想時間 As Integer
        Dim 読込予想時間 As Integer
        Dim ターゲット文字列 As String
        Dim ターゲット長 As Integer
        ' Each non-empty source area adds a fixed 12 seconds.
        If FROM_PRGサイズ = 0 Then
            読込予想時間 = 0
        Else
            読込予想時間 = 12
        End If
        If FROM_CHRサイズ = 0 Then
            書込予想時間 = 0
        Else
            書込予想時間 = 12
        End If

        If メイン_HDL.RAMカセット選択入力.Text = "" Then
            メイン_HDL.RAMカセット選択入力.Text = "マッパー１【４Ｍ＋０Ｍ】"
        End If
        ターゲット長 = InStr(メイン_HDL.RAMカセット選択入力.Text, "マッパー５")
        If ターゲット長 <> 0 Then
            読込予想時間 += 10
        End If

        速度率 = 21
        ターゲット長 = InStr(メイン_HDL.RAMカセット選択入力.Text, "マッパー１")
        ' The matches are substring matches checked in order, so a later match overrides an
        ' earlier one; text without any listed name keeps the rate 21.
        If ターゲット長 <> 0 Then
            速度率 = 20
        End If
        ターゲット長 = InStr(メイン_HDL.RAMカセット選択入力.Text, "マッパー４")
        If ターゲット長 <> 0 Then
            速度率 = 13
        End If
        ターゲット長 = InStr(メイン_HDL.RAMカセット選択入力.Text, "マッパー５")
        If ターゲット長 <> 0 Then
            速度率 = 21
        End If

        ' The estimate is in seconds. For example, 384 KB of PRG plus CHR at rate 13 gives 384 \
        ' 13 = 29, and with both FROM sizes nonzero the total is 24 + 29 = 53, shown as "0分53秒".
        ' Full-write mode uses the FROM sizes.
        If フル書込モード_SW = False Then
            予想時間 = 読込予想時間 + 書込予想時間 + ((PRGサイズ + CHRサイズ) \ &H400) \ 速度率
        Else
            予想時間 = 読込予想時間 + 書込予想時間 + ((FROM_PRGサイズ + FROM_CHRサイズ) \ &H400) \ 速度率
        End If

        メイン_HDL.書込予想時間表示.Text = 予想時間 \ 60 & "分" & 予想時間 Mod 60 & "秒"
        Return 予想時間

    End Function

    ''' <summary>
    ''' Formats whole seconds as minutes and seconds: 125 becomes "2分5秒", which is both shown and
    ''' returned.
    ''' </summary>
    Function 書込予想時間算出２(ByVal 秒 As Integer) As String
        メイン_HDL.書込予想時間表示.Text = 秒 \ 60 & "分" & 秒 Mod 60 & "秒"

        Return 秒 \ 60 & "分" & 秒 Mod 60 & "秒"
    End Function

    Sub メイン_コントロール無効設定()
        メイン_HDL.NESファイル読込開始.Enabled = False
        メイン_HDL.WriteStartButton.Enabled = False
        メイン_HDL.履歴表示ボタン.Enabled = False
        メイン_HDL.NESファイル表示_PRG.Enabled = False
        メイン_HDL.NESファイル表示_CHR.Enabled = False
        メイン_HDL.NESファイル表示_PRG.Enabled = False
        メイン_HDL.カセットからバックアップデータの読取書込.Enabled = False
        メイン_HDL.クリア.Enabled = False
        メイン_HDL.マルチカート作成.Enabled = False
        メイン_HDL.ＲＡＭカセット読取_PRG.Enabled = False
        メイン_HDL.RAMカセット選択入力.Enabled = False
        メイン_HDL.フル書込モード.Enabled = False
        メイン_HDL.カメレオンＵＳＢ切断.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike the disabling routine, this also enables 対応マッパ一覧表.
    ''' </summary>
    Sub メイン_コントロール有効設定()
        メイン_HDL.NESファイル読込開始.Enabled = True
        メイン_HDL.WriteStartButton.Enabled = True
        メイン_HDL.履歴表示ボタン.Enabled = True
        メイン_HDL.NESファイル表示_PRG.Enabled = True
        メイン_HDL.NESファイル表示_CHR.Enabled = True
        メイン_HDL.NESファイル表示_PRG.Enabled = True
        メイン_HDL.カセットからバックアップデータの読取書込.Enabled = True
        メイン_HDL.クリア.Enabled = True
        メイン_HDL.対応マッパ一覧表.Enabled = True
        メイン_HDL.マルチカート作成.Enabled = True
        メイン_HDL.ＲＡＭカセット読取_PRG.Enabled = True
        メイン_HDL.RAMカセット選択入力.Enabled = True
        メイン_HDL.フル書込モード.Enabled = True

        メイン_HDL.カメレオンＵＳＢ切断.Enabled = True
    End Sub

    Function 初期命令群保存設定(ByVal データ() As Byte, ByVal データ長 As Integer) As Integer
        Dim 置換命令群() As Byte = New Byte(13) {}
        Dim i, c, b As Integer
        Dim 移動先 As Integer


        'ここに転送文を保存
        置換命令群(0) = &HA9
        置換命令群(1) = &H80
        置換命令群(2) = &H8D
        置換命令群(3) = &H1
        置換命令群(4) = &HA0          'SLOTIN GPFW_WRITE3
        置換命令群(5) = &H8D
        置換命令群(6) = &H0
        置換命令群(7) = &H80
        置換命令群(8) = &H8D
        置換命令群(9) = &H1
        置換命令群(10) = &H80
        置換命令群(11) = &H4C
        置換命令群(12) = &H1
        置換命令群(13) = GPFW_BREAD

        ' Reads a little-endian word four bytes before the end of データ. The image's last byte is
        ' treated as address &HFFFF, so 移動先 is the offset of address c; values below &HC000 leave
        ' the data untouched and return 0.
        c = データ(データ長 - 4) + データ(データ長 - 3) * 256
        If (c < &HC000) Then
            Return 0
        End If

        移動先 = データ長 - (&H10000 - c)

        '上書き保存
        MemCopy2(データ, 移動先, データ_6FE0, 0, &H20)
        ' Keeps the original 32 bytes at c in データ_6FE0 before the 14-byte stub replaces them.
        MemCopy2(置換命令群, 0, データ, 移動先, 14)

        データ(データ長 - 4) = c Mod &H100
        データ(データ長 - 3) = c \ &H100

        ' Walks whole instructions in the saved copy using 命令長リスト, until at least the 14
        ' overwritten bytes are covered. With lengths 2, 3, 3, 3 and 3, i stops at exactly 14; a
        ' zero length would never advance i.
        i = 0
        Do
            b = 命令長リスト(データ_6FE0(i))
            i += b
            If (i >= 14) Then
                Exit Do
            End If

        Loop
        ' The listed opcodes take 2 extra bytes, which are also kept before the cut point.
        If (データ_6FE0(i) = GPFW_SET) Or (データ_6FE0(i) = GPFW_WRITE) Or (データ_6FE0(i) = GPFW_BWRITE) Or
            (データ_6FE0(i) = &H70) Or (データ_6FE0(i) = GPFW_WRITE2) Or (データ_6FE0(i) = &HB0) Or
            (データ_6FE0(i) = &HD0) Or (データ_6FE0(i) = GPFW_BUS) Then
            i += 2
        End If


        データ_6FE0(i + 0) = &H4C
        データ_6FE0(i + 1) = (c + i) Mod &H100
        データ_6FE0(i + 2) = (c + i) \ &H100

        ' The saved copy now ends with &H4C and the address c + i, so it continues in the original
        ' code at the first instruction the stub did not overwrite.
        Return c

    End Function


    Function ＲＡＭ４_FFサーチ(ByVal データ() As Byte) As Integer
        Dim i As Integer
        Dim 確保アドレス As Integer
        Dim 空き位置 As Integer
        Dim start_adr As Integer
        Dim paaa As Integer
        Dim KDATA_6FD0 As Integer
        Dim kkk As Integer

        空き位置 = PRGサイズ - 16
        ' Uses the 8 bytes at PRGサイズ - 16 directly when they are all FF or all 00. Otherwise it
        ' searches the last 8 KB.
        If データ(空き位置 + 0) = &HFF And データ(空き位置 + 1) = &HFF And データ(空き位置 + 2) = &HFF And データ(空き位置 + 3) = &HFF And データ(空き位置 + 4) = &HFF And
    データ(空き位置 + 5) = &HFF And データ(空き位置 + 6) = &HFF And データ(空き位置 + 7) = &HFF Then
        ElseIf データ(空き位置 + 0) = 0 And データ(空き位置 + 1) = 0 And データ(空き位置 + 2) = 0 And データ(空き位置 + 3) = 0 And データ(空き位置 + 4) = 0 And
    データ(空き位置 + 5) = 0 And データ(空き位置 + 6) = 0 And データ(空き位置 + 7) = 0 Then
        Else


            start_adr = PRGサイズ - &H2000
            paaa = start_adr + &H2000 - 8
            ' Searches backward, so the highest run of 8 FF or 8 zero bytes is chosen.
            For kkk = paaa To start_adr Step -1
                If データ(kkk + 0) = &HFF And データ(kkk + 1) = &HFF And データ(kkk + 2) = &HFF And データ(kkk + 3) = &HFF And データ(kkk + 4) = &HFF And
            データ(kkk + 5) = &HFF And データ(kkk + 6) = &HFF And データ(kkk + 7) = &HFF Then
                    空き位置 = kkk
                    GoTo P13F_RAM4_FF_continue
                End If
                If データ(kkk + 0) = 0 And データ(kkk + 1) = 0 And データ(kkk + 2) = 0 And データ(kkk + 3) = 0 And データ(kkk + 4) = 0 And
                   データ(kkk + 5) = 0 And データ(kkk + 6) = 0 And データ(kkk + 7) = 0 Then
                    空き位置 = kkk
                    GoTo P13F_RAM4_FF_continue
                End If
            Next kkk

            空き位置 = PRGサイズ - 16
            LIST_MSG("空き領域無し1")
            ' With no free run, the code checks for one specific byte sequence at &HFFF0. Only if
            ' it matches are the fixed &HF9D0 patch and the vector at &HFFFC written, after which
            ' the function returns 0. This path indexes データ absolutely, so it needs a 64 KB array.
            If データ(&HFFF0) = &H70 And データ(&HFFF1) = &H8D And データ(&HFFF2) = &H1 And データ(&HFFF3) = &H80 And データ(&HFFF4) = &HCA And
                データ(&HFFF5) = &H10 And (データ(&HFFF6) = &HF5) And データ(&HFFF7) = &H4C Then
                データ(&HF9D0) = &HA9 'LDA #
                データ(&HF9D1) = &H1
                データ(&HF9D2) = &H8D
                データ(&HF9D3) = &H0
                データ(&HF9D4) = &HA0 'SLOTIN
                データ(&HF9D5) = &H4C 'JMP Aaaa
                データ(&HF9D6) = &H5C
                データ(&HF9D7) = &HFF
                データ(&HFFFC) = &HD0
                データ(&HFFFD) = &HF9


                旧アドレス1 = PRGデータ(PRGサイズ - 4)
                旧アドレス2 = PRGデータ(PRGサイズ - 3)
                Return Nothing
            End If
' Paths that continue arrive here with 空き位置 set. When no match was found, it is PRGサイズ - 16 and
' those bytes are overwritten. 確保アドレス maps it to a CPU address with the image ending at &H10000,
' so PRGサイズ - 16 gives &HFFF0.
P13F_RAM4_FF_continue:

        End If


        確保アドレス = 65536 - (PRGサイズ - 空き位置) And 65535

        start_adr = データ(PRGサイズ - 4) + データ(PRGサイズ - 3) * 256

        LIST_MSG("*NMI:" + Hex(start_adr) + " 確保アドレス:" + Hex(確保アドレス))
        ' For a 16 KB image, the vector and stub are written &H4000 higher than the offsets that
        ' were searched.
        If PRGサイズ = &H4000 Then
            paaa = &H4000
        Else
            paaa = 0
        End If
        データ(PRGサイズ + paaa - 4) = 確保アドレス Mod &H100
        データ(PRGサイズ + paaa - 3) = 確保アドレス \ &H100

        データ(空き位置 + paaa + 0) = &HA9
        データ(空き位置 + paaa + 1) = &H80
        データ(空き位置 + paaa + 2) = &H8D
        データ(空き位置 + paaa + 3) = &H1
        データ(空き位置 + paaa + 4) = &HA0
        データ(空き位置 + paaa + 5) = &H4C
        データ(空き位置 + paaa + 6) = &H1
        データ(空き位置 + paaa + 7) = GPFW_BREAD


        Return Nothing
    End Function


    Function ＲＡＭ４_FFサーチ_13(ByVal データ() As Byte) As Integer
        Dim i, ss, 空き位置, 確保アドレス As Integer
        Dim vKDATA_6FD0 As Integer
        vKDATA_6FD0 = PRGサイズ - &H2000

        確保アドレス = &HE000  '画面使用中止設定
        ' Searches forward through the last 8 KB for 13 FF bytes, the exact size of the stub. Any
        ' FF run is preferred over a zero run found by the second pass.
        For 空き位置 = PRGサイズ - &H2000 To PRGサイズ - 16
            If データ(空き位置 + 0) = &HFF And データ(空き位置 + 1) = &HFF And データ(空き位置 + 2) = &HFF And データ(空き位置 + 3) = &HFF And データ(空き位置 + 4) = &HFF And
            データ(空き位置 + 5) = &HFF And データ(空き位置 + 6) = &HFF And データ(空き位置 + 7) = &HFF And
            データ(空き位置 + 8) = &HFF And データ(空き位置 + 9) = &HFF And データ(空き位置 + 10) = &HFF And データ(空き位置 + 11) = &HFF And
            データ(空き位置 + 12) = &HFF Then
                GoTo P13F__RAM4_FF_continue1
            End If
            ' 確保アドレス takes the last 8 KB as starting at &HE000, so a hit at PRGサイズ - &H2000 +
            ' &H100 returns &HE100.
            確保アドレス += 1
        Next

        確保アドレス = &HE000  '画面使用中止設定
        For 空き位置 = PRGサイズ - &H2000 To PRGサイズ - 16
            If データ(空き位置 + 0) = 0 And データ(空き位置 + 1) = 0 And データ(空き位置 + 2) = 0 And データ(空き位置 + 3) = 0 And データ(空き位置 + 4) = 0 And
            データ(空き位置 + 5) = 0 And データ(空き位置 + 6) = 0 And データ(空き位置 + 7) = 0 And
            データ(空き位置 + 8) = 0 And データ(空き位置 + 9) = 0 And データ(空き位置 + 10) = 0 And データ(空き位置 + 11) = 0 And
            データ(空き位置 + 12) = 0 Then
                GoTo P13F__RAM4_FF_continue1
            End If
            確保アドレス += 1
        Next

        ' Returns -1 without writing anything when neither kind of 13-byte run exists.
        Return -1
P13F__RAM4_FF_continue1:
        データ(空き位置 + 0) = &HA9 'LDA #
        データ(空き位置 + 1) = &H7
        データ(空き位置 + 2) = &H8D
        データ(空き位置 + 3) = &H0
        データ(空き位置 + 4) = &H80
        データ(空き位置 + 5) = &HA9
        データ(空き位置 + 6) = &H3B
        データ(空き位置 + 7) = &H8D
        データ(空き位置 + 8) = &H1
        データ(空き位置 + 9) = &H80


        データ(空き位置 + 10) = &H4C
        データ(空き位置 + 11) = &HE0
        データ(空き位置 + 12) = &HBF

        ' Returns the CPU address where the stub was written.
        Return 確保アドレス

    End Function

    Public Function 漢字変換ファイル読込() As Integer
        Dim sr As System.IO.StreamReader
        Dim path As String
        Dim 読込データ As String
        Dim cnt As Integer

        path = 実行フォルダ名 + "\漢字変換.TXT"
        ' A missing file returns 0 and leaves the tables unchanged.
        If System.IO.File.Exists(path) = False Then
            Return Nothing
        End If

        'Shift JIS
        sr = New System.IO.StreamReader(path, System.Text.Encoding.Default)
        Dim r As String
        Dim pos As Integer

        r = String.Empty
        LIST_MSG(path + "「漢字変換.TXT」ファイルを読込ます")


        While sr.Peek() >= 0
            読込データ = sr.ReadLine()
            ' Splits at the first ASCII comma, or at "、" if there is none; lines with neither are
            ' skipped. "漢字,かんじ" stores 漢字 as the kanji and かんじ as the reading.
            pos = InStr(読込データ, ",")
            If pos = 0 Then
                pos = InStr(読込データ, "、")
                If pos = 0 Then
                    Continue While
                End If
            End If
            ' Entries are appended at 漢字変換データ件数, which is not reset, so a second call adds to the
            ' earlier entries. cnt counts only this call's additions.
            If pos <> 0 Then
                漢字変換_漢字データ(漢字変換データ件数) = Mid(読込データ, 1, pos - 1)
                漢字変換_よみデータ(漢字変換データ件数) = Mid(読込データ, pos + 1, 読込データ.Length - pos)
                漢字変換データ件数 += 1
                cnt += 1
            End If


        End While
        sr.Close()

        Return cnt
    End Function

    Public Function メニューフォント読込() As Integer
        Dim 読込データ() As Byte
        Dim stream As FileStream
        Dim len As Integer
        Dim path As String
        ReDim 読込データ(&H200000)
        path = 実行フォルダ名 + "\メニュー.FNT"

        If System.IO.File.Exists(path) = False Then
            Return Nothing
        End If
        stream = New FileStream(path, FileMode.Open, FileAccess.Read)
        LIST_MSG(path + "「メニュー.FNT」ファイルを読込ます")
        len = stream.Read(読込データ, 0, &H200000)
        ' Files of more than 8 KB supply the last 8 KB that were read. A 10240-byte file is copied
        ' from offset 2048, and files of 8 KB or less leave ユーザフォント unchanged.
        If len > &H2000 Then
            MemCopy2(読込データ, len - &H2000, ユーザフォント, 0, &H2000)
        End If
        stream.Close()
        stream.Dispose()

        Return Nothing
    End Function


End Module
