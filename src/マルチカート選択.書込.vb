' Builds a multi-game cartridge image from the selected rows of game files and writes it to the
' connected cartridge, then reads it back to compare. The click handler resets shared state, loads
' the CRC override list and, by searching the cartridge type text, calls the R1 or the R5
' build-and-write function. Both share a preparation step that fills PRG2データ and CHR2データ with 255
' and clears Address6000Data. Each readable row is then patched in a work copy, appended to
' PRG2/CHR2 and given an 8-byte entry and a title in Address6000Data. After the allocation checks
' and a yes/no prompt, flash is erased, the non-blank pages are written and verified, and the
' $6000 data is written to the cartridge RAM. With 書込区分 = 1 the image is built without touching
' the cartridge.
Partial Public Class マルチカート選択
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-row display controls, indexed by the same row counter as the write loops. R1 walks rows
    ''' 0 to 最大PRGページ数 - 1, so each array needs at least that many elements.
    ''' </summary>
    Public 選択番号() As Label
    Public 表示タイトル名() As TextBox
    Public PRGページ数表示() As Label
    Public CHRページ数表示() As Label
    Public 選択ファイル名() As TextBox
    Public マッパ表示() As Label

    ''' <summary>
    ''' Row count bound for R1. In R5 it also sets the PRG capacity: 最大PRGページ数 * 8192 bytes.
    ''' </summary>
    Dim 最大PRGページ数 As Integer
    ''' <summary>
    ''' R1 running start page shown in 選択番号. A 32KB game adds 2 and a 16KB game adds 1.
    ''' </summary>
    Dim PRGページ数 As Integer
    Dim CHRページ数 As Integer
    ''' <summary>
    ''' Byte offset in PRG2データ where the next game is placed. After packing it is the used size, so
    ''' it drives page counts, time estimates and verify loops.
    ''' </summary>
    Dim PRG2サイズ As Integer
    Dim CHR2サイズ As Integer

    Friend WithEvents マルチカート書込 As Button

    ''' <summary>
    ''' Changes the button to red and locks the form controls for the whole write. Colour, flags and
    ''' controls are restored at the end on success, abort and unsupported cartridge type alike.
    ''' </summary>
    Private Sub マルチカート書込_Click(sender As Object, e As EventArgs) Handles マルチカート書込.Click
        Dim ボタン色 As Color
        Dim 処理結果 As Integer
        Dim カウント As Integer

        ボタン色 = マルチカート書込.BackColor
        マルチカート書込.BackColor = Color.Red

        チートコードアドレス数 = 0
        FdsSwitch2 = 0                  'データ確認中ＳＷ
        Call LIST_MSG("")
        Call LIST_MSG("")
        Call LIST_MSG("●●● 書込みを開始しました (" & Format(Now, "HH:mm:ss") & ") ●●●")
        Call LIST_MSG("")

        ' Re-enabled at the end of this handler whatever result the write function returns.
        Call マルチカート_コントロール無効設定()

        RAMデータマップリスト数 = 0
        RAMデータ使用バイト数 = 0

        ' Each of the 256 per-mapper RAM start addresses is reset to &H5FC0 before every build, so
        ' no values from an earlier run leak in.
        For カウント = 0 To 255
            RAMマッパー毎開始アドレス(カウント) = &H5FC0
        Next

        ' Loaded before building because R5 consults CRCSET_NAM/CRCSET_CRC for every packed row.
        Call CRCSET_ファイル読取()      'CRCファイルの読み取り
        Call メニュー新方式初期設定()

        Call タイマー初期設定(0)
        Form1.プログレス.Value = 0
        Form1.残り時間表示.Text = ""
        Call タイマー表示()

        ' PRG変更OKSW is 1 only while the build/write function runs and is cleared right after it
        ' returns.
        PRG変更OKSW = 1
        処理結果 = InStr(カセットタイプ, "マッパー１", CompareMethod.Binary)
        ' A type containing マッパー１ goes to R1. Otherwise one containing マッパー５ goes to R5. Any other
        ' type yields 1 and is reported as an abort or error.
        If 処理結果 <> 0 Then
            処理結果 = マルチカート書込実行_R1(0)
        Else
            処理結果 = InStr(カセットタイプ, "マッパー５", CompareMethod.Binary)
            If 処理結果 <> 0 Then
                処理結果 = マルチカート書込実行_R5(0)
            Else
                処理結果 = 1
            End If
        End If
        PRG変更OKSW = 0

        ' 0 is the only success value from both write functions.
        If 処理結果 = 0 Then
            Call LIST_MSG("")
            Call LIST_MSG("●●● 書込が完了しました (" & Format(Now, "HH:mm:ss") & ") ●●●")
            Call LIST_MSG("")
            Call LIST_MSG("")
        Else
            Call LIST_MSG("中断、又はエラーで終了しました")
        End If
        Call タイマー表示()
        Form1.プログレス.Value = 0
        Form1.残り時間表示.Text = ""

        プログレスＳＷ = 0
        ' The sound played depends on the result code, so success and failure sound different.
        Call サウンド出力(処理結果)

        マルチカート書込.BackColor = ボタン色
        書込中止SW = 0
        書込中SW = 0

        Call マルチカート_コントロール有効設定()
    End Sub
    '********************************************************
    '   CRCSET.TXT 読込（１行に「フルファイル名,CRC(16進)」）
    '   ファイルが無ければ CRCSET_CTR は 0 のまま
    '********************************************************
    Public Sub CRCSET_ファイル読取()
        ' Each line holds a full file name, a separator, then the CRC in hexadecimal. Matching
        ' against names happens later in R5.
        Dim sr As System.IO.StreamReader
        Dim 読込データ As String
        Dim pos As Integer

        ' Cleared first, so a missing file leaves an empty list and R5 keeps the computed CRC for
        ' every row.
        CRCSET_CTR = 0
        If System.IO.File.Exists(実行フォルダ名 & "\CRCSET.TXT") = False Then
            Exit Sub
        End If
        sr = New System.IO.StreamReader(実行フォルダ名 & "\CRCSET.TXT", System.Text.Encoding.Default)
        ' Stops at end of file or when the next index would pass UBound(CRCSET_NAM). Lines beyond
        ' the array size are ignored.
        Do While sr.Peek() >= 0 And CRCSET_CTR <= UBound(CRCSET_NAM)
            読込データ = sr.ReadLine()
            ' CRC は行の最後の区切りの後ろ（ファイル名に「,」があっても良い）
            pos = InStrRev(読込データ, ",")
            ' Falls back to the full-width comma when the line has no ASCII comma.
            If pos = 0 Then pos = InStrRev(読込データ, "、")
            ' A line with neither separator is skipped and does not use a slot.
            If pos = 0 Then Continue Do
            ' Everything before the last separator, trimmed, is the name, so names may contain
            ' commas.
            CRCSET_NAM(CRCSET_CTR) = Trim(Mid(読込データ, 1, pos - 1))
            ' Parsed as base 16. For example "1A2B" gives 6699. Text that is not hex makes
            ' Convert.ToInt32 throw.
            CRCSET_CRC(CRCSET_CTR) = Convert.ToInt32(Trim(Mid(読込データ, pos + 1)), 16)
            CRCSET_CTR += 1
        Loop
        ' Closed only on the normal path. An exception while parsing skips this line.
        sr.Close()
    End Sub
    ''' <summary>
    ''' Mapper-1 cartridge path. Games are placed at 16KB bank granularity, the last 16KB bank holds
    ''' the menu and $6000 image, then the cartridge is erased, written, verified and its RAM
    ''' loaded. Returns 0 on success and 1 on abort or error.
    ''' </summary>
    Private Function マルチカート書込実行_R1(ByVal 書込区分 As Integer) As Integer
        Dim ＣＨＲ初期データ(16) As Byte
        Dim 戻り値 As Integer
        Dim ｶｳﾝﾄ As Integer
        Dim カウント As Integer
        Dim 登録数 As Integer

        Dim マッパ初期設定 As Byte

        Dim prg_tmp As Byte
        Dim chr_tmp As Byte
        Dim tmp_ctrl As Byte
        Dim prg_cnt As Byte

        ' Fails when the device is closed (write mode) or when the segment display is cancelled.
        If マルチカート書込準備(書込区分) <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        ' Loads the R1_9992 field. Its returned byte count is copied to the start of
        ' Address6000Data as the base $6000 image.
        If FROM_PRGサイズ <> 512 * 1024 Then
            戻り値 = ロードＦＬＤ("R1_9992", FieldDefinitions.R1_9992)
            Call MemCopy2(FieldDefinitions.R1_9992, 0, Address6000Data, 0, 戻り値)

        Else
            戻り値 = ロードＦＬＤ("R1_9992", FieldDefinitions.R1_9992)
            Call MemCopy2(FieldDefinitions.R1_9992, 0, Address6000Data, 0, 戻り値)
        End If
        ' Clears 4080 bytes from &H1000, the title area, leaving the last 16 bytes (8176–8191) of
        ' the base image.
        For ｶｳﾝﾄ = 4096 To 8175
            Address6000Data(ｶｳﾝﾄ) = 0
        Next

        PRG2サイズ = 0
        CHR2サイズ = 0
        登録数 = 0
        PRGページ数 = 0
        CHRページ数 = 0

        ' One pass per row. The running counters above are reset so PRG2サイズ/CHR2サイズ are the append
        ' offsets and 登録数 is the next entry index.
        For カウント = 0 To 最大PRGページ数 - 1
            If 選択ファイル名(カウント).Text = "" Then
                Call マルチカート行クリア(カウント)
            Else
                戻り値 = マルチカート_ファイル読込(選択ファイル名(カウント).Text, カウント, 0)
                ' A row whose file fails to load is blanked and skipped, so it takes no entry or
                ' space.
                If 戻り値 <> 0 Then
                    Call マルチカート行クリア(カウント)
                Else
                    選択番号(カウント).Text = PRGページ数

                    ' The game's original reset vector bytes are saved into entry bytes +6/+7
                    ' before the copy in PRG2 is overwritten further down. For 32KB they come from
                    ' &H7FFC, for 16KB from &H3FFC.
                    If PRGサイズ = 32768 Then
                        マッパ初期設定 = PRGデータ(&H7FFD)
                        ' Entries are 8 bytes from &HE00. For example, the third game (登録数 = 2)
                        ' uses &HE10–&HE17.
                        Address6000Data(&HE00 + (登録数 * 8) + 6) = PRGデータ(&H7FFC)
                        Address6000Data(&HE00 + (登録数 * 8) + 7) = PRGデータ(&H7FFD)
                    Else
                        マッパ初期設定 = PRGデータ(&H3FFD)
                        Address6000Data(&HE00 + (登録数 * 8) + 6) = PRGデータ(&H3FFC)
                        Address6000Data(&HE00 + (登録数 * 8) + 7) = PRGデータ(&H3FFD)
                    End If
                    ' Copies PRGデータ into WRKデータ. The mapper checks below patch that work copy, and
                    ' it is what gets packed.
                    Call マルチカート作業データ作成(カウント)

                    ' Mapper 2 only shows this message. Processing continues and the game is still
                    ' packed.
                    If マッパー番号 = 2 Then
                        Call MsgBox("Nin1はマッパー２には対応していません")
                    End If

                    ' Each mapper sets the bank-address page before its check. A nonzero result
                    ' only shows a message. The game is still packed.
                    If マッパー番号 = &H57 Then
                        バンクアドレス変更Ｈ = &H68
                        戻り値 = Mapper87Checks.ProgramChangeCheck87()
                        If 戻り値 <> 0 Then
                            Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                        End If
                    End If
                    If マッパー番号 = 3 Then
                        バンクアドレス変更Ｈ = &H69
                        戻り値 = Mapper3Data.CheckProgramChange()
                        If 戻り値 <> 0 Then
                            Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                        End If
                    End If
                    If マッパー番号 = 2 Then
                        バンクアドレス変更Ｈ = &H6A
                        戻り値 = Mapper2.マッパー２_プログラム変更チェック()
                        If 戻り値 <> 0 Then
                            Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                        End If
                    End If
                    If マッパー番号 = &H42 Then
                        バンクアドレス変更Ｈ = &H6B      'Page0 Ｆ０００ｈｉｇｈ 07:80ｈ
                        戻り値 = Mapper66Checks.CheckProgramChange()
                        If 戻り値 <> 0 Then
                            Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                        End If
                    End If
                    If マッパー番号 = &HB8 Then
                        バンクアドレス変更Ｈ = &H6B      'Page0 Ｆ０００ｈｉｇｈ 07:80ｈ
                        戻り値 = Mapper184.CheckProgramChange()
                        If 戻り値 <> 0 Then
                            Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                        End If
                    End If
                    ' The patched work copy goes to PRG2 at the current offset. CHR is copied
                    ' unchanged to CHR2 at its own offset.
                    Call MemCopy2(WRKデータ, 0, PRG2データ, PRG2サイズ, PRGサイズ)
                    Call MemCopy2(CHRデータ, 0, CHR2データ, CHR2サイズ, CHRサイズ)

                    ' Shown in 16KB PRG units and 8KB CHR units. For example, 32KB PRG shows 2.
                    PRGページ数表示(カウント).Text = PRGサイズ \ &H4000
                    CHRページ数表示(カウント).Text = CHRサイズ \ &H2000

                    ' +0 is the game's first 16KB bank. For example, PRG2サイズ = &H18000 gives 6.
                    Address6000Data(&HE00 + (登録数 * 8) + 0) = (PRG2サイズ \ &H4000) And 255

                    If PRGサイズ = 16384 Then
                        ' +1 is 255 for a 16KB game. Otherwise it is the next bank, masked to 4
                        ' bits: start bank 6 gives 7.
                        Address6000Data(&HE00 + (登録数 * 8) + 1) = 255
                    Else
                        Address6000Data(&HE00 + (登録数 * 8) + 1) = ((PRG2サイズ \ &H4000) + 1) And &HF
                    End If

                    ' +2 is the CHR start in 4KB units. For example, CHR2サイズ = &H6000 gives 6.
                    Address6000Data(&HE00 + (登録数 * 8) + 2) = (CHR2サイズ \ &H1000) And 255

                    If PRGサイズ = 32768 Then
                        ' +3 uses base 2 for 32KB and 10 for 16KB. Mapper 2 then forces 14 and
                        ' &H42 forces 2. The low bit is the inverse of header byte 6 bit 0: 1
                        ' gives 0 and 0 gives 1.
                        Address6000Data(&HE00 + (登録数 * 8) + 3) = (2 Or ((((NESヘダー(6) And 1) + 1) And 1)))
                    Else
                        Address6000Data(&HE00 + (登録数 * 8) + 3) = (10 Or ((((NESヘダー(6) And 1) + 1) And 1)))
                    End If

                    If マッパー番号 = 2 Then
                        Address6000Data(&HE00 + (登録数 * 8) + 3) = (14 Or ((((NESヘダー(6) And 1) + 1) And 1)))
                    End If
                    If マッパー番号 = &H42 Then
                        Address6000Data(&HE00 + (登録数 * 8) + 3) = (2 Or ((((NESヘダー(6) And 1) + 1) And 1)))
                    End If

                    Address6000Data(&HE00 + (登録数 * 8) + 4) = マッパー番号
                    ' Title goes to slot 登録数, not the row index, so blank rows leave no gaps in
                    ' the menu.
                    Call マルチカートタイトル登録(カウント, 登録数)

                    ' The packed copy's vector bytes become &H10, &H60 (little-endian &H6010). The
                    ' original bytes are already kept in +6/+7.
                    If PRGサイズ = 32768 Then
                        PRG2データ(PRG2サイズ + &H7FFC) = &H10
                        PRG2データ(PRG2サイズ + &H7FFD) = &H60
                    Else
                        PRG2データ(PRG2サイズ + &H3FFC) = &H10
                        PRG2データ(PRG2サイズ + &H3FFD) = &H60
                    End If
                    PRG2サイズ = PRG2サイズ + PRGサイズ
                    CHR2サイズ = CHR2サイズ + CHRサイズ
                    ' 選択番号 for the next row is this running count, so each displayed number is the
                    ' start bank of its game.
                    If PRGサイズ = 32768 Then
                        PRGページ数 = PRGページ数 + 2
                    Else
                        PRGページ数 = PRGページ数 + 1
                    End If
                    登録数 = 登録数 + 1

                    ' Checked after the copy. For example, with 256KB flash the limit is 248KB,
                    ' which keeps the last 8KB free, and one more game past it aborts the whole
                    ' build.
                    If PRG2サイズ > FROM_PRGサイズ - 8192 Then
                        Call LIST_MSG("ＲＡＭのサイズを超えました")
                        マルチカート書込実行_R1 = 1
                        Exit Function
                    End If
                End If
            End If
        Next

        Call メニュー新方式メニュー登録()
        ' For mapper type 0 the combined CHR follows the PRG inside PRG2. Byte 3 records the PRG
        ' bank count before the CHR, for example &H30000 gives 12.
        If マッパータイプ = 0 Then
            Call MemCopy2(CHR2データ, 0, PRG2データ, PRG2サイズ, CHR2サイズ)
            Address6000Data(3) = (PRG2サイズ \ &H4000)             'バンクページ数
            PRG2サイズ = PRG2サイズ + CHR2サイズ


            ' PRG2 is always a whole number of 16KB banks here, so an odd 8KB of CHR is rounded
            ' up. For example, &H30000 + &H6000 = &H36000 becomes &H38000.
            If (CHR2サイズ And &H2000) = &H2000 Then
                PRG2サイズ = PRG2サイズ + &H2000
            End If
        End If

        If マッパータイプ = 0 Then
            ＲＡＭタイプ = 1            'ＰＲＧバンク切替
        Else
            ＲＡＭタイプ = 0            'ＡＲＭバンク切替
        End If
        ' Header bytes of the $6000 image: 1 bank-switch type, 2 entry count, 4 CHR handling.
        Address6000Data(1) = ＲＡＭタイプ
        Address6000Data(2) = 登録数       '登録ソフト数
        Address6000Data(4) = 0             'ＣＨＲ取り扱い(VRAM)

        ' 384 * 320 = &H1E000, the CHR area written explicitly as banks &H1E/&H1F after the CHR
        ' loop.
        If ＲＡＭタイプ = 0 Then                'ＣＨＲ メニュー画像更新
            Call MemCopy2(FieldDefinitions.メニュー, 0, CHR2データ, (384 * 320), &H2000)
        End If

        ' TMPデータ assembles the final 16KB bank. The first 8KB holds the menu image (type 1) or
        ' zeros, and the second 8KB holds the $6000 image.
        Call MemSet(TMPデータ, 0, 16384)                    'メニューフィールド追加
        If ＲＡＭタイプ = 1 Then
            Call MemCopy2(FieldDefinitions.メニュー, 0, TMPデータ, 0, &H2000)
        End If
        Call MemCopy2(Address6000Data, 0, TMPデータ, &H2000, &H2000)

        ' The header (256 bytes at &H3F00) and memory routine (512 bytes at &H3D00) land in the
        ' $6000 half of TMP. Each has a separate variant for 512KB flash.
        If FROM_PRGサイズ <> 512 * 1024 Then
            戻り値 = ロードＦＬＤ("R1_MHDR", FieldDefinitions.R1_MHDR)
            Call MemCopy2(FieldDefinitions.R1_MHDR, 0, TMPデータ, &H3F00, &H100)
        Else
            戻り値 = ロードＦＬＤ("R1_MHDR2", FieldDefinitions.R1_MHDR2)
            Call MemCopy2(FieldDefinitions.R1_MHDR2, 0, TMPデータ, &H3F00, &H100)
        End If

        If FROM_PRGサイズ <> 512 * 1024 Then
            戻り値 = ロードＦＬＤ("R1_MEMRY", FieldDefinitions.R1_MEMRY)
            Call MemCopy2(FieldDefinitions.R1_MEMRY, 0, TMPデータ, &H3D00, &H200)

        Else
            戻り値 = ロードＦＬＤ("R1_MEMR2", FieldDefinitions.R1_MEMR2)
            Call MemCopy2(FieldDefinitions.R1_MEMR2, 0, TMPデータ, &H3D00, &H200)
        End If

        ' Copies back so Address6000Data now includes the header and routine written into TMP.
        Call MemCopy2(TMPデータ, &H2000, Address6000Data, 0, &H2000)

        ' Placed as the last 16KB bank of the flash image.
        Call MemCopy2(TMPデータ, 0, PRG2データ, FROM_PRGサイズ - &H4000, &H4000)
        ' For type 1 the CHR already sits inside PRG2, so nothing is written to the CHR side.
        If ＲＡＭタイプ = 1 Then
            CHR2サイズ = 0                                                  'ＣＨＲ無し
        End If
        Call LIST_MSG("PRG割り当てページ数:" & (PRG2サイズ \ (16 * 1024)))
        Call LIST_MSG("CHR割り当てページ数:" & (CHR2サイズ \ (8 * 1024)))

        ' Fails when the segment display is cancelled or the final segment check rejects the
        ' allocation.
        If マルチカート割当確認() <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        ' Only for 512KB with type 0. If the data fits in 14 banks, the menu bank is also placed
        ' at bank 15 and the size becomes 16 banks.
        If マッパータイプ = 0 And FROM_PRGサイズ = 512 * 1024 Then
            If PRG2サイズ <= (14 * &H4000) Then
                Call MemCopy2(TMPデータ, 0, PRG2データ, 15 * &H4000, &H4000)
                Call MemCopy2(TMPデータ, 0, PRG2データ, FROM_PRGサイズ - &H4000, &H4000)
                PRG2サイズ = 16 * &H4000
            Else
                ' CHR2データ is used as scratch to shift banks: 18 banks from bank 14 are saved, bank
                ' 15 gets the last bank, and below 16 saved banks return at bank 16.
                Call MemCopy2(PRG2データ, 14 * &H4000, CHR2データ, 14 * &H4000, 18 * &H4000)       'エミュレータでエラー
                Call MemCopy2(PRG2データ, FROM_PRGサイズ - &H4000, PRG2データ, 15 * &H4000, &H4000)

                If PRG2サイズ >= 14 * &H4000 Then
                    Call MemCopy2(CHR2データ, 14 * &H4000, PRG2データ, 16 * &H4000, 16 * &H4000)

                    ' Read from the TMP copy of the $6000 image: &H2002 is the entry count and
                    ' &H2003 the bank count, which gains the 2 inserted banks.
                    prg_cnt = TMPデータ(&H2002)
                    tmp_ctrl = TMPデータ(&H2003)
                    TMPデータ(&H2003) = TMPデータ(&H2003) + 2

                    ' Entries sit at &H2000 + &HE00. Start banks at &HE or above move up by 2. The
                    ' CHR start byte gains 4 when it meets the shown condition.
                    For カウント = 0 To prg_cnt - 1
                        prg_tmp = TMPデータ(&H2E00 + ((カウント * 8) + 0))
                        If prg_tmp >= &HE Then
                            TMPデータ(&H2E00 + ((カウント * 8) + 0)) = TMPデータ(&H2E00 + ((カウント * 8) + 0)) + 2
                        End If

                        chr_tmp = TMPデータ(&H2E00 + ((カウント * 8) + 2))
                        If chr_tmp >= tmp_ctrl + chr_tmp \ 2 Then
                            TMPデータ(&H2E00 + ((カウント * 8) + 2)) = TMPデータ(&H2E00 + ((カウント * 8) + 2)) + 4
                        End If
                    Next

                    ' The adjusted image is copied back and placed again at bank 15 and at the
                    ' last bank.
                    Call MemCopy2(TMPデータ, &H2000, Address6000Data, 0, &H2000)
                    Call MemCopy2(TMPデータ, 0, PRG2データ, &HF * &H4000, &H4000)
                    Call MemCopy2(TMPデータ, 0, PRG2データ, FROM_PRGサイズ - &H4000, &H4000)

                    ' Adds the 2 inserted banks, then rounds an odd 8KB up to a 16KB boundary.
                    PRG2サイズ = PRG2サイズ + (2 * &H4000)
                    If (PRG2サイズ And &H2000) = &H2000 Then
                        PRG2サイズ = PRG2サイズ + &H2000
                    End If
                End If
            End If
        End If

        ' Build-only mode returns here before any prompt or hardware access.
        If 書込区分 = 1 Then
            マルチカート書込実行_R1 = 0
            Exit Function
        End If
        If マルチカート書込確認() <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        ' Register setup done before erasing: four registers get &H80, then the mapper-1 registers
        ' at $9FFF–$FFFF get &H1C, 0, 0, 0.
        Call ＲＯＭバンク切替(&H9FFF, &H80, 3)
        Call ＲＯＭバンク切替(&HBFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HDFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HFFFF, &H80, 3)

        Call ＲＯＭマッパー１_バンク切替(&H9FFF, &H1C, 3)
        Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
        Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
        Call ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, 3)

        書込中止SW = 0
        書込中SW = 1
        プログレスＳＷ = 1
        ' Progress timer starts only after the user has confirmed.
        Call タイマー初期設定(書込予想時間算出())

        ' PRG erase uses flag 10. A nonzero result aborts before anything is written.
        Call ＲＯＭマッパー１_バンク切替(&H9FFF, 28, 3)
        戻り値 = イレイズ書込(10, 15, LIST1)
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        Threading.Thread.Sleep(1000)

        ' CHR erase (flag 12) runs only when the cartridge has CHR flash.
        If FROM_CHRサイズ <> 0 Then
            ''CHR書き込み
            'CHRのイレイズ
            Call ＲＯＭマッパー１_バンク切替(&H9FFF, &H1C, 3)
            戻り値 = イレイズ書込(12, 15, LIST1)
            If 戻り値 <> 0 Then
                マルチカート書込実行_R1 = 1
                Exit Function
            End If
        End If

        Threading.Thread.Sleep(1000)

        ''PRG書込み
        戻り値 = LIST_MSG("PRG-書込み開始  全書込み回数 : " & (FROM_PRGサイズ \ &H4000))
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        ｶｳﾝﾄ = 0

        ' Walks every 16KB bank of the flash, for example 32 for 512KB. Banks still all 255 equal
        ' FFデータ and are skipped with the offset advanced, because flash is erased to that value.
        For カウント = 0 To FROM_PRGサイズ / &H4000 - 1
            戻り値 = MemComp(PRG2データ, ｶｳﾝﾄ, FFデータ, &H0, &H4000)
            If 戻り値 = 0 Then
                ｶｳﾝﾄ = ｶｳﾝﾄ + &H4000
            Else
                ' Type 1 above bank 15 sets bits 4–7 of $BFFF/$DFFF from bank \ 16 and $FFFF from
                ' the low 4 bits. For example, bank 21 gives &H10 and 5.
                If ＲＡＭタイプ = 1 Then
                    If カウント >= (16) Then
                        Call ＲＯＭマッパー１_バンク切替(&HBFFF, ((カウント \ 16) << 4), 3)
                        Call ＲＯＭマッパー１_バンク切替(&HDFFF, ((カウント \ 16) << 4), 3)
                        Call ＲＯＭマッパー１_バンク切替(&HFFFF, (カウント And 15), 3)
                    Else
                        Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
                        Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
                        Call ＲＯＭマッパー１_バンク切替(&HFFFF, カウント, 3)
                    End If
                Else
                    Call ＲＯＭマッパー１_バンク切替(&HFFFF, カウント, 3)
                End If

                Call ＲＯＭマッパー１_バンク切替(&HFFFF, カウント, 3)

                戻り値 = カセット書込(PRG2データ, ｶｳﾝﾄ, &H4000, 10, 15)     '書込実行

                If 戻り値 <> 0 Then
                    マルチカート書込実行_R1 = 1
                    Exit Function
                End If
                ｶｳﾝﾄ = ｶｳﾝﾄ + &H4000

                戻り値 = LIST_MSG("PRG-書込み回数 : " & カウント + 1 & "/" & (PRG2サイズ / &H4000))
                ' A nonzero LIST_MSG result is treated as an abort request, here and at each later
                ' message.
                If 戻り値 <> 0 Then
                    マルチカート書込実行_R1 = 1
                    Exit Function
                End If
            End If
        Next

        戻り値 = LIST_MSG("PRG-書込み完了")
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If
        戻り値 = LIST_MSG("")
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        ' CHR is written in 4KB units selected through $BFFF, over the packed CHR2サイズ only.
        If FROM_CHRサイズ <> 0 Then
            ''CHR書き込み
            戻り値 = LIST_MSG("CHR-書込み開始 全書込回数 : " & (CHR2サイズ \ &H1000))
            If 戻り値 <> 0 Then
                マルチカート書込実行_R1 = 1
                Exit Function
            End If

            ｶｳﾝﾄ = 0

            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
            Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
            Call ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, 3)

            For カウント = 0 To CHR2サイズ / &H1000 - 1
                戻り値 = MemComp(CHR2データ, ｶｳﾝﾄ, FFデータ, &H0, &H1000)
                If 戻り値 = 0 Then
                    ｶｳﾝﾄ = ｶｳﾝﾄ + &H1000
                Else

                    Call ＲＯＭマッパー１_バンク切替(&HBFFF, カウント, 3)

                    戻り値 = カセット書込(CHR2データ, ｶｳﾝﾄ, &H1000, 12, 15)

                    If 戻り値 <> 0 Then
                        マルチカート書込実行_R1 = 1
                        Exit Function
                    End If
                    ｶｳﾝﾄ = ｶｳﾝﾄ + &H1000

                    戻り値 = LIST_MSG("CHR-書込回数 : " & カウント + 1 & "/" & (CHR2サイズ \ &H1000))
                    If 戻り値 <> 0 Then
                        マルチカート書込実行_R1 = 1
                        Exit Function
                    End If
                End If
            Next

            ' The last two 4KB CHR banks are always written from &H1E000/&H1F000, the offset where
            ' the type 0 menu image was placed.
            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H1E, 3)
            戻り値 = カセット書込(CHR2データ, &H1E000, &H1000, 12, 15)
            If 戻り値 <> 0 Then
                マルチカート書込実行_R1 = 1
                Exit Function
            End If
            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H1F, 3)
            戻り値 = カセット書込(CHR2データ, &H1F000, &H1000, 12, 15)
            If 戻り値 <> 0 Then
                マルチカート書込実行_R1 = 1
                Exit Function
            End If

            戻り値 = LIST_MSG("CHR書込み完了")
            If 戻り値 <> 0 Then
                マルチカート書込実行_R1 = 1
                Exit Function
            End If
        End If
        信号線値 = 11

        ''書込確認
        ｶｳﾝﾄ = 0
        ' Reads each written 16KB bank back from $8000. A mismatch is only listed, and the
        ' function aborts only if the listing returns nonzero.
        For カウント = 0 To PRG2サイズ / &H4000 - 1

            If ＲＡＭタイプ = 1 Then
                Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
                Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)

                If カウント >= (16) Then
                    Call ＲＯＭマッパー１_バンク切替(&HBFFF, ((カウント \ 16) << 4), 3)
                    Call ＲＯＭマッパー１_バンク切替(&HDFFF, ((カウント \ 16) << 4), 3)
                End If
            End If
            Call ＲＯＭマッパー１_バンク切替(&HFFFF, カウント And 15, 3)

            Call アドレス設定(&H8000)
            Call データ読取(読取データ, &H4000)
            戻り値 = MemComp(読取データ, 0, PRG2データ, ｶｳﾝﾄ, &H4000)
            If 戻り値 <> 0 Then
                戻り値 = LIST_MSG("PRG 書込内容と読取内容が一致しません " & Hex(カウント))
                If 戻り値 <> 0 Then
                    マルチカート書込実行_R1 = 1
                    Exit Function
                End If
            End If

            ｶｳﾝﾄ = ｶｳﾝﾄ + &H4000

        Next

        If FROM_CHRサイズ <> 0 Then
            '''CHR 信号線設定 
            信号線値 = 13
            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)

            ｶｳﾝﾄ = 0
            ' CHR verify covers the whole CHR flash in 4KB banks. Mismatches are listed but never
            ' abort.
            For カウント = 0 To (FROM_CHRサイズ / &H1000) - 1

                Call ＲＯＭマッパー１_バンク切替(&HBFFF, カウント, 3)

                Call アドレス設定(&H0)
                Call データ読取(読取データ, &H1000)
                戻り値 = MemComp(読取データ, 0, CHR2データ, ｶｳﾝﾄ, &H1000)
                If 戻り値 <> 0 Then
                    Call LIST_MSG("CHR 書込内容と読取内容が一致しません " & Hex(カウント))
                End If
                ｶｳﾝﾄ = ｶｳﾝﾄ + &H1000

            Next
        End If

        ''R1モード時再設定
        Call ＲＯＭバンク切替(&H9FFF, &H80, 3)
        ' Returns the cartridge to R1 mode with the same &H80 register writes used before erasing.
        Call ＲＯＭバンク切替(&HBFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HDFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HFFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HBFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HDFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HFFFF, &H80, 3)

        Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
        Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
        Call ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, 3)
        ' Final mapper-1 bank selection: &H10, &H10, &HF for 512KB flash and 0 in all three
        ' registers otherwise.
        If FROM_PRGサイズ = (512 * 1024) Then
            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H10, 3)
            Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H10, 3)
            Call ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, 3)
        Else
            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
            Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
            Call ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, 3)
        End If

        ' The RAM image is written last, after PRG/CHR are written and checked.
        Call マルチカートＲＡＭデータ書込()

    End Function

    '-------------------------------------------------------------------
    '  Ｎｉｎ１書込の共通部分（マッパー１・マッパー５で同じ手順）
    '-------------------------------------------------------------------
    ''' <summary>
    ''' 書込区分 0 は装置が開いていること。行を読み直して開始ページを表示し、PRG2・CHR2 を 255、$6000 データを 0 にする
    ''' （書き込みでは 255 のままのページを飛ばす）。中断は 1。
    ''' </summary>
    Private Function マルチカート書込準備(ByVal 書込区分 As Integer) As Integer
        ダンプ区分 = 0

        ' Build-only mode (書込区分 1) may run with the device closed. Write mode requires it open.
        If 書込区分 = 0 And オープンＳＷ = 0 Then
            Call MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
            Return 1
        End If
        書込中止SW = 0

        ' Shows the start page of each bank. A nonzero result means cancel.
        If セグメント開始表示(1) <> 0 Then     '每バンクの先頭転送ページ表示
            Return 1
        End If

        ' Both 1MB image buffers start as 255 so unused pages compare equal to FFデータ and are
        ' skipped. Each buffer must hold at least 1MB.
        Call MemSet(PRG2データ, 255, 1024 * 1024)
        Call MemSet(CHR2データ, 255, 1024 * 1024)
        ' The $6000 image starts zeroed. Each path then loads its own base field.
        Call MemSet(Address6000Data, 0, 8192)
        Return 0
    End Function

    'ファイルの無い行・読めなかった行の表示を消す
    Private Sub マルチカート行クリア(ByVal 行 As Integer)
        ' Called for empty rows and for rows whose file could not be read.
        PRGページ数表示(行).Text = ""
        CHRページ数表示(行).Text = ""
        表示タイトル名(行).Text = ""
        選択番号(行).Text = ""
        マッパ表示(行).Text = ""
    End Sub

    '変更は WRKデータ の写しに行い、詰め込むのもそれ（拡張コントローラ変更、CRC表の照合用ファイル名）
    Private Sub マルチカート作業データ作成(ByVal 行 As Integer)
        ' Every patch is applied to the WRKデータ copy, and only that copy is packed.
        Call MemCopy2(PRGデータ, 0, WRKデータ, 0, PRGサイズ)

        ' The extension controller patch applies when the checkbox is on and mapper is not 20.
        If Form1.拡張コントローラ使用ボタン.Checked And マッパー番号 <> 20 Then
            Call 拡張コントローラ変更(WRKデータ, &H6EE4)
        End If

        処理対象ファイル名 = 選択ファイル名(行).Text
    End Sub

    'メニューのタイトル（$6000 データの &H1000 から 32 バイト毎）
    Private Sub マルチカートタイトル登録(ByVal 行 As Integer, ByVal 登録数 As Integer)
        ' Buffer holds 33 bytes, but only 20 are copied into each 32-byte slot. For example, entry
        ' 3 starts at &H1060.
        Dim INIデータ(32) As Byte

        Call ファミコン文字変換(表示タイトル名(行).Text, INIデータ, 行)
        Call MemCopy2(INIデータ, 0, Address6000Data, &H1000 + (登録数 * &H20), 20)
    End Sub

    '開始ページを表示し直し、割当が制限内かを調べる。だめなら 1
    Private Function マルチカート割当確認() As Integer
        ' Redisplays the start pages for the final layout. A nonzero result cancels.
        If セグメント開始表示(0) <> 0 Then        '先頭転送ページ表示
            Return 1
        End If
        ' Final segment check. Nonzero means the layout is rejected.
        If セグメント最終チェック() <> 0 Then
            Return 1
        End If
        Return 0
    End Function

    '書き込みを始めるかを尋ねる。いいえなら 1
    Private Function マルチカート書込確認() As Integer
        Dim 戻り値 As Integer

        Call 書込予想時間算出()
        ' Estimate is 20 plus total KB \ 速度率. \ binds tighter than +, so 256KB PRG + 128KB CHR
        ' with 速度率 = 2 gives 20 + 192 = 212.
        Call 書込予想時間算出２(20 + ((PRG2サイズ + CHR2サイズ) \ 1024) \ 速度率)
        戻り値 = MsgBox("ＲＡＭカセットの書き込みを開始しますか？" & vbCrLf & " 書き込み予想時間:" &
                                              書込予想時間算出２(20 + ((PRG2サイズ + CHR2サイズ) \ 1024) \ 速度率), MsgBoxStyle.YesNo)
        ' Only an explicit No cancels. Yes proceeds to erase.
        If 戻り値 = vbNo Then
            Return 1
        End If
        Return 0
    End Function

    '$6000 データをカセットのＲＡＭに書き、前後を読み取って表示する
    Private Sub マルチカートＲＡＭデータ書込()
        ' Reads the RAM before and after the write so both contents get listed.
        Call マッパー番号_000_読取(読取データ, &H6000, &H2000, 1, 0, 3, 15, LIST1)
        Call ＲＡＭ作成日時圧縮編集()                                  'ＲＡＭ作成日時を &H1FF0 に
        ' The whole 8KB $6000 image, including the timestamp just added, goes to RAM at $6000.
        Call rom_ram_put_string(Address6000Data, &H6000, &H2000)       'ＲＡＭ書込み
        Call マッパー番号_000_読取(読取データ, &H6000, &H2000, 1, 0, 3, 15, LIST1)
    End Sub

    '-------------------------------------------------------------------
    '  マッパー５カセットのＮｉｎ１書込
    '-------------------------------------------------------------------
    ''' <summary>
    ''' マッパー５【…】用。R1 と同じ枠で、ゲームは 8KB ページ単位にページ 0 から詰める（最大PRGページ数まで、行は 64 まで）。
    ''' n = FROM_PRGサイズ \ 8192 として最後の４ページは n-4:NSF 情報(行毎 32 バイト)、n-3:マッパー別ルーチン(C000_REC)、
    ''' n-2:メニュー画像(＋０Ｍ)、n-1:$6000 データ(メニュー)。ＣＨＲの有るカセットはゲームのＣＨＲをＣＨＲ側に詰め、最後の
    ''' ＣＨＲページにメニュー画像を置く（CHR2サイズ = FROM_CHRサイズ）。＋０Ｍは各ゲームのＣＨＲをＰＲＧの後に続け CHR2サイズ は 0。
    ''' $6000 データ: (1)ＲＡＭタイプ (2)登録数 (3)メニュー画像のページ、&amp;H800 文字コード表、&amp;H900 文字表、&amp;HE00 から
    ''' ８バイト毎に +0,+1 リセットベクタ(上位は And &amp;H7F)、+2 PRG開始ページ、+3 PRGページ数、+4 CHR開始ページ、
    ''' +5 内部マッパー番号、+6 ミラー反転フラグ、+7 ルーチン番号(C000_REC の 1KB 単位、無しは &amp;HFF)、&amp;H1000 から 32 バイト毎にタイトル。
    ''' 書込区分 1 はカセットに触れずに戻る。0:正常 1:中断
    ''' </summary>
    Public Function マルチカート書込実行_R5(ByVal 書込区分 As Integer) As Integer
        ' Running index and byte offset of the current 8-byte entry. It is reused later for the
        ' routine-number pass.
        Dim 戻り値 As Integer
        Dim カウント As Integer
        Dim i As Integer
        Dim 登録数 As Integer
        Dim 位置 As Integer
        Dim 全ページ数 As Integer
        Dim ＰＲＧ側ＣＨＲ As Integer
        Dim ルーチン() As Byte
        Dim 文字表() As Byte

        ' Same preparation as R1. Failure returns 1 before anything is built.
        If マルチカート書込準備(書込区分) <> 0 Then
            Return 1
        End If

        戻り値 = ロードＦＬＤ("R5_000", FieldDefinitions.R5_000)
        ' Base $6000 image from the R5_000 field. Its returned byte count sets how much is copied.
        Call MemCopy2(FieldDefinitions.R5_000, 0, Address6000Data, 0, 戻り値)
        Call MemSet2(Address6000Data, &H1000, 0, 4080)          'タイトル領域（最後の16バイトは残す）
        ' Clears the 8KB routine area and marks all 17 routine list slots &HFF (empty) before any
        ' are added.
        Call MemSet(C000_REC, 0, 8192)
        Call MemSet(C000_MAP_LST, &HFF, 17)

        全ページ数 = FROM_PRGサイズ \ 8192
        PRG2サイズ = 0
        CHR2サイズ = 0
        登録数 = 0

        ' Rows are bounded by both the page limit and the table limit.
        For カウント = 0 To Math.Min(最大PRGページ数, 最大作成テーブル数) - 1
            If 選択ファイル名(カウント).Text = "" Then
                Call マルチカート行クリア(カウント)
            ElseIf マルチカート_ファイル読込(選択ファイル名(カウント).Text, カウント, 0) <> 0 Then
                Call マルチカート行クリア(カウント)
            Else
                ' NIN1_EXE_NO is set to the current row before the per-row processing below.
                NIN1_EXE_NO = カウント
                Call マルチカート作業データ作成(カウント)

                '行毎のＣＲＣ（CRCSET の指定が優先）
                Call CRC設定()
                ' The first name matching case-insensitively (CompareMethod.Text) replaces the CRC
                ' from CRC設定. Without a match the computed CRC stays.
                For i = 0 To CRCSET_CTR - 1
                    If StrComp(処理対象ファイル名, CRCSET_NAM(i), CompareMethod.Text) = 0 Then
                        Crc = CRCSET_CRC(i)
                        Exit For
                    End If
                Next
                ' Saved per row so later steps can look up each game's CRC.
                get_crc_lst(カウント) = Crc

                'バンク切替の書込は ＥＸＲＡＭ($5C00) のマッパー別ルーチンの呼出に変える
                バンクアドレス変更Ｈ = &H5C
                ' Patches the work copy for the mapper. Nonzero only shows a message, and the game
                ' is still packed.
                If マッパー別変更チェック() <> 0 Then
                    Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                End If
                Call XTM処理(選択ファイル名(カウント).Text, マッパー番号, カウント)

                ' ＋０Ｍ はＣＨＲもＰＲＧ側に置くので、その分も含めて収まるかを詰める前に調べる
                ＰＲＧ側ＣＨＲ = 0
                ' With no CHR flash the CHR is appended after the game's PRG, so it counts against
                ' PRG space.
                If FROM_CHRサイズ = 0 Then ＰＲＧ側ＣＨＲ = CHRサイズ
                ' Checked before copying. CHR flash keeps its last 8KB for the menu image. For
                ' example, 256KB CHR allows up to 248KB of games.
                If PRG2サイズ + PRGサイズ + ＰＲＧ側ＣＨＲ > 最大PRGページ数 * 8192 Or
                   (FROM_CHRサイズ <> 0 And CHR2サイズ + CHRサイズ > FROM_CHRサイズ - 8192) Then
                    Call LIST_MSG("ＲＡＭのサイズを超えました")
                    Return 1
                End If

                位置 = &HE00 + 登録数 * 8
                ' +0/+1 are the last four bytes' first pair (reset vector), with the high byte
                ' masked. For example, &HC0 becomes &H40.
                Address6000Data(位置 + 0) = PRGデータ(PRGサイズ - 4)
                Address6000Data(位置 + 1) = PRGデータ(PRGサイズ - 3) And &H7F
                ' +2 is the start page in 8KB units, for example &H30000 gives 24. +3 is the page
                ' count, for example 32KB gives 4.
                Address6000Data(位置 + 2) = PRG2サイズ \ 8192
                Address6000Data(位置 + 3) = PRGサイズ \ 8192
                Address6000Data(位置 + 5) = 内部マッパー番号変換処理(マッパー番号, カウント)
                ' Inverse of header byte 6 bit 0: 1 gives 0 and 0 gives 1.
                Address6000Data(位置 + 6) = ((NESヘダー(6) And 1) + 1) And 1
                ' Internal number &HFF also records its start page in the 32-byte NSF record of
                ' this row.
                If マッパー番号 = &HFF Then
                    NsfHeaderList(32 * カウント + 2) = PRG2サイズ \ 8192
                End If

                ' Packs the patched work copy, then advances the PRG offset.
                Call MemCopy2(WRKデータ, 0, PRG2データ, PRG2サイズ, PRGサイズ)
                PRG2サイズ = PRG2サイズ + PRGサイズ
                If FROM_CHRサイズ <> 0 Then
                    Address6000Data(位置 + 4) = CHR2サイズ \ 8192
                    Call MemCopy2(CHRデータ, 0, CHR2データ, CHR2サイズ, CHRサイズ)
                    CHR2サイズ = CHR2サイズ + CHRサイズ
                Else
                    ' Without CHR flash, +4 is the PRG page right after this game's PRG, where its
                    ' CHR is copied.
                    Address6000Data(位置 + 4) = PRG2サイズ \ 8192
                    Call MemCopy2(CHRデータ, 0, PRG2データ, PRG2サイズ, CHRサイズ)
                    PRG2サイズ = PRG2サイズ + CHRサイズ
                End If

                Call マルチカートタイトル登録(カウント, 登録数)
                登録数 = 登録数 + 1
            End If
        Next

        ' マッパー別ルーチン(1KB)を C000_REC に登録し、その番号を各ソフトに記録
        For i = 0 To 登録数 - 1
            位置 = &HE00 + i * 8
            ' Defaults to &HFF (no routine). Only list positions 0–7 are recorded. A type without
            ' a resource keeps &HFF.
            Address6000Data(位置 + 7) = &HFF
            ルーチン = R5マッパールーチン(Address6000Data(位置 + 5))
            If ルーチン IsNot Nothing Then
                Call MemCopy2(ルーチン, 0, C000_WRK, 0, 1024)
                Call C000_LST_ADD(Address6000Data(位置 + 5))
                戻り値 = Array.IndexOf(C000_MAP_LST, Address6000Data(位置 + 5))
                If 戻り値 >= 0 And 戻り値 < 8 Then
                    Address6000Data(位置 + 7) = 戻り値
                End If
            End If
        Next

        ' Registers the menu after all entries exist, because it needs the final count and titles.
        Call メニュー新方式メニュー登録()

        If FROM_CHRサイズ = 0 Then
            ＲＡＭタイプ = 1            'ＣＨＲはＰＲＧ側
        Else
            ＲＡＭタイプ = 0
        End If
        Address6000Data(1) = ＲＡＭタイプ
        Address6000Data(2) = 登録数       '登録ソフト数
        ' 256-byte character code table at &H800. Up to &H200 bytes of the code page 932 text
        ' table go at &H900.
        Call MemCopy2(MNU_COD_LST, 0, Address6000Data, &H800, &H100)
        文字表 = System.Text.Encoding.GetEncoding(932).GetBytes(MNU_KNJ_LST)
        Call MemCopy2(文字表, 0, Address6000Data, &H900, Math.Min(文字表.Length, &H200))

        ' Empty colour fields get defaults before parsing.
        If ユーザ設定.背景色番号.Text = "" Then ユーザ設定.背景色番号.Text = "0C"
        If ユーザ設定.文字色番号.Text = "" Then ユーザ設定.文字色番号.Text = "20"
        ' Parsed as hex through the &H prefix, for example "0C" gives 12. Text that is not hex
        ' raises an exception. Byte 8172 is the background colour and 8173–8175 the text colour.
        Address6000Data(8172) = CByte("&H" & ユーザ設定.背景色番号.Text)
        Address6000Data(8173) = CByte("&H" & ユーザ設定.文字色番号.Text)
        Address6000Data(8174) = CByte("&H" & ユーザ設定.文字色番号.Text)
        Address6000Data(8175) = CByte("&H" & ユーザ設定.文字色番号.Text)

        ' With CHR flash the menu image is the last CHR page, for example 256KB gives 31. CHR2サイズ
        ' then becomes the full size, so every CHR page is written and verified.
        If FROM_CHRサイズ <> 0 Then
            Address6000Data(3) = FROM_CHRサイズ \ 8192 - 1     'メニュー画像のＣＨＲページ
            Call MemCopy2(FieldDefinitions.メニュー, 0, CHR2データ, FROM_CHRサイズ - &H2000, &H2000)
            CHR2サイズ = FROM_CHRサイズ
        Else
            ' Page n-2 is at FROM_PRGサイズ - &H4000, where the 8KB image is copied.
            Address6000Data(3) = 全ページ数 - 2                 'メニュー画像のＰＲＧページ
            Call MemCopy2(FieldDefinitions.メニュー, 0, PRG2データ, FROM_PRGサイズ - &H4000, &H2000)
        End If
        ' NSF records (2048 bytes) go to page n-4 only in NSF mode.
        If ＮＳＦモード = 1 Then
            Call MemCopy2(NsfHeaderList, 0, PRG2データ, FROM_PRGサイズ - &H8000, 2048)
        End If
        ' The routine area goes to page n-3. The $6000 image goes to page n-1, copied after every
        ' entry and colour byte is filled.
        Call MemCopy2(C000_REC, 0, PRG2データ, FROM_PRGサイズ - &H6000, &H2000)
        Call MemCopy2(Address6000Data, 0, PRG2データ, FROM_PRGサイズ - &H2000, &H2000)

        Call LIST_MSG("PRG割り当てページ数:" & (PRG2サイズ \ 8192))
        Call LIST_MSG("CHR割り当てページ数:" & (CHR2サイズ \ 8192))

        If マルチカート割当確認() <> 0 Then
            Return 1
        End If

        ' Build-only mode returns before the prompt and any hardware access.
        If 書込区分 = 1 Then
            Return 0
        End If
        If マルチカート書込確認() <> 0 Then
            Return 1
        End If

        書込中止SW = 0
        書込中SW = 1
        プログレスＳＷ = 1
        Call タイマー初期設定(書込予想時間算出())

        'イレイズ（ＲＡＭ５＿Ｘ書込と同じ手順）
        Call ＭＭＣ５初期設定()
        ' $5114 gets &H80 before the PRG erase. Erase aborts stop before anything is written.
        Call ＲＯＭバンク切替(&H5114, &H80, 3)
        If ＭＭＣ５イレイズ(3, &H5114, FROM_PRGサイズ) <> 0 Then
            Return 1
        End If
        ' CHR erase only when CHR flash exists, with the registers reset again first.
        If FROM_CHRサイズ <> 0 Then
            Call ＭＭＣ５初期設定()
            If ＭＭＣ５イレイズ(12, &H5127, FROM_CHRサイズ) <> 0 Then
                Return 1
            End If
        End If

        'PRG は $5114 で $8000 に、CHR は $5127 で選んで 8KB 毎に書く（255 のままのページは飛ばす）
        Call LIST_MSG("PRG-書込み開始  全書込回数:" & 全ページ数)
        ' All n PRG pages are considered, so the menu pages at the top are written too. Blank ones
        ' are skipped.
        If ＭＭＣ５ページ書込(PRG2データ, 全ページ数, &H5114, 0, 3) <> 0 Then
            Return 1
        End If
        Call LIST_MSG("PRG書込み完了")
        If CHR2サイズ <> 0 Then
            Call LIST_MSG("CHR-書込み開始  全書込回数:" & CHR2サイズ \ 8192)
            ' CHR pages are selected with &H80 added to the page number.
            If ＭＭＣ５ページ書込(CHR2データ, CHR2サイズ \ 8192, &H5127, &H80, 12) <> 0 Then
                Return 1
            End If
            Call LIST_MSG("CHR書込み完了")
        End If

        '書き込みの確認
        Call ＭＭＣ５初期設定()
        信号線値 = 11
        ' Both verifies only list mismatches and never change the result.
        Call ＭＭＣ５ページ確認(PRG2データ, 全ページ数, &H5114, &H8000, "PRG")
        If CHR2サイズ <> 0 Then
            信号線値 = 13
            Call ＭＭＣ５ページ確認(CHR2データ, CHR2サイズ \ 8192, &H5127, &H0, "CHR")
        End If

        ' Maps the RAM at $6000 before writing the image to it.
        Call ＲＯＭバンク切替(&H5113, 4, 3)         ' $6000 のＲＡＭ
        Call マルチカートＲＡＭデータ書込()
        Return 0
    End Function

    ' ＭＭＣ５のモードとバンクを初期値にする
    Private Sub ＭＭＣ５初期設定()
        ' Fixed register values written in this order before every erase and before verify.
        Call ＲＯＭバンク切替(&H5100, 3, 3)
        Call ＲＯＭバンク切替(&H5104, 3, 3)
        Call ＲＯＭバンク切替(&H5204, 0, 3)
        Call ＲＯＭバンク切替(&H5101, 0, 3)
        Call ＲＯＭバンク切替(&H5114, 0, 3)
        Call ＲＯＭバンク切替(&H5127, 0, 3)
    End Sub

    ' PRG(フラグ 3、$5114)・CHR(フラグ 12、$5127)のイレイズ。512KB を超えるものはバンク 255 を選んで下位も消す。中断は 1
    Private Function ＭＭＣ５イレイズ(ByVal フラグ As Byte, ByVal レジスタ As Integer, ByVal サイズ As Integer) As Integer
        ' Sizes above 512KB select bank 255 and erase again. For example, 1MB erases twice.
        If イレイズ書込(フラグ, 15, LIST1) <> 0 Then
            Return 1
        End If
        If サイズ > 524288 Then
            Call ＲＯＭバンク切替(レジスタ, 255, 3)
            If イレイズ書込(フラグ, 15, LIST1) <> 0 Then
                Return 1
            End If
        End If
        Return 0
    End Function

    ' 8KB ページ毎に、レジスタでバンクを選んで書く。中断は 1
    Private Function ＭＭＣ５ページ書込(ByVal データ() As Byte, ByVal ページ数 As Integer, ByVal レジスタ As Integer, ByVal バンク上位 As Integer, ByVal フラグ As Byte) As Integer
        Dim i As Integer
        Dim 回数 As Integer

        ' Pages equal to FFデータ are skipped. 回数 counts only written pages, so the message reads,
        ' for example, 3/64.
        For i = 0 To ページ数 - 1
            If MemComp(データ, i * 8192, FFデータ, 0, 8192) <> 0 Then
                Call ＲＯＭバンク切替(レジスタ, i Or バンク上位, 3)
                Call アドレス設定(&H8000)
                If カセット書込(データ, i * 8192, 8192, フラグ, 15) <> 0 Then
                    Return 1
                End If
                回数 = 回数 + 1
                If LIST_MSG(Hex(レジスタ) & "-書込回数 :" & 回数 & "/" & ページ数) <> 0 Then
                    Return 1
                End If
            End If
        Next
        Return 0
    End Function

    ' 8KB のページを レジスタ で選んで アドレス から 読取データ に読む
    Private Sub ＭＭＣ５ページ読取(ByVal レジスタ As Integer, ByVal ページ As Integer, ByVal アドレス As Integer)
        ' Selects the page with &H80 added for both PRG and CHR, then reads 8KB from the given
        ' address.
        Call ＲＯＭバンク切替(レジスタ, ページ Or &H80, 3)
        Call アドレス設定(アドレス)
        Call データ読取(読取データ, 8192)
    End Sub

    ' 8KB ページ毎に読み返して比べる。違いは表示だけ
    Private Sub ＭＭＣ５ページ確認(ByVal データ() As Byte, ByVal ページ数 As Integer, ByVal レジスタ As Integer, ByVal アドレス As Integer, ByVal 名前 As String)
        Dim i As Integer

        ' Reads every page, including blank ones. Mismatches are listed with their byte offset.
        For i = 0 To ページ数 - 1
            Call ＭＭＣ５ページ読取(レジスタ, i, アドレス)
            If MemComp(読取データ, 0, データ, i * 8192, 8192) <> 0 Then
                Call LIST_MSG(名前 & " 書込内容と読取内容が一致しません " & Hex(i * 8192))
            End If
        Next
    End Sub

    ''' <summary>
    ''' 内部マッパー番号（内部マッパー番号変換処理の値）の R5_MAPnn / R5_MA2nn ルーチン（ＥＸＲＡＭ $5C00 の 1KB）。
    ''' マッパー４の別版は R5_MAP4 に英字を付けた名前、NSF(&amp;HFF) は R5_NSF。無ければ Nothing
    ''' </summary>
    Private Function R5マッパールーチン(ByVal 内部番号 As Integer) As Byte()
        Dim 名前 As String

        ' Specific codes are matched before Is >= 100, so &HC8–&HEB get their named resources.
        Select Case 内部番号
            Case 0 : 名前 = "R5_MAP00"
            Case 7 : 名前 = "r5_map7"
            Case &HFF : 名前 = "R5_NSF"
            Case &HC8 : 名前 = "R5_MAP4D"
            Case &HC9 : 名前 = "R5_MAP4N"
            Case &HCA : 名前 = "R5_MAP4R"
            Case &HCB : 名前 = "R5_MAP4W"
            Case &HE3, &HE6 : 名前 = "R5_MAP4S"
            Case &HE4 : 名前 = "R5_MAP4X"
            Case &HE5 : 名前 = "R5_MAP4Y"
            Case &HE9 : 名前 = "R5_MAP4H"
            Case &HEA : 名前 = "R5_MAP4T"
            Case &HEB : 名前 = "R5_MAP4B"
            ' For example, 113 gives "R5_MA113" and 4 gives "R5_MAP4".
            Case Is >= 100 : 名前 = "R5_MA" & 内部番号
            Case Else : 名前 = "R5_MAP" & 内部番号
        End Select
        ' ResourceManager.GetObject returns Nothing for a missing name, and the caller then leaves
        ' the routine number at &HFF.
        Return My.Resources.ResourceManager.GetObject(名前, My.Resources.Culture)
    End Function

    ' マッパー別のプログラム変更チェック（バンク切替の書込を バンクアドレス変更Ｈ のページの呼出に変える）。0 で対応
    Private Function マッパー別変更チェック() As Integer
        ' Each listed mapper runs its own patch check with バンクアドレス変更Ｈ already set by the caller.
        Select Case マッパー番号
            Case 2 : Return Mapper2.マッパー２_プログラム変更チェック()
            Case 3 : Return Mapper3Data.CheckProgramChange()
            Case 7 : Return Mapper7Integrity.CheckMapper7ProgramChange()
            Case 10 : Return Mapper10Checksums.Mapper10CheckProgramChange()
            Case 11 : Return Mapper11Checksums.Mapper11CheckProgramChange()
            Case 21 : Return マッパー２１.マッパー２１_プログラム変更チェック()
            Case 22 : Return マッパー２２.マッパー２２_プログラム変更チェック()
            Case 23 : Return マッパー２３.VerifyProgramAndPatch()
            Case 24 : Return マッパー２４.マッパー２４_プログラム変更チェック()
            Case 25 : Return Mapper25Patcher.CheckAndApplyPatches()
            Case 32 : Return マッパー３２.マッパー３２_プログラム変更チェック()
            Case 66 : Return Mapper66Checks.CheckProgramChange()
            Case 70 : Return Mapper70Integrity.CheckMapper70ProgramChange()
            Case 73 : Return Mapper73Integrity.CheckMapper73ProgramChange()
            Case 75 : Return Mapper75Integrity.CheckMapper75ProgramChange()
            Case 76 : Return Mapper76Integrity.CheckMapper76ProgramChange()
            Case 87 : Return Mapper87Checks.ProgramChangeCheck87()
            Case 90 : Return Mapper90Patcher.CheckProgramChange()
            Case 93 : Return マッパー９３.マッパー９３_プログラム変更チェック()
            Case 94 : Return マッパー９４.マッパー９４_プログラム変更チェック()
            Case 95 : Return マッパー９５.マッパー９５_プログラム変更チェック()
            Case 96 : Return マッパー９６.マッパー９６_プログラム変更チェック()
            Case 97 : Return マッパー９７.マッパー９７_プログラム変更チェック()
            Case 101 : Return Mapper101Checksums.Mapper101CheckProgramChange()
            Case 113 : Return Mapper113Checksums.Mapper113CheckProgramChange()
            Case 118 : Return Mapper118Checksums.Mapper118CheckProgramChange()
            Case 119 : Return Mapper119Checksums.Mapper119CheckProgramChange()
            Case 180 : Return Mapper180.CheckProgramChange()
            Case 184 : Return Mapper184.CheckProgramChange()
            Case 185 : Return Mapper185.CheckProgramChange()
            Case 187 : Return Mapper187Patches.CheckProgramChange()
            Case 188 : Return マッパー１８８.マッパー１８８_プログラム変更チェック()
        End Select
        ' Unlisted mappers return 0, so they count as supported with no patch applied.
        Return 0
    End Function

End Class
