' Reads the SVX save file that sits beside the loaded NES image and lets the user choose from ten
' save slots. Each chosen slot's captured memory, backup RAM and, when the source has no CHR ROM,
' its pattern data are copied into consecutive free 8 KB banks of WRKデータ. SVXファイル読取 drives the
' whole flow and calls the three helpers, which work on the shared form-level buffers SVX_MEM,
' SVX_BAK and WRKデータ, so each slot's buffers must be filled before the checks run. After the slot
' loop, a menu bank assembled in SVX_TOP goes into the last PRG bank. When NES出力フラグ is nonzero, a
' new image file is written.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Packs the selected SVX slots into free PRG banks, builds the menu bank, and optionally
    ''' writes a new file. It returns -1 when the SVX file is missing, no slot is saved or
    ''' selected, or there is no room for a slot, and 0 otherwise.
    ''' </summary>
    Private Function SVXファイル読取(ファイル名 As String) As Integer
        ' Scratch buffer reused for every read from the SVX file; the largest single read is
        ' &H3000 bytes, so 16 KB is enough.
        Dim cmtrec As Byte() = New Byte(&H4000 - 1) {}
        ' Later becomes the index of the next free 8 KB PRG bank; the initial 40 is overwritten
        ' before any use.
        Dim cmtreccnt As Integer = 40

        Dim svxhdl As FileStream
        Dim nes_hdl As FileStream
        Dim svx_file As String
        Dim nes_file As String

        Dim svx_usd As Integer, p As Integer, i As Integer
        Dim v As Byte()

        Dim hdr As Byte()
        Dim clutid As Byte, adrsnl As Byte, adrsnm As Byte, adrsvl As Byte, adrsvm As Byte
        Dim addr_L As Byte
        Dim addr_M As Byte
        Dim i_x As Integer, i_y As Integer, i_z As Integer
        Dim fin_W As Integer, pg1 As Integer, pg2 As Integer, pg3 As Integer, chr_pg As Integer
        Dim svx_IP_H As Byte, svx_pg1 As Byte, svx_pg2 As Byte
        Dim chrlog As Integer, sub_sta As Integer
        Dim tmp_PRG As Byte()

        ' v maps slot index 0 to 9 onto the byte written at offset 2 of that slot's 32-byte klst
        ' entry, so slot 9 gets 0.
        Dim tmp_SUB As Byte() = New Byte(9) {}
        tmp_SUB(0) = &H1
        tmp_SUB(1) = &H2
        tmp_SUB(2) = &H3
        tmp_SUB(3) = &H4
        tmp_SUB(4) = &H5
        tmp_SUB(5) = &H6
        tmp_SUB(6) = &H7
        tmp_SUB(7) = &H8
        tmp_SUB(8) = &H9
        tmp_SUB(9) = &H0
        v = tmp_SUB
        Dim klst As Byte()
        ' Ten 32-byte name entries, 320 bytes used; &H24 is the filler that the later conversion
        ' loop leaves unchanged.
        klst = New Byte(321 - 1) {}
        Dim svx_rec As Byte()
        Dim ip_l_lst As Byte()
        Dim ip_h_lst As Byte()
        svx_rec = New Byte(10) {}
        ip_l_lst = New Byte(10) {}
        ip_h_lst = New Byte(10) {}
        Dim BackUpPgm As Byte()
        BackUpPgm = New Byte(&H40) {}
        svx_usd = 0
        chrlog = 0
        ' With no CHR ROM in the source, each slot needs a third bank for its 8 KB of pattern
        ' data, which changes the bank budget below.
        If FROM_CHRサイズ = 0 Then chrlog = 1
        tmp_SUB = New Byte(7) {}
        tmp_SUB(0) = &H6C
        tmp_SUB(1) = &HFE
        tmp_SUB(2) = &HFE
        tmp_SUB(3) = &HFE
        tmp_SUB(4) = &HFE
        tmp_SUB(5) = &H7C
        tmp_SUB(6) = &H38
        tmp_SUB(7) = &H10
        tmp_PRG = tmp_SUB

        MemSet(FieldDefinitions.メニュー, 0, &H2000)
        MemCopy2(tmp_PRG, 0, FieldDefinitions.メニュー, &H1010, 8)
        For i = 0 To 10 - 1
            dsp_ptr(i) = 0
        Next

        MemSet(klst, &H24, 320)

        ' Swaps the last three characters of the loaded path, e.g. "GAME.NES" becomes "GAME.SVX".
        svx_file = Mid(フルファイル名, 1, フルファイル名.Length - 3) & "SVX"
        SVXモードSW = 0
        If File.Exists(svx_file) = False Then
            MsgBox("「" & svx_file & "」がありません")
            Return -1
        End If

        FieldDefinitions.SVX_RTN = My.Resources.SVX_RTN
        FieldDefinitions.SVX_SUB = My.Resources.SVX_SUB
        FieldDefinitions.SVX_CHR = My.Resources.SVX_CHR

        svxhdl = New FileStream(svx_file, FileMode.Open, FileAccess.Read)
        SVX_HDL = svxhdl
        ' After these four reads SVX_HDR holds the 240 bytes that follow the first 16, and the
        ' stream sits at offset 512.
        svxhdl.Read(SVX_HDR, 0, 16)
        svxhdl.Read(SVX_HDR, 0, 240)
        svxhdl.Read(SVX_CMT_REC, 0, 6)
        svxhdl.Read(SVX_CMT_REC, 0, 250)
        svx_usd = 0
        For i = 0 To 10 - 1
            ' Each slot has a 24-byte header record whose first three bytes are a little-endian
            ' file offset; e.g. 00 12 00 gives &H1200, and zero marks an empty slot.
            fin_W = SVX_HDR(i * 24 + 0) + SVX_HDR(i * 24 + 1) * 256 + SVX_HDR(i * 24 + 2) * 256 * 256
            If fin_W = 0 Then
            Else
                svx_usd += 1
            End If
        Next

        If svx_usd = 0 Then
            MsgBox("SVXでの保存は１件もありません")
            svxhdl.Close()
            svxhdl.Dispose()
            Return -1
        End If

        hdr = New Byte(&H10 - 1) {}
        nes_file = Mid(フルファイル名, 1, フルファイル名.Length - 3) & "NES"
        nes_hdl = New FileStream(nes_file, FileMode.Open, FileAccess.Read)
        nes_hdl.Read(hdr, 0, &H10)
        ' iNES header byte 4 counts 16 KB PRG units and byte 5 counts 8 KB CHR units; e.g. 8 PRG
        ' units gives pg2 = &H20000.
        p = hdr(&H4)
        pg2 = p << 14
        p = hdr(&H5)
        pg3 = p << 13
        ' From offset 16, skipping pg2 - &H4000 reaches the last 16 KB of PRG, so NES_CHR gets the
        ' second-to-last 8 KB and NES_PRG the final 8 KB.
        nes_hdl.Seek(pg2 - &H4000, SeekOrigin.Current)
        nes_hdl.Read(NES_CHR, 0, 8192)
        nes_hdl.Read(NES_PRG, 0, 8192)
        pg1 = NES_PRG(2)
        chr_pg = NES_PRG(3)
        ' With CHR ROM present, the stream now sits at the start of CHR, and skipping chr_pg banks
        ' puts that CHR bank into NES_CHR.
        If pg3 <> 0 Then
            nes_hdl.Seek(chr_pg * 8192, SeekOrigin.Current)
            nes_hdl.Read(NES_CHR, 0, 8192)
        End If
        MemCopy2(NES_CHR, 0, C000_REC, 0, &H2000)
        MemCopy2(NES_PRG, &H800, MNU_COD_LST, 0, &H100)
        MNU_KNJ_LST_BIN = New Byte(&H200 - 1) {}
        MemCopy2(NES_PRG, &H900, MNU_KNJ_LST_BIN, 0, &H200)
        ' The 512 bytes of menu text are decoded as code page 932 (Shift-JIS).
        MNU_KNJ_LST = System.Text.Encoding.GetEncoding(932).GetString(MNU_KNJ_LST_BIN)

        nes_hdl.Close()
        nes_hdl.Dispose()

        For i = 0 To 10 - 1
            SelectedSvxFlags(i) = 0
        Next

        MemSet(SVX_TOP, 0, &H2000)
        ' The modal dialog sets SelectedSvxFlags(i) to 1 for each chosen slot, so the count is
        ' rebuilt from those flags.
        SVX選択リスト.ShowDialog()
        SVX選択リスト.Dispose()
        svx_usd = 0
        For i = 0 To 10 - 1
            If SelectedSvxFlags(i) = 1 Then svx_usd += 1
        Next

        If svx_usd = 0 Then
            MsgBox("SVXでの保存は１件もありません")
            svxhdl.Close()
            svxhdl.Dispose()
            Return -1
        End If

        ' p is the number of 8 KB PRG banks. Six banks at the top are reserved, and each slot
        ' takes 2 or 3 below them; e.g. 32 banks, 3 slots, no CHR ROM gives 32-6-9 = 17, so the
        ' slots fill banks 17 to 25.
        p = FROM_PRGサイズ \ &H2000

        If chrlog = 0 Then
            cmtreccnt = p - 6 - svx_usd * 2
        Else
            cmtreccnt = p - 6 - svx_usd * 3
        End If
        If cmtreccnt < 0 Then
            MsgBox("SVXの為のPRG_ROMに空領域がありませんのでタイトル数を減らして下さい")
            svxhdl.Close()
            svxhdl.Dispose()
            Return -1
        End If

        svx_usd = 0
        For i = 0 To 10 - 1
            fin_W = SVX_HDR(i * 24 + 0) + SVX_HDR(i * 24 + 1) * 256 + SVX_HDR(i * 24 + 2) * 256 * 256
            If SelectedSvxFlags(i) = 0 Then
                dsp_ptr(i) = 0
                ' Every slot gets its number byte; selected slots also get the two 8-byte name
                ' fields at offsets 4 and 13, leaving offset 12 as filler.
                MemCopy2(v, i, klst, i * 32 + 2, 1)
            Else
                svx_usd += 1
                ' Records the first bank of this slot for the menu; unselected slots keep 0.
                dsp_ptr(i) = cmtreccnt
                MemCopy2(v, i, klst, i * 32 + 2, 1)
                MemCopy2(SVX_HDR, i * 24 + 8, klst, i * 32 + 4, 8)
                MemCopy2(SVX_HDR, i * 24 + 8 + 8, klst, i * 32 + 4 + 9, 8)
                MemSet(SVX_MEM, 0, &H2000)
                MemSet(SVX_VRM, &HFF, &H2000)
                ' Slot data starts 256 bytes past the header offset, and every later read
                ' continues sequentially, so the order of reads and seeks here must stay as it is.
                svxhdl.Seek(fin_W, SeekOrigin.Begin)
                svxhdl.Seek(&H100, SeekOrigin.Current)
                svxhdl.Read(cmtrec, 0, &H800)
                ' Seven bytes scattered in the first 2 KB block are gathered into SVX_MEM(0) to
                ' SVX_MEM(6), then read back into the locals patched into SVX_SUB below.
                MemCopy2(cmtrec, &H28C, SVX_MEM, 0, &H2)
                MemCopy2(cmtrec, &H268, SVX_MEM, &H2, &H1)
                MemCopy2(cmtrec, &H269, SVX_MEM, 3, &H1)
                MemCopy2(cmtrec, &H26A, SVX_MEM, 6, &H1)
                MemCopy2(cmtrec, &H26C, SVX_MEM, 4, &H1)
                MemCopy2(cmtrec, &H26D, SVX_MEM, 5, &H1)
                clutid = SVX_MEM(0)
                adrsnl = SVX_MEM(1)
                adrsnm = SVX_MEM(2)
                addr_L = SVX_MEM(3)
                addr_M = SVX_MEM(4)
                adrsvl = SVX_MEM(5)
                adrsvm = SVX_MEM(6)
                Debug.WriteLine(Hex(SVX_MEM(0)) & "," & Hex(SVX_MEM(1)) & ",A:" & Hex(SVX_MEM(2)) & "X:" & Hex(SVX_MEM(3)) & "Y*" & Hex(SVX_MEM(4)) & "," & Hex(SVX_MEM(5)) & "," & Hex(SVX_MEM(6)))
                Debug.WriteLine(vbCrLf & (i + 1) & " IP:" & Hex(SVX_MEM(1)) & Hex(SVX_MEM(0)))
                svxhdl.Read(cmtrec, 0, &H800)
                MemCopy2(cmtrec, 0, SVX_MEM, &H800, &H800)

                svxhdl.Seek(&H100, SeekOrigin.Current)
                svxhdl.Read(cmtrec, 0, &H400)
                MemCopy2(cmtrec, 0, SVX_MEM, &H80, &H20)
                Debug.WriteLine((i + 1) & " 2000:" & Hex(SVX_MEM(&H80)))
                svxhdl.Read(cmtrec, 0, &H600)
                MemCopy2(cmtrec, 0, SVX_MEM, &HA0, &H20)
                svxhdl.Seek(&H400, SeekOrigin.Current)
                If chrlog = 1 Then
                    svxhdl.Read(cmtrec, 0, &H2000)
                    MemCopy2(cmtrec, 0, SVX_VRM, 0, &H2000)

                End If

                svxhdl.Read(cmtrec, 0, &H1000)
                MemCopy2(cmtrec, 0, SVX_MEM, &H1000, &H1000)
                i_x = 0
                i_y = 0
                i_z = 0
                pg1 = 0
                ' Counts nonzero bytes in each 1 KB quarter of the block just stored at SVX_MEM
                ' &H1000; the counts only feed debug output.
                i_x = SVX_VRM_CHK(0)
                i_y = SVX_VRM_CHK(1)
                i_z = SVX_VRM_CHK(2)
                pg1 = SVX_VRM_CHK(3)
                Debug.WriteLine((i + 1) & " PAG: " & i_x & "," & i_y & "," & i_z & "," & pg1)

                svxhdl.Read(cmtrec, 0, &H100)
                MemCopy2(cmtrec, 0, SVX_MEM, &HE0, &H20)
                svxhdl.Read(cmtrec, 0, &H3000)
                MemCopy2(cmtrec, 0, SVX_MEM, &HC0, &H20)
                MemCopy2(cmtrec, &H100, SVX_MEM, &H100, &H100)
                svx_rec(i) = SVX_MEM(&H100)
                ' The bytes at &HFF8 and &HFF9 of the &H3000 block are kept per slot and later
                ' matched against a table in NES_PRG.
                ip_l_lst(i) = cmtrec(&HFF8)
                ip_h_lst(i) = cmtrec(&HFF9)

                ' Bytes 20 to 23 of the page copied to SVX_MEM &H100 are patched into SVX_SUB with
                ' bit 7 set, e.g. &H05 becomes &H85.
                sub_sta = SVX_MEM(20 + 256)
                svx_IP_H = SVX_MEM(21 + 256)
                svx_pg1 = SVX_MEM(22 + 256)
                svx_pg2 = SVX_MEM(23 + 256)
                Debug.WriteLine((i + 1) & " h/V:" & Hex(SVX_MEM(5 + 256)))
                Debug.WriteLine((i + 1) & " PB-REX:" & Hex(SVX_MEM(48 + 256)))
                Debug.WriteLine((i + 1) & " CHR-20 :" & Hex(SVX_MEM(32 + 256)) & " " & Hex(SVX_MEM(33 + 256)) & " " & Hex(SVX_MEM(34 + 256)) & " " & Hex(SVX_MEM(35 + 256)))
                Debug.WriteLine((i + 1) & " CHR-24 :" & Hex(SVX_MEM(36 + 256)) & " " & Hex(SVX_MEM(37 + 256)) & " " & Hex(SVX_MEM(38 + 256)) & " " & Hex(SVX_MEM(39 + 256)))
                Debug.WriteLine((i + 1) & " CHR-28 :" & Hex(SVX_MEM(40 + 256)) & " " & Hex(SVX_MEM(41 + 256)) & " " & Hex(SVX_MEM(42 + 256)) & " " & Hex(SVX_MEM(43 + 256)))
                MemCopy2(cmtrec, &HC00, SVX_MEM, &H400, &H400)
                MemCopy2(cmtrec, &H1000, SVX_BAK, 0, &H2000)

                ' Only the slot's first target bank is checked for being entirely &HFF before
                ' anything is written.
                i_x = SVX_FF_CHK(cmtreccnt + 0)
                If i_x <> 0 Then
                    MsgBox("SVXの為のPRG_ROMに空領域がありませんのでタイトル数を減らして下さい")
                    svxhdl.Close()
                    svxhdl.Dispose()
                    Return -1
                End If
                ロードＦＬＤ("SVX_SUB", FieldDefinitions.SVX_SUB)

                FieldDefinitions.SVX_SUB(4) = sub_sta Or &H80
                FieldDefinitions.SVX_SUB(9) = svx_IP_H Or &H80
                FieldDefinitions.SVX_SUB(14) = svx_pg1 Or &H80
                FieldDefinitions.SVX_SUB(19) = svx_pg2 Or &H80
                FieldDefinitions.SVX_SUB(24) = adrsvl
                FieldDefinitions.SVX_SUB(27) = adrsnm
                FieldDefinitions.SVX_SUB(30) = clutid
                FieldDefinitions.SVX_SUB(31) = adrsnl

                ' Returns a 32-byte offset in SVX_BAK, stored little-endian at SVX_MEM &H10 with
                ' &H60 added to the high byte; e.g. &H1FC0 gives &HC0, &H7F.
                i_x = SVX_バックアップ空領域チェック()
                If i_x < 0 Then
                    MsgBox("SVXのバックアップに空領域がありません")
                    svxhdl.Close()
                    svxhdl.Dispose()
                    Return -1
                End If
                SVX_MEM(&H10) = i_x And &HFF
                SVX_MEM(&H11) = ((i_x >> 8) And &HFF) + &H60

                ' Bank layout per slot: n holds SVX_MEM, n+1 holds SVX_BAK with the patched stub
                ' at i_x, and n+2 holds SVX_VRM when chrlog is 1.
                MemCopy2(SVX_MEM, 0, WRKデータ, &H2000 * (cmtreccnt + 0), &H2000)
                MemCopy2(FieldDefinitions.SVX_SUB, 0, SVX_BAK, i_x, &H20)
                MemCopy2(SVX_BAK, 0, WRKデータ, &H2000 * (cmtreccnt + 1), &H2000)

                If chrlog = 1 Then MemCopy2(SVX_VRM, 0, WRKデータ, &H2000 * (cmtreccnt + 2), &H2000)

                If chrlog = 0 Then
                    cmtreccnt += 2
                Else
                    cmtreccnt += 3
                End If
            End If
        Next

        ロードＦＬＤ("SVX_RTN", FieldDefinitions.SVX_RTN)
        ' SVX_SUB as last patched in the loop goes to SVX_TOP &H1000.
        MemCopy2(FieldDefinitions.SVX_SUB, 0, SVX_TOP, &H1000, &H20)
        ' Converts name bytes: &H24 stays, &H2F becomes &H26, &H3A becomes &H27, and any byte with
        ' bits 4 and 5 set keeps only its low nibble, e.g. &H35 becomes 5.
        For i = 0 To 320 - 1
            If klst(i) = &H24 Then
            ElseIf klst(i) = &H2F Then
                klst(i) = &H26
            ElseIf klst(i) = &H3A Then
                klst(i) = &H27
            ElseIf (klst(i) And &H30) = &H30 Then
                klst(i) = klst(i) And &HF
            End If
        Next

        MemCopy2(dsp_ptr, 0, SVX_TOP, &H1240, 10)
        MemCopy2(FieldDefinitions.SVX_RTN, 0, SVX_TOP, &H1400, &HC00)
        ' Menu parameters: chrlog, the selected-slot count, the CHR bank index, and the last PRG
        ' bank index p-1.
        SVX_TOP(&H1301) = chrlog
        SVX_TOP(&H1302) = svx_usd
        SVX_TOP(&H1303) = (CHRサイズ - &H2000) \ &H2000
        SVX_TOP(&H1304) = p - 1
        For i = 0 To 10 - 1
            For pg1 = 0 To 10 - 1
                ' Looks for the slot's saved bytes (high bit cleared) among ten 8-byte entries at
                ' NES_PRG &HE00; the first match copies 28 bytes of the matching 32-byte entry at
                ' &H1000 into the slot's 64-byte menu record.
                If ip_l_lst(i) = NES_PRG(&HE00 + 8 * pg1 + 0) And (ip_h_lst(i) And &H7F) = NES_PRG(&HE00 + 8 * pg1 + 1) Then
                    MemCopy2(NES_PRG, &H1000 + pg1 * 32 + 3, SVX_TOP, i * 64 + 4, 28)
                    Exit For
                End If
            Next

            SVX_TOP(i * 64 + 2) = SVX_MNU_ID(i)
        Next
        ' The saved CHR bank goes to the last CHR bank, or to PRG bank p-2 when there is no CHR
        ' ROM.
        If chrlog = 0 Then MemCopy2(C000_REC, 0, CHRデータ, CHRサイズ - &H2000, &H2000)
        If chrlog = 1 Then MemCopy2(C000_REC, 0, WRKデータ, &H2000 * (p - 2), &H2000)
        MemCopy2(SVX_TOP, 0, WRKデータ, &H2000 * (p - 1), &H2000)
        ' Bank p-3 gets savツール2, then its first 2 KB is overlaid from offset &H1000 of savツール21.
        MemCopy2(FieldDefinitions.savツール2, 0, WRKデータ, FROM_PRGサイズ - &H6000, &H2000)
        MemCopy2(FieldDefinitions.savツール21, &H1000, WRKデータ, FROM_PRGサイズ - &H6000, &H800)
        If FROM_CHRサイズ <> 0 Then
            ' With CHR ROM, 8 KB of savツール21 is appended and CHRサイズ grows by one bank.
            MemCopy2(FieldDefinitions.savツール21, 0, CHRデータ, CHRサイズ, &H2000)
            CHRサイズ += &H2000
        Else
        End If
        If ユーザ設定.背景色番号.Text = "" Then ユーザ設定.背景色番号.Text = "0C"
        If ユーザ設定.文字色番号.Text = "" Then ユーザ設定.文字色番号.Text = "20"
        ' Each colour text is parsed as a hex byte by prefixing "&H"; offset 8172 takes the
        ' background colour and 8173 to 8175 take three copies of the text colour.
        WRKデータ(FROM_PRGサイズ - &H2000 + 8172) = CByte("&H" & ユーザ設定.背景色番号.Text)
        WRKデータ(FROM_PRGサイズ - &H2000 + 8173) = CByte("&H" & ユーザ設定.文字色番号.Text)
        WRKデータ(FROM_PRGサイズ - &H2000 + 8174) = CByte("&H" & ユーザ設定.文字色番号.Text)
        WRKデータ(FROM_PRGサイズ - &H2000 + 8175) = CByte("&H" & ユーザ設定.文字色番号.Text)
        MemCopy2(SVX_MNU_ID, 10, WRKデータ, FROM_PRGサイズ - &H2000 + 8160, &HC)

        svxhdl.Close()
        svxhdl.Dispose()
        If NES出力フラグ = 0 Then Return 0

        ' The output name appends ".NES" to the SVX path, e.g. "GAME.SVX.NES"; FileMode.Create
        ' overwrites an existing file.
        nes_hdl = New FileStream(svx_file & ".NES", FileMode.Create, FileAccess.Write)
        nes_hdl.Write(NESヘダー, 0, 16)
        nes_hdl.Write(WRKデータ, 0, PRGサイズ)
        nes_hdl.Write(CHRデータ, 0, CHRサイズ)
        nes_hdl.Close()
        nes_hdl.Dispose()

        Return 0
    End Function

    ''' <summary>
    ''' Counts nonzero bytes in the 1 KB of SVX_MEM starting at &amp;H1000 + no*&amp;H400; e.g. no =
    ''' 2 scans &amp;H1800 to &amp;H1BFF. rtn_W starts at 0 by default.
    ''' </summary>
    Private Function SVX_VRM_CHK(no As Integer) As Integer

        Dim pg1 As Integer, rtn_W As Integer
        pg1 = 4096 + no * 1024
        For i As Integer = 0 To 1024 - 1
            If (SVX_MEM(pg1 + i) = 0) Or (SVX_MEM(pg1 + i) = 0) Then
            Else
                rtn_W += 1
            End If
        Next

        SVX_VRM_CHK = rtn_W
    End Function

    ''' <summary>
    ''' Returns 0 when all 8192 bytes of bank no in WRKデータ are &amp;HFF, and -1 at the first other
    ''' byte; e.g. bank 3 starts at &amp;H6000.
    ''' </summary>
    Private Function SVX_FF_CHK(no As Integer) As Integer
        Dim st_adrs As Integer

        st_adrs = no * 8192
        For i As Integer = 0 To 1024 * 8 - 1
            If (WRKデータ(st_adrs + i) = &HFF) Then
            Else
                Return -1
            End If
        Next

        Return 0
    End Function

    ''' <summary>
    ''' Scans SVX_BAK in 32-byte steps from &amp;H1FC0 down to 0 and returns the highest offset
    ''' whose block starts with 8D 00 51 or is filled with a single byte value, or -1 when none
    ''' does.
    ''' </summary>
    Private Function SVX_バックアップ空領域チェック() As Integer
        Dim bak_text As Byte() = New Byte(31) {}
        Dim bak_text2 As Byte() = New Byte(31) {}
        Dim bak_text3 As Byte() = New Byte(31) {}
        Dim p As Integer
        MemSet(bak_text, &HFF, &H20)
        MemSet(bak_text2, &H0, &H20)

        For p = &H1FC0 To 0 Step -&H20
            '入力情報の呼出番号が該当するか
            If (SVX_BAK(p) = &H8D) And (SVX_BAK(p + 1) = &H0) And (SVX_BAK(p + 2) = &H51) Then
                Return p
            End If
            '空領域かをチェック
            If MemComp(SVX_BAK, p, bak_text, 0, &H20) = 0 Then
                Return p
            End If
            If MemComp(SVX_BAK, p, bak_text2, 0, &H20) = 0 Then
                Return p
            End If

            Dim q As Byte
            q = SVX_BAK(p)
            MemSet(bak_text3, q, &H20)
            If MemComp(SVX_BAK, p, bak_text3, 0, &H20) = 0 Then
                Return p
            End If
        Next

        Return -1
    End Function

End Class
