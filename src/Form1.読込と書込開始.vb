' Connects to and disconnects from a PIC32 USB device through DLL calls, loads an NES, FDS or NSF
' image into shared buffers, and writes that image to a RAM cassette. The shared state is a set of
' flags: オープンＳＷ is 1 while the device is open and 書込中SW is 1 during a write. The loaded image
' lives in PRGデータ, CHRデータ and WRKデータ, with its sizes in PRGサイズ and CHRサイズ and its mapper in
' マッパー番号. The expected order is connect, then load, then write; the write button loads the file
' itself when PRGサイズ is 0. Writing picks a routine from the selected cassette type text and then
' from the mapper number.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ConnectUsbButton_Click(sender As System.Object, e As System.EventArgs) Handles カメレオンＵＳＢ接続.Click
        Dim ret As Integer
        Dim Now_Time As String
        Dim MID_TEMP2 As Byte()
        ReDim MID_TEMP2(16)
        ' Minutes and seconds as four digits, e.g. 07:45 gives "0745".
        Now_Time = Format(Now(), "mmss")
        ' Refuses a second open while the device is already open.
        If オープンＳＷ = 1 Then
            Media.SystemSounds.Beep.Play()
            ListView1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置を既に使用中です"))
        Else
            ' Each one-character digit string converts to its numeric byte value, e.g. "7" becomes
            ' 7, and element 4 ends the digits with 0.
            MID_TEMP2(0) = Mid(Now_Time, 1, 1)
            MID_TEMP2(1) = Mid(Now_Time, 2, 1)
            MID_TEMP2(2) = Mid(Now_Time, 3, 1)
            MID_TEMP2(3) = Mid(Now_Time, 4, 1)
            MID_TEMP2(4) = 0
            ' The handle is reset before DLL_USB_INIT receives it along with the firmware image
            ' and the digit array.
            CUSB_HANDLE = 0
            ret = DLL_USB_INIT(CUSB_HANDLE, FirmwareData.fw_bin_HEX, MID_TEMP2)
            ' A return of 0 means the device opened.
            If ret = 0 Then
                メッセージ = "ＰＩＣ３２ＵＳＢ装置使用出来ます"
                オープンＳＷ = 1
                接続状態表示.Text = "接続中"
                接続状態表示.BackColor = Color.Green
            Else
                Media.SystemSounds.Beep.Play()
                ListView1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置を使用できません"))
                接続状態表示.Text = "切断中"
                接続状態表示.BackColor = Color.Red
                ' Leaving here skips カメレオン初期設定, so initialization runs only after a successful
                ' open.
                Exit Sub
            End If
            カメレオン初期設定()
            ListView1.Items.Add(New ListViewItem(メッセージ))
        End If
    End Sub
    Private Sub DisconnectUsbButton_Click(sender As System.Object, e As System.EventArgs) Handles カメレオンＵＳＢ切断.Click
        Dim ret As Integer
        ' With nothing open there is nothing to close.
        If オープンＳＷ = 0 Then
            ListView1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置は使用中ではありません"))
            Media.SystemSounds.Beep.Play()
        Else
            ' If the close fails, オープンＳＷ stays 1 while the indicator shows 切断中, so another click
            ' retries the close.
            ret = DLL_USB_CLOSE(CUSB_HANDLE)
            If ret = 0 Then
                メッセージ = "ＰＩＣ３２ＵＳＢ装置使用を終了しました"
                オープンＳＷ = 0
                接続状態表示.Text = "切断中"
                接続状態表示.BackColor = Color.Red
            Else
                メッセージ = "ＰＩＣ３２ＵＳＢ装置を使用を終了出来ません"
                Media.SystemSounds.Beep.Play()
                接続状態表示.Text = "切断中"
                接続状態表示.BackColor = Color.Red
            End If
            ListView1.Items.Add(New ListViewItem(メッセージ))

        End If
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A write in progress blocks closing unless the user chooses a forced exit.
        If 書込中SW = 1 Then
            MsgBox("現在書き込み中なので終了できません。" & vbCrLf & _
                   "書込み中止ボタンを押して書き込みが終了してから終了させてください")
            If MessageBox.Show("現在書き込み中なので終了できません。" & vbCr & "強制終了しますか?", "書込み中止", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                MsgBox("強制終了しますので、吸出し機本体はＵＳＢケーブルから抜いて、起動後再接続して下さい。")
                ' Environment.Exit ends the process at once with code 10, so the device close
                ' further down is never reached.
                Environment.Exit(10) '終了処理を行わないで強制終了
            End If
            ' Answering No cancels the close.
            e.Cancel = True
        Else
            ' A normal close releases the device if it is open and closes the multicart selection
            ' form.
            If オープンＳＷ = 1 Then
                DLL_USB_CLOSE(CUSB_HANDLE)
                オープンＳＷ = 0
            End If
            マルチカート作成中 = 0
            マルチカート選択.Close()
        End If
    End Sub
    ''' <summary>
    ''' The file is loaded when it is dropped on the box, not while it is dragged over it.
    ''' </summary>
    Private Sub NesFileNameInput_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles NES読込ファイル名入力.DragDrop
        ' Drops that are not files are ignored.
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Exit Sub

        Dim tFN As String = ""

        ' When several files are dropped, only the first is used.
        tFN = e.Data.GetData(DataFormats.FileDrop)(0)

        ' A dropped folder fails File.Exists and gets the prompt.
        If File.Exists(tFN) = False Then
            MsgBox("ファイルを選んでください")
        Else
            NES読込ファイル名入力.Text = tFN
            ファイル読込()
        End If
    End Sub
    Private Sub NesFileNameInput_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles NES読込ファイル名入力.DragEnter
        ' Setting the Copy effect is what lets the drop be accepted so that DragDrop fires.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    ''' <summary>
    ''' Chooses a branch from the extension, ignoring case. Returns 0 on success and 1 when the file
    ''' is missing, the extension is unsupported, the PRG is too large, or the title does not fit
    ''' the RAM cassette type.
    ''' </summary>
    Function ファイル読込() As Integer
        Dim fs As System.IO.FileStream
        Dim MapperWrkIn As Integer
        Dim tmp07 As Integer
        Dim rValp03 As Integer
        Dim constBank As Integer
        Dim tmp03 As Integer
        Dim bnk_ptr As Integer
        Dim p_bank As Integer
        Dim p_seg As Integer
        Dim c_bank As Integer
        Dim c_seg As Integer
        Dim i As Integer
        Dim 読取CHRサイズ As Integer
        Dim size_In As Integer
        Dim File_typ As String
        Dim File_Name As String
        Dim reTmpu As Byte()
        Dim Null_bnk As Byte()
        Dim nsf_A As Integer
        Dim tmp_siz As Integer

        ' Cleared on every load; only the FDS branch or a mapper 20 .nes sets it again.
        FDS_GET_SW = 0

        フルファイル名 = NES読込ファイル名入力.Text
        File_typ = IO.Path.GetExtension(フルファイル名)
        File_Name = IO.Path.GetFileName(フルファイル名)
        NESタイトル名 = IO.Path.GetFileNameWithoutExtension(フルファイル名)
        If File.Exists(フルファイル名) = False Then
            Return (1)
        End If

        履歴情報更新(フルファイル名)
        ' The stream is opened before the extension is checked, so each branch closes it itself.
        fs = New IO.FileStream(フルファイル名, IO.FileMode.Open, IO.FileAccess.Read)
        ' Any NSF display window from an earlier load is closed first.
        If nsf表示_sw = 1 Then
            nsf表示XX.Close()
        End If
        If StrComp(File_typ, ".nsf", CompareMethod.Text) = 0 Then
            ' Eight zero bytes, used as the comparison value for the header's bank values.
            ReDim reTmpu(7)
            reTmpu(0) = 0
            reTmpu(1) = 0
            reTmpu(2) = 0
            reTmpu(3) = 0
            reTmpu(4) = 0
            reTmpu(5) = 0
            reTmpu(6) = 0
            reTmpu(7) = 0
            Null_bnk = reTmpu

            ' The NSF header is 128 bytes; the rest of the file, up to 512 KB, is staged in
            ' CHRデータ, and the count actually read becomes PRGサイズ.
            fs.Read(NSFヘダー, 0, 128) 'header read.
            PRGサイズ = fs.Read(CHRデータ, 0, 512 * 1024)  'PRG read.


            NSF_FIL_SIZ = PRGサイズ
            ' Header bytes 112 to 119 are the eight bankswitch init values of the NSF format.
            For i = 0 To 7
                nsf_bnk_val(i) = NSFヘダー(112 + i)
            Next i
            NsfBankSwitch = 0
            ' If all eight are zero the tune is not bank-switched.
            rValp03 = MemComp(NSFヘダー, 112, Null_bnk, 0, 8)
            If rValp03 <> 0 Then
                NsfBankSwitch = 1
            End If
            If PRGサイズ > 32768 Then
                MsgBox("ファイルサイズが $8000 以上なので一部動作しません")
            End If
            If nsf表示_sw <> 0 Then
                nsf表示.Close()
                nsf表示_sw = 0
            End If
            NSF処理()
            For i = 0 To 7
                ' Prints the first byte of each 4 KB block to the console.
                System.Console.WriteLine("1. " & Hex(CHRデータ(i * (4 * 1024))))
            Next i

            MemSet(PRGデータ, 0, 512 * 1024)
            ' Stages the whole file at 256 KB plus the load address's offset within its 4 KB page,
            ' e.g. load &H8123 gives &H123, so it starts at &H40123.
            MemCopy2(CHRデータ, 0, PRGデータ, (256 * 1024) + (NSF_LOD_ADR And (4096 - 1)), NSF_FIL_SIZ)
            If NsfBankSwitch = 0 Then
                ' Without bank switching the data goes straight to load address minus &H8000, e.g.
                ' &H8000 gives offset 0.
                MemCopy2(CHRデータ, 0, PRGデータ, NSF_LOD_ADR - &H8000, PRGサイズ)
            Else
                For i = 0 To 7
                    p_seg = (NSF_LOD_ADR And &HF000) - &H8000 >> 12
                    p_bank = nsf_bnk_val(i) * (4 * 1024)

                    ' Each 4 KB slot i takes the staged bank chosen by nsf_bnk_val(i), e.g. value
                    ' 3 copies from &H43000 to i*&H1000.
                    MemCopy2(PRGデータ, (256 * 1024) + p_bank, PRGデータ, i * (4 * 1024), (4 * 1024))

                Next i
            End If
            ' Six bytes fill 32762 to 32767, the last bytes of the 32 KB image, where the 6502
            ' NMI, RESET and IRQ vectors sit.
            MemCopy2(NSFRTN_REC, 2042, PRGデータ, 32762, 6)
            ' CHR is replaced by the first 8 KB of the nsf resource.
            Null_bnk = My.Resources.nsf
            MemCopy2(Null_bnk, 0, CHRデータ, 0, 8 * 1024)

            マッパー番号 = 0
            ' The result is always presented as mapper 0 with 32 KB PRG and 8 KB CHR.
            PRGサイズ = &H8000
            CHRサイズ = &H2000
            fs.Close()
            fs.Dispose()
            LIST_MSG("ファイル(NSF)からの読取が完了しました ファイル名:" & File_Name)

            ' This branch returns early, skipping the log lines and CRC lookup below; the other
            ' paths reset NsfSwitch to 0.
            NsfSwitch = 1
            nsf表示XX = New NSF表示
            nsf表示XX.Show()
            Return (0)
        ElseIf StrComp(File_typ, ".fds", CompareMethod.Text) = 0 Then
            ' Reads the FDS 16-byte header, then fills the buffers with &HFF; WRKデータ is filled
            ' only up to CHRデータ's length.
            fs.Read(NESヘダー, 0, 16) 'header read.
            MemSet(PRGデータ, &HFF, PRGデータ.Length)
            MemSet(CHRデータ, &HFF, CHRデータ.Length)
            MemSet(WRKデータ, &HFF, CHRデータ.Length)

            ' Header byte 4 counts 64 KB units, e.g. 2 gives 131072.
            size_In = NESヘダー(4)
            PRGサイズ = size_In * (64 * 1024)  'size Set.
            CHRサイズ = 0  'size Set.

            ' Up to 256 KB of disk data is staged in CHRデータ, and FDS_TO_NES_CVT builds PRGデータ from
            ' it.
            fs.Read(CHRデータ, 0, 256 * 1024)  'PRG read.
            fs.Close()
            fs.Dispose()
            マッパー番号 = &H14
            マッパー番号表示.Text = StrConv(マッパー番号, VbStrConv.Wide)
            サイズ編集(PRGサイズ, PRGサイズ表示.Text)

            FDS_TO_NES_CVT(NESヘダー, CHRデータ, PRGデータ)
            ' With the A-button side switch option on, the first 256 KB goes through WRKデータ so
            ' that CheckFds4032 can work on it before it is copied back.
            If マルチカート選択.面切替はAボタン.Checked Then
                MemCopy2(PRGデータ, 0, WRKデータ, 0, 256 * 1024)
                CheckFds4032()
                MemCopy2(WRKデータ, 0, PRGデータ, 0, 256 * 1024)
            End If
            FDS_GET_SW = 1

        ElseIf StrComp(File_typ, ".nes", CompareMethod.Text) = 0 Then
            ' The iNES header is 16 bytes; byte 4 counts 16 KB PRG units, e.g. 2 gives 32768.
            fs.Read(NESヘダー, 0, 16) 'header read.

            size_In = NESヘダー(4)
            PRGサイズ = size_In * (16 * 1024)  'size Set.
            ' An image too big for either buffer is rejected, and PRGサイズ = 0 makes the write
            ' button try loading again.
            If PRGサイズ > PRGデータ.Length Or PRGサイズ > WRKデータ.Length Then
                PRGサイズ = 0
                fs.Close()
                fs.Dispose()
                Return (1)
            End If
            size_In = NESヘダー(5)
            ' This header value is replaced below by the byte count actually read after the PRG,
            ' up to 1 MB.
            CHRサイズ = size_In * (8 * 1024)  'size Set.
            MemSet(PRGデータ, &HFF, PRGデータ.Length)
            MemSet(CHRデータ, &HFF, CHRデータ.Length)
            MemSet(WRKデータ, &HFF, CHRデータ.Length)

            tmp_siz = fs.Read(PRGデータ, 0, PRGサイズ)
            読取CHRサイズ = fs.Read(CHRデータ, 0, 1024 * 1024)
            CHRサイズ = 読取CHRサイズ
            If 読取CHRサイズ = 0 Then
                CHRサイズ = 0
            End If
            fs.Close()
            fs.Dispose()
            マッパー番号 = (NESヘダー(7) And &HF0) Or (NESヘダー(6) >> 4)
            マッパー番号表示.Text = StrConv(マッパー番号, VbStrConv.Wide)
            サイズ編集(PRGサイズ, PRGサイズ表示.Text)
            サイズ編集(CHRサイズ, CHRサイズ表示.Text)
            ' The mapper number above is the high nibble of byte 7 joined with the high nibble of
            ' byte 6, e.g. &H41 and &H00 give 4; mapper 20 (&H14) marks FDS.
            If マッパー番号 = &H14 Then
                FDS_GET_SW = 1
            End If
            ' A 16 KB mapper 0 image is mirrored into the upper 16 KB to make a full 32 KB.
            If マッパー番号 = 0 And PRGサイズ = 16384 Then
                For i = 0 To 16384 - 1
                    PRGデータ(i + 16384) = PRGデータ(i)
                Next i
            End If

            ' WRKデータ keeps a copy of the PRG.
            For i = 0 To PRGサイズ - 1
                WRKデータ(i) = PRGデータ(i)
            Next i
            ' Once setup is done, a "＋０Ｍ" cassette rejects titles that have CHR data and a
            ' non-zero mapper, and any other cassette rejects titles with no CHR data.
            If 初期設定完了 = 1 Then
                tmp03 = InStr(RAMカセット選択入力.Text, "＋０Ｍ")
                If tmp03 <> 0 And CHRサイズ <> 0 And マッパー番号 <> 0 Then
                    MsgBox("このＲＡＭカセットタイプでは選択したタイトルは対応できません")
                    PRGサイズ = 0
                    Return (1)
                End If
                If tmp03 = 0 And CHRサイズ = 0 Then
                    MsgBox("このＲＡＭカセットタイプでは選択したタイトルは対応できません")
                    PRGサイズ = 0
                    Return (1)
                End If

            End If
        Else
            ' An unsupported extension also returns 1, which callers report as file not found.
            fs.Close()
            fs.Dispose()
            Return (1)
        End If

        LIST_MSG("ファイルからの読取が完了しました ファイル名:" & File_Name)
        LIST_MSG("")
        書込予想時間算出()
        ' After CRC設定, the full path is matched against CRCSET_NAM, ignoring case, and the first
        ' match sets Crc.
        CRC設定()
        If CRCSET_CTR <> 0 Then
            tmp_siz = 0
            MapperWrkIn = 0

            For i = 0 To CRCSET_CTR - 1
                MapperWrkIn = StrComp(フルファイル名, CRCSET_NAM(i), CompareMethod.Text)
                If MapperWrkIn = 0 Then
                    Crc = CRCSET_CRC(i)
                    Exit For
                End If
            Next i
        End If
        NsfSwitch = 0
        Return (0)
    End Function
    Private Sub NESファイル読込開始_Click(sender As System.Object, e As System.EventArgs) Handles NESファイル読込開始.Click
        Dim result As Integer
        result = ファイル読込()
        ' Any non-zero result shows the not-found message.
        If result <> 0 Then MsgBox("ファイルが見つかりません 「" & NES読込ファイル名入力.Text & "」")
    End Sub

    Private Sub WriteStartButton_Click(sender As System.Object, e As System.EventArgs) Handles WriteStartButton.Click
        Dim res As Integer
        Dim BakColor As System.Drawing.Color
        ' Writing is refused while a multicart is being built.
        If マルチカート作成中 = 1 Then
            MsgBox("現在、マルチカード作成中なので終了させてからボタンをクリックしてください")
            Exit Sub
        End If

        ' A PRGサイズ of 0 means nothing usable is loaded yet, so the file is loaded now.
        If PRGサイズ = 0 Then
            res = ファイル読込()
            If res <> 0 Then
                MsgBox("ファイルが見つかりません 「" & NES読込ファイル名入力.Text & "」")
                Exit Sub
            End If
        End If
        ' SVX mode skips the USB open check.
        If SVXモード.Checked = False Then
            If オープンＳＷ = 0 Then
                MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
                Exit Sub
            End If
        End If
        res = MsgBox("ＲＡＭカセットの書き込みを開始しますか？", MsgBoxStyle.YesNo)
        If res = vbNo Then Exit Sub

        書込中止.BackColor = 書込中止オブジェクト色
        書込中止SW = 0

        バンクアドレス変更Ｈ = &H61
        書込中SW = 1
        ' The button color is saved here and restored when the write ends.
        BakColor = WriteStartButton.BackColor
        WriteStartButton.BackColor = Color.Red
        プログレス.Value = 0
        残り時間表示.Text = ""
        プログレスＳＷ = 1
        LIST_MSG("")
        LIST_MSG("") '改行
        LIST_MSG("●●●「" & NESタイトル名 & "」書込みを開始しました (" & Format(Now(), "HH:mm:ss") & ") ●●●")
        LIST_MSG("")
        メイン_コントロール無効設定()
        フル書込モード_SW = フル書込モード.Checked
        ' A CheckCrcTable result of 1 forces full write mode even when the checkbox is off.
        res = CheckCrcTable(full_crc_tbl)
        If res = 1 Then フル書込モード_SW = True

        ' Dispatches on the exact text of the cassette type; unmatched text only shows a message,
        ' but the end-of-write cleanup still runs.
        If RAMカセット選択入力.Text = "マッパー１【２Ｍ＋１Ｍ】" Then
            WriteMapper1()
        ElseIf RAMカセット選択入力.Text = "マッパー１【２Ｍ＋０Ｍ】" Or RAMカセット選択入力.Text = "マッパー１【４Ｍ＋０Ｍ】" Then
            WriteMapper1X()
        ElseIf RAMカセット選択入力.Text = "マッパー４【２Ｍ＋２Ｍ】" Or RAMカセット選択入力.Text = "マッパー４【４Ｍ＋２Ｍ】" Then
            WriteMapper4()
        ElseIf RAMカセット選択入力.Text = "マッパー４【２Ｍ＋０Ｍ】" Or RAMカセット選択入力.Text = "マッパー４【４Ｍ＋０Ｍ】" Then
            WriteMapper4()
        ElseIf RAMカセット選択入力.Text = "マッパー５【２Ｍ＋２Ｍ】" Then
            WriteMapper5()
        ElseIf RAMカセット選択入力.Text = "マッパー５【４Ｍ＋４Ｍ】" Then
            WriteMapper5()
        ElseIf RAMカセット選択入力.Text = "マッパー５【８Ｍ＋４Ｍ】" Then
            WriteMapper5()
        ElseIf RAMカセット選択入力.Text = "マッパー５【８Ｍ＋８Ｍ】" Then
            WriteMapper5()
        ElseIf RAMカセット選択入力.Text = "マッパー５【４Ｍ＋０Ｍ】" Then
            WriteMapper5()
        ElseIf RAMカセット選択入力.Text = "マッパー５【８Ｍ＋０Ｍ】" Then
            WriteMapper5()
        Else
            MsgBox("ＲＡＭカセットタイプ選択が無効です")
        End If
        ' The timer display is called only if the progress bar moved.
        If プログレス.Value <> 0 Then タイマー表示()
        プログレス.Value = 0
        残り時間表示.Text = ""
        プログレスＳＷ = 0

        LIST_MSG("") '改行
        LIST_MSG("●●●「" & NESタイトル名 & "」の書き込みが終了しました(" & Format(Now(), "HH:mm:ss") & ")●●●")
        LIST_MSG("")
        LIST_MSG("")
        WriteStartButton.BackColor = BakColor

        書込中止.BackColor = 書込中止オブジェクト色
        書込中止SW = 0
        書込中SW = 0
        メイン_コントロール有効設定()
    End Sub
    ''' <summary>
    ''' Selects a routine by mapper number, with 3 and 87 sharing one; an unsupported mapper exits
    ''' before any log line or sound.
    ''' </summary>
    Private Sub WriteMapper1()
        Dim result As Integer

        If マッパー番号 = 0 Then
            result = ＲＡＭ１＿０書込()

        ElseIf マッパー番号 = 1 Then
            result = ＲＡＭ１＿１書込()

        ElseIf マッパー番号 = 3 Or マッパー番号 = 87 Then
            result = ＲＡＭ１＿３書込()

        ElseIf マッパー番号 = 66 Then
            result = ＲＡＭ１＿６６書込()
        Else
            MsgBox("このマッパー番号には対応していません " & マッパー番号)
            Exit Sub
        End If
        ' A result of 0 means complete; anything else means interrupted or failed, and サウンド出力 gets
        ' the same result.
        If result = 0 Then
            LIST_MSG("全ての書込み完了")
        Else
            LIST_MSG("中断、又はエラーで終了しました")
        End If
        サウンド出力(result)
    End Sub
    ''' <summary>
    ''' Handles mappers 0, 1 and 2 for the "＋０Ｍ" mapper 1 cassettes.
    ''' </summary>
    Private Sub WriteMapper1X()
        Dim result As Integer

        If マッパー番号 = 0 Then
            result = ＲＡＭ１Ｘ＿０書込()
        ElseIf マッパー番号 = 1 Then
            result = ＲＡＭ１Ｘ＿１書込()

        ElseIf マッパー番号 = 2 Then
            result = ＲＡＭ１Ｘ＿２書込()
        Else
            MsgBox("このマッパー番号には対応していません " & マッパー番号)
            Exit Sub
        End If
        If result = 0 Then
            LIST_MSG("全ての書込み完了")
        Else
            LIST_MSG("中断、又はエラーで終了しました")
        End If
        サウンド出力(result)
    End Sub
    ''' <summary>
    ''' Mapper 2 here uses the ＲＡＭ４Ｘ＿２書込 routine, and 3 and 87 share one routine.
    ''' </summary>
    Private Sub WriteMapper4()
        Dim result As Integer

        If マッパー番号 = 0 Then
            result = ＲＡＭ４＿０書込()
        ElseIf マッパー番号 = 2 Then
            result = ＲＡＭ４Ｘ＿２書込()
        ElseIf マッパー番号 = 3 Or マッパー番号 = 87 Then
            result = ＲＡＭ４＿３書込()
        ElseIf マッパー番号 = 4 Then
            result = ＲＡＭ４＿４書込()
        Else
            MsgBox("このマッパー番号には対応していません " & マッパー番号)
            Exit Sub
        End If
        If result = 0 Then
            LIST_MSG("全ての書込み完了")
        Else
            LIST_MSG("中断、又はエラーで終了しました")
        End If
        サウンド出力(result)
    End Sub
    Private Sub WriteMapper5()
        Dim result As Integer

        If マッパー番号 = 5 Then
            result = ＲＡＭ５＿５書込()
        ElseIf マッパー番号 = 20 And SVXモード.Checked = True Then
            result = ＲＡＭ５＿２０書込()
        Else
            MsgBox("このマッパー番号には対応していません " & マッパー番号)
            Exit Sub
        End If
        If result = 0 Then
            LIST_MSG("全ての書込み完了")
        Else
            LIST_MSG("中断、又はエラーで終了しました")
        End If
        サウンド出力(result)
    End Sub
End Class
