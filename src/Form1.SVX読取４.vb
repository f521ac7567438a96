' Builds a combined image in WRKデータ from the saved slots of the SVX file beside the current NES
' file, then optionally writes that image out as a new NES file. It first writes a fixed byte
' sequence at an address taken from the end of PRGデータ. It then reads the NES file's last PRG bank
' and one CHR bank, and lets the user pick slots through the SVX選択リスト４ dialog. Each picked slot is
' read field by field from the SVX stream into SVX_MEM, SVX_BAK and optionally SVX_VRM, then
' copied into consecutive 8 KB pages of WRKデータ. A directory block, SVX_TOP, collects the per-slot
' page numbers, pointers and register bytes, and is placed at 0x76000 together with the colour
' settings.
Option Strict Off

Imports System.IO

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Returns -1 when there is no SVX file, no saved slot or no selection, or no room in the
    ''' backup, and 0 otherwise.
    ''' </summary>
    Private Function SVXファイル読取４(ByVal ファイル名 As String) As Integer
        Dim IP0, IP1, IP2, VY, VP, VA, VX As Byte
        Dim 選択件数 As Integer
        Dim SVXファイル, NESファイル, 出力ファイル As FileStream
        Dim 変数, BIOS_PAG計 As Integer
        Dim 全ゲーム数, 読取CHRサイズ, ROM設定桁 As Integer
        Dim NESヘッダ() As Byte
        Dim 読取PRGサイズ As Integer
        Dim NESファイル名 As String
        Dim ヘッダ１６バイト(), ヘッダ１６() As Byte
        Dim 配列要素 As Integer
        Dim PAG0, PAG1, PAG2, PAG3 As Integer
        Dim 再生開始位置, CHR記録SW, SET_POS As Integer
        Dim 読取データ(16383) As Byte
        ' Page counter in 8 KB units: page n starts at WRKデータ offset n * 0x2000, so the first slot
        ' lands at 32 * 0x2000 = 0x40000.
        Dim 書込ページ As Integer = 32
        Dim SVXファイル名 As String
        Dim ファイル識別, クラス As Integer
        Dim バッファ() As Byte
        Dim R_H, VV44, VV45, VV46, VV47, W0, W1, W2, W3, W4, W5, W6, W7, AA44, AA45 As Byte

        Dim SVX_BIOS_PAG値() As Byte = New Byte(9) {1, 2, 3, 4, 5, 6, 7, 8, 9, 0}
        Dim 表示文字(320) As Byte
        Dim 先頭バイト(10) As Byte
        Dim 末尾バイト１(10) As Byte
        Dim 末尾バイト２(10) As Byte

        選択件数 = 0
        CHR記録SW = 0
        PAG0 = 0
        PAG1 = 0
        PAG2 = 0
        PAG3 = 0

        ' When FROM_CHRサイズ is zero, each slot also carries 8 KB of SVX_VRM data and takes three
        ' pages instead of two.
        If FROM_CHRサイズ = 0 Then CHR記録SW = 1

        旧アドレス1 = PRGデータ(PRGサイズ - 4)
        旧アドレス2 = PRGデータ(PRGサイズ - 3)

        再生開始位置 = &H70000 + 旧アドレス1 + (旧アドレス2 * &H100)
        ' The target is 0x70000 plus the little-endian word in the fourth- and third-last PRG
        ' bytes; for bytes 00 E0 it is 0x70000 + 0xE000 = 0x7E000. Thirteen fixed bytes overwrite
        ' WRKデータ there.
        WRKデータ(再生開始位置 + 0) = &HA9
        WRKデータ(再生開始位置 + 1) = &H7
        WRKデータ(再生開始位置 + 2) = &H8D

        WRKデータ(再生開始位置 + 3) = &H0
        WRKデータ(再生開始位置 + 4) = &H80

        WRKデータ(再生開始位置 + 5) = &HA9
        WRKデータ(再生開始位置 + 6) = &H3B
        WRKデータ(再生開始位置 + 7) = &H8D

        WRKデータ(再生開始位置 + 8) = &H1
        WRKデータ(再生開始位置 + 9) = &H80
        WRKデータ(再生開始位置 + 10) = &H4C

        WRKデータ(再生開始位置 + 11) = &H0
        WRKデータ(再生開始位置 + 12) = &HB4


        If FROM_CHRサイズ = 0 Then CHR記録SW = 1

        バッファ = New Byte(7) {&H6C, &HFE, &HFE, &HFE, &HFE, &H7C, &H38, &H10}

        ' Clears 8 KB of the menu field and places one 8-byte glyph at offset 4096 + 16 = 4112.
        MemSet(FieldDefinitions.メニュー, 0, 8192)

        MemCopy2(バッファ, 0, FieldDefinitions.メニュー, 4096 + 16, 8)

        For 変数 = 0 To 10 - 1
            dsp_ptr(変数) = 0
        Next 変数

        MemSet(表示文字, 36, 320)

        ' Mid keeps all but the last three characters, so "game.nes" becomes "game.SVX".
        SVXファイル名 = Mid(フルファイル名, 1, フルファイル名.Length - 3) & "SVX"
        SVXモードSW = 0
        If System.IO.File.Exists(SVXファイル名) = False Then
            MsgBox("「" + SVXファイル名 + "」がありません")
            Return -1
        End If

        FieldDefinitions.SVX_RTN4 = My.Resources.SVX_RTN4
        FieldDefinitions.SVX_SUB4 = My.Resources.SVX_SUB4
        FieldDefinitions.SVX_CHR = My.Resources.SVX_CHR

        SVXファイル = New FileStream(SVXファイル名, FileMode.Open, FileAccess.Read)
        SVX_HDL = SVXファイル

        ' The second read of each pair also starts at index 0, so SVX_HDR ends up holding file
        ' bytes 16 to 255 while the stream moves to 256. The pair into SVX_CMT_REC advances
        ' another 256 bytes in the same way.
        SVXファイル.Read(SVX_HDR, 0, 16)
        SVXファイル.Read(SVX_HDR, 0, 240)
        SVXファイル.Read(SVX_CMT_REC, 0, 6)
        SVXファイル.Read(SVX_CMT_REC, 0, 250)

        ファイル識別 = 0
        ' Each of the ten 24-byte header entries begins with a 3-byte little-endian file offset,
        ' so 00 10 02 gives 0x021000; a zero offset counts as an empty slot.
        For 配列要素 = 0 To 10 - 1
            再生開始位置 = SVX_HDR(配列要素 * 24 + 0) + (SVX_HDR(配列要素 * 24 + 1) * 256) + (SVX_HDR(配列要素 * 24 + 2) * 256 * 256)
            If 再生開始位置 = 0 Then
            Else : ファイル識別 = ファイル識別 + 1
            End If
        Next 配列要素
        If ファイル識別 = 0 Then
            MsgBox("SVXでの保存は１件もありません")
            SVXファイル.Close()
            SVXファイル.Dispose()
            Return -1
        End If

        ReDim NESヘッダ(15)
        NESファイル名 = Mid(フルファイル名, 1, フルファイル名.Length - 3) & "NES"
        NESファイル = New FileStream(NESファイル名, FileMode.Open, FileAccess.Read)
        ' Header bytes 4 and 5 count PRG in 16 KB units and CHR in 8 KB units, so a 4 in byte 4
        ' gives 4 << 14 = 65536 PRG bytes.
        NESファイル.Read(NESヘッダ, 0, 16)
        クラス = NESヘッダ(4) : 読取PRGサイズ = クラス << 14
        クラス = NESヘッダ(5) : 読取CHRサイズ = クラス << 13

        ' The stream is already past the 16-byte header, so this seek lands on the last 16 KB PRG
        ' bank. Its first half goes into NES_CHR and its second half into NES_PRG.
        NESファイル.Seek(読取PRGサイズ - 16384, SeekOrigin.Current)
        NESファイル.Read(NES_CHR, 0, 8192)


        NESファイル.Read(NES_PRG, 0, 8192)

        ROM設定桁 = NES_PRG(2)
        全ゲーム数 = NES_PRG(3)


        ' After the PRG reads the stream sits at the start of CHR data, so skipping 全ゲーム数 8 KB
        ' banks reads the bank indexed by byte 3 of NES_PRG, replacing what NES_CHR held.
        If 読取CHRサイズ <> 0 Then
            NESファイル.Seek(全ゲーム数 * &H2000, SeekOrigin.Current)
            NESファイル.Read(NES_CHR, 0, 8192)
        End If

        ' C000_REC keeps this 8 KB bank until the end of the method. The 256 bytes at NES_PRG
        ' offset 2048 and the 512 bytes at offset 2304 become the menu code and text lists.
        MemCopy2(NES_CHR, 0, C000_REC, 0, 8192)
        MemCopy2(NES_PRG, 2048, MNU_COD_LST, 0, 256)
        ReDim MNU_KNJ_LST_BIN(511)
        MemCopy2(NES_PRG, 2304, MNU_KNJ_LST_BIN, 0, 512)

        ' Code page 932 is Shift_JIS, so one menu character may take one or two bytes.
        MNU_KNJ_LST = System.Text.Encoding.GetEncoding(932).GetString(MNU_KNJ_LST_BIN)

        NESファイル.Close()

        NESファイル.Dispose()

        ' The flags are cleared before the dialog, so any slot it does not set to 1 counts as
        ' unselected.
        For 変数 = 0 To 10 - 1
            SelectedSvxFlags(変数 + 0) = 0
        Next 変数

        MemSet(SVX_TOP, &H0, 8192)

        SVX選択リスト４.ShowDialog()
        SVX選択リスト４.Dispose()

        ファイル識別 = 0
        For 変数 = 0 To 10 - 1
            If SelectedSvxFlags(変数) = 1 Then ファイル識別 = ファイル識別 + 1
        Next 変数
        If ファイル識別 = 0 Then
            MsgBox("SVXでの保存は１件もありません")
            SVXファイル.Close()
            SVXファイル.Dispose()
            Return -1
        End If

        ' Counts the 8 KB pages of FROM PRG; SVX_TOP later stores this count minus one, so 0x80000
        ' bytes gives 64 and then 63.
        BIOS_PAG計 = FROM_PRGサイズ \ 8192
        書込ページ = 32
        選択件数 = 0

        For 配列要素 = 0 To 10 - 1
            再生開始位置 = SVX_HDR(配列要素 * 24 + 0) + (SVX_HDR(配列要素 * 24 + 1) * 256) + (SVX_HDR(配列要素 * 24 + 2) * 256 * 256)

            If SelectedSvxFlags(配列要素) = 0 Then
                dsp_ptr(配列要素) = 0
                MemCopy2(SVX_BIOS_PAG値, 配列要素, 表示文字, 配列要素 * 32 + 2, 1)

            Else : 選択件数 = 選択件数 + 1
                ' dsp_ptr keeps the first page of each selected slot and 0 for the others; it
                ' later becomes row 36 of the SVX_TOP table.
                dsp_ptr(配列要素) = 書込ページ  '' ここで飛び先を格納

                MemCopy2(SVX_BIOS_PAG値, 配列要素, 表示文字, 配列要素 * 32 + 2, 1)
                MemCopy2(SVX_HDR, 配列要素 * 24 + 8, 表示文字, 配列要素 * 32 + 4, 8)
                MemCopy2(SVX_HDR, 配列要素 * 24 + 8 + 8, 表示文字, 配列要素 * 32 + 4 + 9, 8)

                MemSet(SVX_MEM, &H0, 8192)
                MemSet(SVX_VRM, &HFF, 8192)

                ' Every field of the slot depends on the stream position reached by these seeks
                ' and reads, so changing any length shifts all later fields.
                SVXファイル.Seek(再生開始位置, SeekOrigin.Begin)

                SVXファイル.Seek(256, SeekOrigin.Current)
                SVXファイル.Read(読取データ, 0, 2048)

                ' Bytes 652-653 fill SVX_MEM 0-1, and bytes 616, 617, 618, 620 and 621 fill 2, 3,
                ' 6, 4 and 5. Only SVX_MEM(2) and (3) are used again, through IP2 and VA.
                MemCopy2(読取データ, 652, SVX_MEM, 0, 2)
                MemCopy2(読取データ, 616, SVX_MEM, 2, 1)
                MemCopy2(読取データ, 617, SVX_MEM, 3, 1)
                MemCopy2(読取データ, 618, SVX_MEM, 6, 1)
                MemCopy2(読取データ, 620, SVX_MEM, 4, 1)
                MemCopy2(読取データ, 621, SVX_MEM, 5, 1)


                IP0 = SVX_MEM(0)
                ''IP -- Instruction Pointer
                IP1 = SVX_MEM(1)

                IP2 = SVX_MEM(2)
                VA = SVX_MEM(3)
                VX = SVX_MEM(4)
                VY = SVX_MEM(5)
                VP = SVX_MEM(6)

                Debug.WriteLine("IP:" & Hex(SVX_MEM(1)) & Hex(SVX_MEM(0)) & " A:" & Hex(SVX_MEM(2)) & " X:" & Hex(SVX_MEM(3)) + " Y:" & Hex(SVX_MEM(4)) + " F:" & Hex(SVX_MEM(5)) + " S:" & Hex(SVX_MEM(6)))

                AA44 = 読取データ(660)
                AA45 = 読取データ(661)

                ' Maps 72 to 0 and 86 to 1; any other value is stored unchanged at SVX_MEM(261).
                R_H = 読取データ(126)
                If R_H = 72 Then R_H = 0
                If R_H = 86 Then R_H = 1

                VV44 = 読取データ(664)
                VV45 = 読取データ(665)
                VV46 = 読取データ(666)
                VV47 = 読取データ(667)

                W0 = 読取データ(672)
                W1 = 読取データ(673)
                W2 = 読取データ(674)
                W3 = 読取データ(675)
                W4 = 読取データ(676)
                W5 = 読取データ(677)
                W6 = 読取データ(678)
                W7 = 読取データ(679)

                SVX_MEM(4 * 64 + 5) = R_H

                ' Masking with 0x7F drops the top bit, so 0x85 becomes 0x05. SVX_TOP has 16-byte
                ' rows at 4096 + 16 * row with one column per slot, and rows 40 to 42 take the
                ' first three of these bytes.
                SVX_MEM(4 * 64 + 20 + 0) = VV44 And &H7F
                SVX_MEM(4 * 64 + 20 + 1) = VV45 And &H7F
                SVX_MEM(4 * 64 + 20 + 2) = VV46 And &H7F
                SVX_MEM(4 * 64 + 20 + 3) = VV47 And &H7F

                SVX_TOP(4 * 1024 + 16 * 40 + 0 + 配列要素) = SVX_MEM(4 * 64 + 20)
                SVX_TOP(4 * 1024 + 16 * 41 + 0 + 配列要素) = SVX_MEM(4 * 64 + 21)
                SVX_TOP(4 * 1024 + 16 * 42 + 0 + 配列要素) = SVX_MEM(4 * 64 + 22)

                Debug.WriteLine(配列要素 + 1 & " 5114: " & Hex(SVX_MEM(4 * 64 + 20)) & " 5115: " & Hex(SVX_MEM(4 * 64 + 21)) & "  5116: " & Hex(SVX_MEM(4 * 64 + 22)) & " 5117: " & Hex(SVX_MEM(4 * 64 + 23)))

                ' Rows 43 and 44 take the bytes from 660 and 661, which are also kept at SVX_MEM
                ' 280-281.
                SVX_MEM(4 * 64 + 24 + 0) = AA44
                SVX_MEM(4 * 64 + 24 + 1) = AA45
                SVX_TOP(4 * 1024 + 16 * 43 + 0 + 配列要素) = SVX_MEM(4 * 64 + 24 + 0)
                SVX_TOP(4 * 1024 + 16 * 44 + 0 + 配列要素) = SVX_MEM(4 * 64 + 24 + 1)

                SVX_MEM(4 * 64 + 32 + 0) = W0
                SVX_MEM(4 * 64 + 32 + 1) = W1
                SVX_MEM(4 * 64 + 32 + 2) = W2
                SVX_MEM(4 * 64 + 32 + 3) = W3
                SVX_MEM(4 * 64 + 32 + 4) = W4
                SVX_MEM(4 * 64 + 32 + 5) = W5
                SVX_MEM(4 * 64 + 32 + 6) = W6
                SVX_MEM(4 * 64 + 32 + 7) = W7

                Debug.WriteLine(配列要素 + 1 & " 8000: " & Hex(SVX_MEM(4 * 64 + 24 + 0)) & " 8001:" & Hex(SVX_MEM(4 * 64 + 24 + 1)))

                ' The next 2048 bytes fill SVX_MEM 2048-4095. After 256 bytes are skipped, only
                ' the first 32 bytes of the 1024-byte and 1536-byte blocks are kept, at 128 and
                ' 160.
                SVXファイル.Read(読取データ, 0, 2048)
                MemCopy2(読取データ, 0, SVX_MEM, 2048, 2048)
                SVXファイル.Seek(256, SeekOrigin.Current)
                SVXファイル.Read(読取データ, 0, 1024)
                MemCopy2(読取データ, 0, SVX_MEM, 128, 32)
                Debug.WriteLine(配列要素 + 1 & " 2000:" & Hex(SVX_MEM(128)))
                SVXファイル.Read(読取データ, 0, 1536)
                MemCopy2(読取データ, 0, SVX_MEM, 160, 32)
                SVXファイル.Seek(1024, SeekOrigin.Current)
                ' The 8 KB block is read only in CHR-recording mode, so the stream position of
                ' every later block depends on CHR記録SW.
                If CHR記録SW = 1 Then
                    SVXファイル.Read(読取データ, 0, 8192)
                    MemCopy2(読取データ, 0, SVX_VRM, 0, 8192)
                End If
                SVXファイル.Read(読取データ, 0, 4096)
                MemCopy2(読取データ, 0, SVX_MEM, 4096, 4096)

                PAG0 = SVX_VRM_CHK(0)
                PAG1 = SVX_VRM_CHK(1)
                PAG2 = SVX_VRM_CHK(2)
                PAG3 = SVX_VRM_CHK(3)
                Debug.WriteLine(配列要素 + 1 & " PAG: " & PAG0 & "," & PAG1 & "," & PAG2 & "," & PAG3)

                ' This 256-byte block supplies 32 bytes at SVX_MEM 224. The 12288-byte block after
                ' it is read whole, and its bytes 0x1000 to 0x2FFF become SVX_BAK.
                SVXファイル.Read(読取データ, 0, 256)
                MemCopy2(読取データ, 0, SVX_MEM, 224, 32)
                SVXファイル.Read(読取データ, 0, 12288)

                先頭バイト(配列要素) = SVX_MEM(256)
                末尾バイト１(配列要素) = 読取データ(4088)
                末尾バイト２(配列要素) = 読取データ(4089)

                Debug.WriteLine(配列要素 + 1 & " H/V:" & Hex(SVX_MEM(4 * 64 + 5)))
                Debug.WriteLine(配列要素 + 1 & " CHR-20 :" & Hex(SVX_MEM(4 * 64 + 32 + 0)) & " " & Hex(SVX_MEM(4 * 64 + 32 + 1)) & " " & Hex(SVX_MEM(4 * 64 + 32 + 2)) & " " & Hex(SVX_MEM(4 * 64 + 32 + 3)))
                Debug.WriteLine(配列要素 + 1 & " CHR-24 :" & Hex(SVX_MEM(4 * 64 + 32 + 4)) & " " & Hex(SVX_MEM(4 * 64 + 32 + 5)) & " " & Hex(SVX_MEM(4 * 64 + 32 + 6)) & " " & Hex(SVX_MEM(4 * 64 + 32 + 7)))
                Debug.WriteLine(配列要素 + 1 & " CHR-28 :" & Hex(SVX_MEM(4 * 64 + 32 + 8)) & " " & Hex(SVX_MEM(4 * 64 + 32 + 9)) & " " & Hex(SVX_MEM(4 * 64 + 32 + 10)) & " " & Hex(SVX_MEM(4 * 64 + 32 + 11)))

                MemCopy2(読取データ, &H1000, SVX_BAK, 0, 8192)

                ロードＦＬＤ("SVX_SUB4", FieldDefinitions.SVX_SUB4)
                ''ファイルを読みとって配列に収める
                FieldDefinitions.SVX_SUB4(4) = VA
                ' After SVX_SUB4 is reloaded for this slot, byte 4 takes SVX_MEM(3) and byte 6
                ' takes SVX_MEM(2), so each slot gets its own 8-byte copy.
                FieldDefinitions.SVX_SUB4(6) = IP2

                ' A negative result ends the whole method with -1, and slots written before this
                ' one stay in WRKデータ.
                SET_POS = SVX_バックアップ空領域チェック()
                If SET_POS < 0 Then
                    MsgBox("SVXのバックアップに空領域がありません")
                    SVXファイル.Close()
                    SVXファイル.Dispose()
                    Return -1
                End If
                Debug.WriteLine(配列要素 + 1 & " BACK-POS:" & Hex(SET_POS + &H6000))

                ' Row 38 holds two bytes per slot, storing SET_POS + 0x6000 little-endian; SET_POS
                ' 0x1F40 gives 0x40 and 0x7F.
                SVX_TOP(4 * 1024 + 16 * 38 + 配列要素 * 2 + 0) = SET_POS And &HFF
                SVX_TOP(4 * 1024 + 16 * 38 + 配列要素 * 2 + 1) = ((SET_POS >> 8) And &HFF) + &H60

                ' Pages per slot, in order: SVX_MEM, then SVX_BAK with the eight SVX_SUB4 bytes
                ' inserted at SET_POS, then SVX_VRM when recorded. The insertion needs SET_POS
                ' from the check and must precede the SVX_BAK copy. Three slots with CHR recorded
                ' start at pages 32, 35 and 38.
                MemCopy2(SVX_MEM, 0, WRKデータ, &H2000 * (書込ページ + 0), &H2000)
                MemCopy2(FieldDefinitions.SVX_SUB4, 0, SVX_BAK, SET_POS, 8)

                MemCopy2(SVX_BAK, 0, WRKデータ, &H2000 * (書込ページ + 1), &H2000)
                If CHR記録SW = 1 Then MemCopy2(SVX_VRM, 0, WRKデータ, &H2000 * (書込ページ + 2), &H2000)
                If CHR記録SW = 0 Then
                    書込ページ = 書込ページ + 2
                Else : 書込ページ = 書込ページ + 3
                End If
            End If
        Next 配列要素

        ロードＦＬＤ("SVX_RTN4", FieldDefinitions.SVX_RTN4)

        For 変数 = 0 To 320 - 1
            If 表示文字(変数) = &H24 Then
            ElseIf 表示文字(変数) = &H2F Then
                表示文字(変数) = &H26
            ElseIf 表示文字(変数) = &H3A Then
                表示文字(変数) = &H27
            ElseIf (表示文字(変数) And &H30) = &H30 Then
                表示文字(変数) = 表示文字(変数) And &HF
            End If
        Next 変数

        ' In row 48, byte 1 is the CHR mode, byte 2 the selected count, byte 3 the extra 8 KB CHR
        ' banks and byte 4 the last FROM PRG page. For example, CHRサイズ 0x40000 gives 31 in byte 3.
        ' SVX_RTN4 fills 3072 bytes from offset 5120.
        MemCopy2(dsp_ptr, 0, SVX_TOP, 4 * 1024 + 16 * 36, 10)
        MemCopy2(FieldDefinitions.SVX_RTN4, 0, SVX_TOP, 5 * 1024, 3072)
        SVX_TOP(4 * 1024 + 16 * 48 + 1) = CHR記録SW
        SVX_TOP(4 * 1024 + 16 * 48 + 2) = 選択件数

        SVX_TOP(4 * 1024 + 16 * 48 + 3) = (CHRサイズ - 8192) \ 8192
        SVX_TOP(4 * 1024 + 16 * 48 + 4) = BIOS_PAG計 - 1

        ' Byte 2 of each of the first ten 64-byte blocks of SVX_TOP gets one SVX_MNU_ID byte.
        For 変数 = 0 To 10 - 1
            SVX_TOP(変数 * 64 + 2) = SVX_MNU_ID(変数 + 0)
        Next 変数

        ' The CHR bank read from the NES file goes to the last 8 KB of CHRデータ (0x3E000 to 0x3FFFF)
        ' when no VRAM is recorded, and to WRKデータ at 0x74000 otherwise.
        If CHR記録SW = 0 Then MemCopy2(C000_REC, 0, CHRデータ, &H3E000 + 0, &H2000)
        If CHR記録SW = 1 Then MemCopy2(C000_REC, 0, WRKデータ, &H74000 + 0, &H2000)


        MemCopy2(SVX_TOP, 0, WRKデータ, &H76000 + 0, &H2000)

        ' Empty colour boxes default to "0C" and "20". CByte parses the text as hexadecimal, so
        ' text that is not a hex number up to FF throws. The text colour fills three consecutive
        ' bytes.
        If ユーザ設定.背景色番号.Text = "" Then ユーザ設定.背景色番号.Text = "0C"
        If ユーザ設定.文字色番号.Text = "" Then ユーザ設定.文字色番号.Text = "20"
        WRKデータ(&H77FEC + 0) = CByte("&H" + ユーザ設定.背景色番号.Text)
        WRKデータ(&H77FED + 0) = CByte("&H" + ユーザ設定.文字色番号.Text)
        WRKデータ(&H77FEE + 0) = CByte("&H" + ユーザ設定.文字色番号.Text)
        WRKデータ(&H77FEF + 0) = CByte("&H" + ユーザ設定.文字色番号.Text)

        ' SVX_MNU_ID bytes 10 to 21 fill 0x77FE0 to 0x77FEB, directly before the four colour
        ' bytes.
        MemCopy2(SVX_MNU_ID, 10, WRKデータ, &H77FE0 + 0, 16 - 4)

        SVXファイル.Close()

        SVXファイル.Dispose()

        ''  ＮＥＳに書き出す場合
        If NES出力フラグ = 0 Then
            ' With NES出力フラグ 0 the result stays only in WRKデータ and CHRデータ.
            Return 0
        Else

            出力ファイル = New FileStream(SVXファイル名 + ".NES", FileMode.Create, FileAccess.Write)

            ヘッダ１６バイト = New Byte(15) {78, 69, 83, 26, 32, 32, 66, 0, 0, 0, 0, 0, 0, 0, 0, 0}

            ヘッダ１６ = New Byte(15) {78, 69, 83, 26, 32, 0, 66, 0, 0, 0, 0, 0, 0, 0, 0, 0}


            ' The two headers differ only in byte 5. By the shift rule used when reading, 32 in
            ' byte 4 gives 0x80000 PRG bytes and 32 in byte 5 gives 0x40000 CHR bytes, which match
            ' the write lengths; a zero CHRサイズ selects byte 5 = 0, and then no CHR is written.
            If CHRサイズ = 0 Then ヘッダ１６バイト = ヘッダ１６
            出力ファイル.Write(ヘッダ１６バイト, 0, 16)
            出力ファイル.Write(WRKデータ, 0, &H80000)

            If CHRサイズ <> 0 Then 出力ファイル.Write(CHRデータ, 0, &H40000)
            出力ファイル.Close()

            出力ファイル.Dispose()


            ' The output name appends ".NES" to the SVX name, so the file is named like
            ' "game.SVX.NES".
            MsgBox("NESファイルの書き込みが終わりました" + vbCrLf + SVXファイル名 + ".NES")
            Return 0
        End If
    End Function

End Class
