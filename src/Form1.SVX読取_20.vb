' Builds a 1 MB ROM image in WRKデータ from a companion SVX save file and writes it out with a
' 16-byte header. It also moves 512-byte blocks between a file and a device through the カメレオン port
' routines. SVXファイル読取_20 reads the SVX header and lets the user pick entries through SVX選択リスト,
' which reports back through SelectedSvxFlags. It then unpacks each chosen entry into 8 KB pages
' starting at page 32, fills a menu table in SVX_TOP, and copies resource routines to fixed
' offsets counted back from FROM_PRGサイズ. DISKSYS_MOD_RTN runs in the middle of that sequence and
' needs the resource fields loaded first.
Imports System.IO

Partial Public Class Form1
    Inherits Form


    ''' <summary>
    ''' Returns 0 after writing the output. Returns -1 when the SVX file is missing, when no entry
    ''' exists, or when none is chosen; the last two paths close the SVX stream before returning.
    ''' </summary>
    Private Function SVXファイル読取_20(ByVal ファイル名 As String) As Integer
        Dim SVX_DATA_HDL As FileStream
        Dim tmp_str As String
        Dim idx1 As Integer
        Dim get_cnt As Integer
        Dim start_bank As Integer
        Dim cur_offset As Integer
        Dim tmp_data1(16383) As Byte
        Dim cur_pag As Integer = 40
        Dim tmp_file_name As String
        Dim hdl_write_temp As FileStream

        Dim NES_OUT_HDL As FileStream
        Dim nes_head() As Byte

        Dim nes_hdr_prgsize As Integer
        Dim get_bank_cnt As Integer

        Dim ch20, ch24, ch28, ch2c, ch30, vsw, vdata As Byte
        Dim chr_sel0, chr_sel1, chr_sel2, chr_sel3 As Byte
        Dim vrm_pag0, vrm_pag1, vrm_pag2, vrm_pag3 As Integer

        Dim tmp_chr(9) As Byte
        tmp_chr(0) = &H1
        tmp_chr(1) = &H2
        tmp_chr(2) = &H3
        tmp_chr(3) = &H4
        tmp_chr(4) = &H5
        tmp_chr(5) = &H6
        tmp_chr(6) = &H7
        tmp_chr(7) = &H8
        tmp_chr(8) = &H9
        tmp_chr(9) = &H0
        Dim cmt_str(320) As Byte
        Dim chr_28_data(10) As Byte
        Dim chr_24_data(10) As Byte
        Dim chr_20_data(10) As Byte

        Dim CHR_PTR_LST(64) As Byte
        Dim vrm_usd As Integer

        Dim usd_idx As Integer

        start_bank = 0
        vrm_usd = 0
        ' vrm_usd is 1 only when FROM_CHRサイズ is 0. It decides whether each entry's 8 KB VRAM block
        ' is read into SVX_VRM, and it is stored in SVX_TOP(4865).
        If FROM_CHRサイズ = 0 Then
            vrm_usd = 1
        End If

        Dim cur_pt(7) As Byte
        cur_pt(0) = &H6C
        cur_pt(1) = &HFE
        cur_pt(2) = &HFE
        cur_pt(3) = &HFE
        cur_pt(4) = &HFE
        cur_pt(5) = &H7C
        cur_pt(6) = &H38
        cur_pt(7) = &H10

        ' The menu area is cleared to 8 KB of zeros and the 8-byte cur_pt pattern is placed at
        ' offset 4112.
        MemSet(FieldDefinitions.メニュー, 0, &H2000)
        MemCopy2(cur_pt, 0, FieldDefinitions.メニュー, 4112, 8)

        For usd_idx = 0 To 9
            dsp_ptr(usd_idx) = 0
        Next

        ' cmt_str holds 32 bytes per entry for 10 entries; &H24 is the blank value that the
        ' conversion loop further down leaves untouched.
        MemSet(cmt_str, &H24, 320)

        ' Swaps the last three characters of the current file name for SVX, e.g. GAME.NES becomes
        ' GAME.SVX; the output name is built from this same string.
        tmp_str = Mid(フルファイル名, 1, フルファイル名.Length - 3) & "SVX"
        SVXモードSW = 0
        If File.Exists(tmp_str) = False Then
            MsgBox("「" & tmp_str & "」がありません")
            Return (-1)
        End If
        FieldDefinitions.SVX_RTN = My.Resources.SVX_RTN
        FieldDefinitions.SVX_SUB = My.Resources.SVX_SUB
        FieldDefinitions.SVX_CHR = My.Resources.SVX_CHR

        SVX_DATA_HDL = New FileStream(tmp_str, FileMode.Open, FileAccess.Read)
        SVX_HDL = SVX_DATA_HDL

        ' The second read of each pair starts again at index 0. So SVX_HDR ends up holding the 240
        ' bytes after the first 16, and SVX_CMT_REC the 250 bytes after the next 6.
        SVX_DATA_HDL.Read(SVX_HDR, 0, 16)
        SVX_DATA_HDL.Read(SVX_HDR, 0, 16 * 15)
        SVX_DATA_HDL.Read(SVX_CMT_REC, 0, 2 * 3)
        SVX_DATA_HDL.Read(SVX_CMT_REC, 0, 50 * 5)

        get_cnt = 0
        For get_bank_cnt = 0 To 10 - 1
            ' Each entry has a 24-byte header record whose first three bytes are a little-endian
            ' file offset, e.g. 00 10 02 gives 0 + 16*256 + 2*65536 = 135168; zero marks an empty
            ' slot.
            cur_offset = SVX_HDR(get_bank_cnt * 24 + 0) + SVX_HDR(get_bank_cnt * 24 + 1) * 256 + SVX_HDR(get_bank_cnt * 24 + 2) * 256 * 256
            If cur_offset = 0 Then
            Else
                get_cnt = get_cnt + 1
            End If
        Next
        If get_cnt = 0 Then
            MsgBox("SVXでの保存は１件もありません")
            SVX_DATA_HDL.Close()
            SVX_DATA_HDL.Dispose()
            Return (-1)
        End If

        Dim USD_ITEM_LST0(15) As Byte
        Dim tmp_wadr(80) As Byte
        Dim tmp_dli_vct(80) As Byte
        Dim tmp_nmi_vct(80) As Byte

        tmp_file_name = Mid(フルファイル名, 1, フルファイル名.Length - 3) & "NES"

        For usd_idx = 0 To 10 - 1
            SelectedSvxFlags(usd_idx) = 0
        Next
        ' Selection flags and SVX_TOP are reset before the dialog, and only flags the dialog
        ' leaves at 1 count as chosen.
        MemSet(SVX_TOP, 0, 1024 * 8)
        SVX選択リスト.ShowDialog()
        SVX選択リスト.Dispose()

        get_cnt = 0
        For usd_idx = 0 To 10 - 1
            If SelectedSvxFlags(usd_idx) = 1 Then
                get_cnt = get_cnt + 1
            End If
        Next
        If get_cnt = 0 Then
            MsgBox("SVXでの保存は１件もありません")
            SVX_DATA_HDL.Close()
            SVX_DATA_HDL.Dispose()
            Return (-1)
        End If

        ' Number of 8 KB banks in the PRG area, e.g. 512 KB gives 64.
        nes_hdr_prgsize = (FROM_PRGサイズ \ (1024 * 8))
        cur_pag = 32
        start_bank = 0
        ' Each chosen entry takes eight 8 KB pages, so the first chosen entry starts at page 32
        ' (byte 262144) and the next at page 40. dsp_ptr keeps that start page per entry, or 0
        ' when the entry is not chosen; pages +6 and +7 are not written here.
        For get_bank_cnt = 0 To 10 - 1
            cur_offset = SVX_HDR(get_bank_cnt * 24 + 0) + SVX_HDR(get_bank_cnt * 24 + 1) * 256 + SVX_HDR(get_bank_cnt * 24 + 2) * 256 * 256
            If SelectedSvxFlags(get_bank_cnt) = 0 Then
                dsp_ptr(get_bank_cnt) = 0
                MemCopy2(tmp_chr, get_bank_cnt, cmt_str, get_bank_cnt * 32 + 2, 1)
            Else
                start_bank = start_bank + 1
                dsp_ptr(get_bank_cnt) = cur_pag
                MemCopy2(tmp_chr, get_bank_cnt, cmt_str, get_bank_cnt * 32 + 2, 1)
                ' Copies two 8-byte fields from header offsets 8 and 16 into the entry's cmt_str
                ' record at +4 and +13, leaving one byte between them.
                MemCopy2(SVX_HDR, get_bank_cnt * 24 + 8, cmt_str, get_bank_cnt * 32 + 4, 8)
                MemCopy2(SVX_HDR, get_bank_cnt * 24 + 8 + 8, cmt_str, get_bank_cnt * 32 + 4 + 8 + 1, 8)
                MemSet(SVX_MEM, 0, 1024 * 8) 'SVXモードのRAMをゼロクリア
                MemSet(SVX_VRM, 255, 1024 * 8) 'VRAMオール255でクリア
                ' Pages +0 to +3 come from four 8 KB blocks at 20736, 28928, 37120 and 45312 past
                ' the entry offset (8192 apart); page +4 comes from the block at 8192.
                SVX_DATA_HDL.Seek(cur_offset + 20736, SeekOrigin.Begin)
                SVX_DATA_HDL.Read(WRKデータ, ((cur_pag + 0) * 1024 * 8), 1024 * 8)
                SVX_DATA_HDL.Seek(cur_offset + 28928, SeekOrigin.Begin)
                SVX_DATA_HDL.Read(WRKデータ, ((cur_pag + 1) * 1024 * 8), 1024 * 8)
                SVX_DATA_HDL.Seek(cur_offset + 37120, SeekOrigin.Begin)
                SVX_DATA_HDL.Read(WRKデータ, ((cur_pag + 2) * 1024 * 8), 1024 * 8)
                SVX_DATA_HDL.Seek(cur_offset + 45312, SeekOrigin.Begin)
                SVX_DATA_HDL.Read(WRKデータ, ((cur_pag + 3) * 1024 * 8), 1024 * 8)
                SVX_DATA_HDL.Seek(cur_offset + (1024 + 1024 * 7), SeekOrigin.Begin)
                SVX_DATA_HDL.Read(WRKデータ, ((cur_pag + 4) * 1024 * 8), 1024 * 8)
                ' From here the reads are sequential: each Read and Seek continues where the last
                ' left off, so their order and sizes fix which file bytes land where.
                SVX_DATA_HDL.Seek(cur_offset, SeekOrigin.Begin)
                SVX_DATA_HDL.Seek(256, SeekOrigin.Current)   '0x100bytes 読み飛ばし
                SVX_DATA_HDL.Read(tmp_data1, 0, 1024 * 2)
                ' Seven bytes from fixed positions in this 2 KB (652, 616, 617, 618, 620, 621) are
                ' packed into SVX_MEM 0 to 6. Position 618 goes to index 6, and 620 and 621 go to
                ' 4 and 5.
                MemCopy2(tmp_data1, 1024 - 372, SVX_MEM, 0, 2)
                MemCopy2(tmp_data1, 1024 - 408, SVX_MEM, 2, 1)
                MemCopy2(tmp_data1, 1024 - 407, SVX_MEM, 3, 1)
                MemCopy2(tmp_data1, 1024 - 406, SVX_MEM, 6, 1)
                MemCopy2(tmp_data1, 1024 - 404, SVX_MEM, 4, 1)
                MemCopy2(tmp_data1, 1024 - 403, SVX_MEM, 5, 1)
                ch20 = SVX_MEM(0)
                ch24 = SVX_MEM(1)
                ch28 = SVX_MEM(2)
                vsw = SVX_MEM(3)
                vdata = SVX_MEM(4)
                ch2c = SVX_MEM(5)
                ch30 = SVX_MEM(6)
                ' The first 8 bytes of SVX_MEM are saved per entry in tmp_wadr at entry*8, and
                ' later written as a 10-entry table into the last PRG bank.
                MemCopy2(SVX_MEM, 0, tmp_wadr, get_bank_cnt * 8, 8)
                Debug.WriteLine(Hex(SVX_MEM(0)) & "," & Hex(SVX_MEM(1)) & ",A:" & Hex(SVX_MEM(2)) & "X:" & Hex(SVX_MEM(3)) & "Y*" & Hex(SVX_MEM(4)) & "," & Hex(SVX_MEM(5)) & "," & Hex(SVX_MEM(6)))
                Debug.WriteLine(vbCrLf & (get_bank_cnt + 1) & " IP:" & Hex(SVX_MEM(1)) & Hex(SVX_MEM(0)))
                SVX_DATA_HDL.Read(tmp_data1, 0, 1024 * 2)
                MemCopy2(tmp_data1, 0, SVX_MEM, 1024 * 2, 1024 * 2)
                SVX_DATA_HDL.Seek(256, SeekOrigin.Current)
                SVX_DATA_HDL.Read(tmp_data1, 0, 1024)
                ' Of this 1 KB, bytes 0-31 go to SVX_MEM 128 and bytes 32-39 into tmp_nmi_vct for
                ' this entry.
                MemCopy2(tmp_data1, 0, SVX_MEM, 128, 16 * 2)
                MemCopy2(tmp_data1, 16 * 2, tmp_nmi_vct, get_bank_cnt * 8, 8)

                Debug.WriteLine((get_bank_cnt + 1) & " 2000:" & Hex(SVX_MEM(128)))
                SVX_DATA_HDL.Read(tmp_data1, 0, 512 * 3)
                ' Of the 1536 bytes, bytes 0-31 go to SVX_MEM 160, bytes 0-255 again to SVX_MEM
                ' 512, and bytes 32-39 into tmp_dli_vct; the next 1 KB of the file is then
                ' skipped.
                MemCopy2(tmp_data1, 0, SVX_MEM, 160, 16 * 2)
                MemCopy2(tmp_data1, 0, SVX_MEM, 512, 256)
                MemCopy2(tmp_data1, 16 * 2, tmp_dli_vct, get_bank_cnt * 8, 8)
                SVX_DATA_HDL.Seek(128 * 8, SeekOrigin.Current)

                ' The 8 KB VRAM block is read only when vrm_usd is 1. Otherwise no bytes are
                ' consumed here, so the following reads start 8 KB earlier in the file.
                If vrm_usd = 1 Then
                    SVX_DATA_HDL.Read(tmp_data1, 0, 1024 * 8)
                    MemCopy2(tmp_data1, 0, SVX_VRM, 0, 1024 * 8)
                End If
                SVX_DATA_HDL.Read(tmp_data1, 0, 1024 * 4)
                MemCopy2(tmp_data1, 0, SVX_MEM, 1024 * 4, 1024 * 4)
                vrm_pag0 = 0
                vrm_pag1 = 0
                vrm_pag2 = 0
                vrm_pag3 = 0
                ' The four SVX_VRM_CHK results are only written to the debug output.
                vrm_pag0 = SVX_VRM_CHK(0)
                vrm_pag1 = SVX_VRM_CHK(1)
                vrm_pag2 = SVX_VRM_CHK(2)
                vrm_pag3 = SVX_VRM_CHK(3)

                Debug.WriteLine((get_bank_cnt + 1) & " PAG: " & vrm_pag0 & "," & vrm_pag1 & "," & vrm_pag2 & "," & vrm_pag3)
                SVX_DATA_HDL.Read(tmp_data1, 0, 256)
                MemCopy2(tmp_data1, 0, SVX_MEM, 112 * 2, 4 * 8)
                ' A 12 KB read in which bytes 0-31 go to SVX_MEM 192 and bytes 256-511 go to
                ' SVX_MEM 256-511.
                SVX_DATA_HDL.Read(tmp_data1, 0, 384 * 2 * 16)
                MemCopy2(tmp_data1, 0, SVX_MEM, 96 * 2, 4 * 8)
                MemCopy2(tmp_data1, 128 * 2, SVX_MEM, 128 * 2, 16 * 2 * 8)
                ' Three per-entry bytes are kept for the table lookup after the loop:
                ' SVX_MEM(256), and bytes 4088 and 4089 of this read.
                chr_28_data(get_bank_cnt) = SVX_MEM(128 * 2)
                chr_24_data(get_bank_cnt) = tmp_data1(4 * 1022)
                chr_20_data(get_bank_cnt) = tmp_data1(4 * 1022 + 1)

                chr_sel0 = SVX_MEM(276)
                chr_sel1 = SVX_MEM(277)
                chr_sel2 = SVX_MEM(278)
                chr_sel3 = SVX_MEM(279)

                Debug.WriteLine((get_bank_cnt + 1) & " h/V:" & Hex(SVX_MEM(261)))
                Debug.WriteLine((get_bank_cnt + 1) & " PB-REX:" & Hex(SVX_MEM(304)))

                Debug.WriteLine((get_bank_cnt + 1) & " CHR-20 :" & Hex(SVX_MEM(288)) & " " & Hex(SVX_MEM(289)) & " " & Hex(SVX_MEM(290)) & " " & Hex(SVX_MEM(291)))
                Debug.WriteLine((get_bank_cnt + 1) & " CHR-24 :" & Hex(SVX_MEM(292)) & " " & Hex(SVX_MEM(293)) & " " & Hex(SVX_MEM(294)) & " " & Hex(SVX_MEM(295)))
                Debug.WriteLine((get_bank_cnt + 1) & " CHR-28 :" & Hex(SVX_MEM(296)) & " " & Hex(SVX_MEM(297)) & " " & Hex(SVX_MEM(298)) & " " & Hex(SVX_MEM(299)))

                ' The assembled 8 KB SVX_MEM becomes page +5 of the entry.
                MemCopy2(SVX_MEM, 0, WRKデータ, (cur_pag + 5) * 1024 * 8, 1024 * 8)

                cur_pag = cur_pag + 8
            End If
        Next

        ' Converts each cmt_str byte: &H24 stays as a blank, &H2F becomes &H26, 58 becomes 39, and
        ' any other byte with both &H30 bits set keeps only its low four bits, e.g. &H37 becomes
        ' 7. The 58 test must come before the mask, or &H3A would turn into &H0A.
        For idx1 = 0 To 319
            If (cmt_str(idx1) = 36) Then ' $は空白
            ElseIf cmt_str(idx1) = &H2F Then
                cmt_str(idx1) = &H26
            ElseIf cmt_str(idx1) = 58 Then
                cmt_str(idx1) = 39
            ElseIf (cmt_str(idx1) And &H30) = &H30 Then
                cmt_str(idx1) = (cmt_str(idx1) And &HF)
            End If

        Next
        ' The 10 start pages go to SVX_TOP 4672, followed by 3 KB of SVX_RTN at 5120 and four
        ' parameter bytes at 4865-4868.
        MemCopy2(dsp_ptr, 0, SVX_TOP, 4672, 10)

        MemCopy2(FieldDefinitions.SVX_RTN, 0, SVX_TOP, 512 * 10, 256 * 12) 'SVXのモードのデフォルトリターンアドレス
        SVX_TOP(4865) = vrm_usd  '1:VRAM 0:RAM
        SVX_TOP(4866) = start_bank 'データのバンク数

        ' For example, a 32 KB CHRサイズ gives (32768 - 8192) \ 8192 = 3.
        SVX_TOP(4867) = (CHRサイズ - (1024 * 8)) \ (1024 * 8) 'CHRデータのバンク数

        SVX_TOP(4868) = nes_hdr_prgsize - 1 'PRGのバンク数

        ' For each entry, searches ten 8-byte records at NES_PRG 3584 for one whose first byte
        ' equals chr_24_data and whose second byte equals chr_20_data with bit 7 cleared. On the
        ' first match, 28 bytes from the matching 32-byte record at 4096 go into the entry's
        ' 64-byte slot at +4. With no match the slot keeps its earlier content; byte 2 always gets
        ' the menu ID.
        For idx1 = 0 To 10 - 1
            For usd_idx = 0 To 9
                If chr_24_data(idx1) = NES_PRG(3584 + 8 * usd_idx + 0) And (chr_20_data(idx1) And 127) = NES_PRG(3584 + 8 * usd_idx + 1) Then
                    MemCopy2(NES_PRG, 4096 + usd_idx * 32 + 3, SVX_TOP, idx1 * 64 + 4, 28)
                    Exit For
                End If
            Next
            SVX_TOP(idx1 * 64 + 2) = SVX_MNU_ID(idx1)
        Next

        ' Steps from 0 to 640 inclusive, so 11 slots are processed; each moves 19 bytes from +45
        ' down to +4 and zeroes the source.
        For usd_idx = 0 To 640 Step 64
            MemCopy2(SVX_TOP, usd_idx + 45, SVX_TOP, usd_idx + 4, 19)
            MemSet2(SVX_TOP, usd_idx + 45, 0, 19)
        Next

        ' The last PRG bank starts with 1 KB of SVX_TOP and 1 KB of C000_REC from 4096, staged in
        ' DSK_SVX_RTN before that field is reloaded from resources. With 64 banks this bank sits
        ' at 63*8192 = 516096, the same place as FROM_PRGサイズ - 8K used further down.
        MemCopy2(SVX_TOP, 0, FieldDefinitions.DSK_SVX_RTN, 0, 1024)
        MemCopy2(C000_REC, 4096, FieldDefinitions.DSK_SVX_RTN, 1024, 1024)

        MemCopy2(FieldDefinitions.DSK_SVX_RTN, 0, WRKデータ, 1024 * 8 * (nes_hdr_prgsize - 1), 1024 * 8)

        ' These resources must be loaded before DISKSYS_MOD_RTN and the copies that follow, all of
        ' which read them.
        FieldDefinitions.DISKSYS = My.Resources.DISKSYS
        FieldDefinitions.DISKSYS2 = My.Resources.DISKSYS2
        FieldDefinitions.HEX_DMP = My.Resources.HEX_DMP
        FieldDefinitions.DSK_RTN = My.Resources.DSK_RTN
        FieldDefinitions.DSK_ROM_MOD1 = My.Resources.DSK_ROM_MOD1
        FieldDefinitions.DSK_ROM_MOD2 = My.Resources.DSK_ROM_MOD2
        FieldDefinitions.DSK_FND_RTN = My.Resources.DSK_FND_RTN
        FieldDefinitions.DSK_FND_RTN2 = My.Resources.DSK_FND_RTN2
        FieldDefinitions.DSK_SAV_RTN = My.Resources.DSK_SAV_RTN
        FieldDefinitions.DSK_SAV_RTN2 = My.Resources.DSK_SAV_RTN2
        FieldDefinitions.DSK_SAV_RTN3 = My.Resources.DSK_SAV_RTN3
        FieldDefinitions.DSK_SAV_RTN4 = My.Resources.DSK_SAV_RTN4
        FieldDefinitions.DSK_SAV_RTN9 = My.Resources.DSK_SAV_RTN9
        FieldDefinitions.DSK_SVX_RTN = My.Resources.DSK_SVX_RTN
        FieldDefinitions.DSK_SVX_SET = My.Resources.DSK_SVX_SET

        ' The unpatched disk system goes to FROM_PRGサイズ - 56K first. Only after that is DISKSYS
        ' patched with DSK_ROM_MOD1 and DSK_ROM_MOD2 and the patched copy placed at -32K, so
        ' reordering these lines changes which copy gets the patches.
        MemCopy2(FieldDefinitions.DISKSYS, 0, WRKデータ, FROM_PRGサイズ - (1024 * 56), &H2000)
        DISKSYS_MOD_RTN()

        MemCopy2(FieldDefinitions.DSK_ROM_MOD1, 0, FieldDefinitions.DISKSYS, 5324, 302)
        MemCopy2(FieldDefinitions.DSK_ROM_MOD2, 0, FieldDefinitions.DISKSYS, 4176, (FieldDefinitions.DSK_ROM_MOD2.Length))
        MemCopy2(FieldDefinitions.DISKSYS, 0, WRKデータ, FROM_PRGサイズ - (1024 * 32), &H2000)
        MemCopy2(FieldDefinitions.HEX_DMP, 0, WRKデータ, FROM_PRGサイズ - (1024 * 24) + &H1000, &H1000)

        ' The bank at FROM_PRGサイズ - 24K gets save routines at 5888, 6144, 6656 and 7168, alongside
        ' HEX_DMP at 4096 and DSK_RTN at 3072; savツール21 later fills its first 2 KB.
        MemCopy2(FieldDefinitions.DSK_SAV_RTN, 0, WRKデータ, FROM_PRGサイズ - (1024 * 24) + 6144, 512)
        MemCopy2(FieldDefinitions.DSK_SAV_RTN2, 0, WRKデータ, FROM_PRGサイズ - (1024 * 24) + 6656, 512)

        MemCopy2(FieldDefinitions.DSK_SAV_RTN3, 0, WRKデータ, FROM_PRGサイズ - (1024 * 24) + 7168, 512)
        MemCopy2(FieldDefinitions.DSK_SAV_RTN4, 0, WRKデータ, FROM_PRGサイズ - (1024 * 24) + 5888, 256)

        ' The last bank also gets DSK_RTN at 3072, DSK_SVX_SET at 2048, the three 80-byte
        ' per-entry tables from 4096 (10 entries of 8 bytes each), and RAM_put at 5888.
        MemCopy2(FieldDefinitions.DSK_RTN, 0, WRKデータ, FROM_PRGサイズ - (1024 * 24) + 1024 * 3, 1024)
        MemCopy2(FieldDefinitions.DSK_RTN, 0, WRKデータ, FROM_PRGサイズ - (1024 * 8) + 1024 * (3), 1024)

        MemCopy2(FieldDefinitions.DSK_SVX_SET, 0, WRKデータ, FROM_PRGサイズ - (1024 * 8) + 1024 * (2), 1024)

        MemCopy2(tmp_wadr, 0, WRKデータ, FROM_PRGサイズ - (1024 * 8) + (1024 * 4), 10 * 8)
        MemCopy2(tmp_dli_vct, 0, WRKデータ, FROM_PRGサイズ - (1024 * 8) + (1024 * 4) + 80, 10 * 8)
        MemCopy2(tmp_nmi_vct, 0, WRKデータ, FROM_PRGサイズ - (1024 * 8) + (1024 * 4) + 160, 10 * 8)

        MemCopy2(FieldDefinitions.RAM_put, 0, WRKデータ, FROM_PRGサイズ - (1024 * 8) + 5888, 256)

        MemCopy2(FieldDefinitions.savツール21, 4096, WRKデータ, FROM_PRGサイズ - (1024 * 24), 2048)

        ' Sets a flag byte at 8096 of the last bank: 0 if byte 65536 (page 8) is &HFF, else 1 if
        ' byte 131072 (page 16) is &HFF, else 2.
        If WRKデータ(1024 * 8 * 8) = &HFF Then
            WRKデータ(FROM_PRGサイズ - (1024 * 8) + 8096) = 0
        ElseIf WRKデータ(1024 * 16 * 8) = &HFF Then
            WRKデータ(FROM_PRGサイズ - (1024 * 8) + 8096) = 1
        Else
            WRKデータ(FROM_PRGサイズ - (1024 * 8) + 8096) = 2
        End If
        ' Empty colour fields default to 0C and 20. The text is parsed as hex, e.g. 0C gives 12,
        ' and text that is not a hex byte makes CByte throw.
        If ユーザ設定.背景色番号.Text = "" Then
            ユーザ設定.背景色番号.Text = "0C"
        End If
        If ユーザ設定.文字色番号.Text = "" Then
            ユーザ設定.文字色番号.Text = "20"
        End If
        WRKデータ(FROM_PRGサイズ - (1024 * 8) + 8172) = CByte("&H" & ユーザ設定.背景色番号.Text)
        WRKデータ(FROM_PRGサイズ - (1024 * 8) + 8173) = CByte("&H" & ユーザ設定.文字色番号.Text)
        WRKデータ(FROM_PRGサイズ - (1024 * 8) + 8174) = CByte("&H" & ユーザ設定.文字色番号.Text)
        WRKデータ(FROM_PRGサイズ - (1024 * 8) + 8175) = CByte("&H" & ユーザ設定.文字色番号.Text)
        ' Twelve bytes from SVX_MNU_ID, starting at index 10, go to offset 8160 of the last bank.
        MemCopy2(SVX_MNU_ID, 16 - 6, WRKデータ, FROM_PRGサイズ - (1024 * 8) + 8160, 2 * 6)

        SVX_DATA_HDL.Close()
        SVX_DATA_HDL.Dispose()

        ' The output name appends .NES to the SVX name, e.g. GAME.SVX.NES. The file is the 16-byte
        ' header followed by the first 1 MB of WRKデータ, whatever FROM_PRGサイズ is.
        NES_OUT_HDL = New FileStream(tmp_str & ".NES", FileMode.Create, FileAccess.Write)

        nes_head = New Byte() {&H4E, &H45, &H53, &H1A, &H40, &H0, &H51, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

        NES_OUT_HDL.Write(nes_head, 0, 16)

        NES_OUT_HDL.Write(WRKデータ, 0, 1024 * 1024)

        NES_OUT_HDL.Close()

        NES_OUT_HDL.Dispose()
        ' When a fixed local directory exists, the raw 1 MB image and a headered copy are also
        ' written there.
        If Directory.Exists("d:\nin") = True Then
            hdl_write_temp = New FileStream("d:\nin\SVX.prg", FileMode.Create, FileAccess.Write)
            hdl_write_temp.Write(WRKデータ, 0, 1024 * 1024)
            hdl_write_temp.Close()
            hdl_write_temp.Dispose()
            hdl_write_temp = New FileStream("d:\nin\SVX.NES", FileMode.Create, FileAccess.Write)

            hdl_write_temp.Write(nes_head, 0, 16)
            hdl_write_temp.Write(WRKデータ, 0, 1024 * 1024)
            hdl_write_temp.Close()
            hdl_write_temp.Dispose()
        End If
        Return (0)
    End Function

    'ディスクシステム（FROM_PRGサイズ - 56K のコピー）の隣の８Ｋに、ディスク用ルーチンを置く
    Private Sub DISKSYS_MOD_RTN()
        ' Each resource is copied at its full length, so one longer than the gap to the next
        ' offset (4096, 1024, 1024) overlaps the next; the fields must already be loaded.
        MemCopy2(FieldDefinitions.DISKSYS2, 0, WRKデータ, FROM_PRGサイズ - (1024 * 48), FieldDefinitions.DISKSYS2.Length)
        MemCopy2(FieldDefinitions.DSK_FND_RTN, 0, WRKデータ, FROM_PRGサイズ - (1024 * 48) + 4096, FieldDefinitions.DSK_FND_RTN.Length)
        MemCopy2(FieldDefinitions.DSK_FND_RTN2, 0, WRKデータ, FROM_PRGサイズ - (1024 * 48) + 5120, FieldDefinitions.DSK_FND_RTN2.Length)
        MemCopy2(FieldDefinitions.DSK_SAV_RTN9, 0, WRKデータ, FROM_PRGサイズ - (1024 * 48) + 6144, FieldDefinitions.DSK_SAV_RTN9.Length)
    End Sub

    ''' <summary>
    ''' Reads 512 bytes from device addresses 40960 onwards into a new file named by the user. An
    ''' empty answer, including Cancel, ends it before any port is touched.
    ''' </summary>
    Private Sub カセット読込ボタン_click(sender As Object, e As EventArgs)
        Dim tmp_data(511) As Byte


        Dim cmdbuf(64) As Byte
        Dim pic_file As FileStream
        Dim get_str As String
        Dim InData5 As Integer


        Dim tmp_code() As Byte
        tmp_data = New Byte(511) {}
        tmp_code = New Byte(512) {}
        get_str = InputBox("カセットから読んだ内容を書き込む出力ファイル名")
        If get_str = "" Then
            Exit Sub
        End If
        カメレオン入出力ポート設定(254)
        カメレオン制御ポート設定(249)
        アドレス設定(16384)
        ' Sends the one-byte &H40 command at address 16384 and reads one byte back before the
        ' loop.
        cmdbuf(0) = &H40
        カメレオンコマンド書込(cmdbuf, 1)
        カメレオンデータ読取(cmdbuf, 1)
        カメレオン制御ポート設定(255)
        ' Each byte repeats the port, address, command and read sequence, e.g. InData5 = 5 reads
        ' address 40965.
        For InData5 = 0 To (512) - 1
            カメレオン制御ポート設定(249)
            アドレス設定(40960 + InData5)
            cmdbuf(0) = &H40
            カメレオンコマンド書込(cmdbuf, 1)
            カメレオンデータ読取(cmdbuf, 1)
            カメレオン制御ポート設定(255)
            tmp_data(InData5) = cmdbuf(0)

        Next
        カメレオン入出力ポート設定(255)
        カメレオン制御ポート設定(255)
        アドレス設定(0)
        ' After the ports and address are restored, a fixed 6-byte command is sent before the file
        ' is written.
        cmdbuf(0) = &H30
        cmdbuf(1) = &H0
        cmdbuf(2) = &H33
        cmdbuf(3) = &HF7
        cmdbuf(4) = &H33
        cmdbuf(5) = &HFF
        カメレオンコマンド書込(cmdbuf, 6)
        pic_file = New FileStream(get_str, FileMode.Create, FileAccess.Write)
        pic_file.Write(tmp_data, 0, 512)
        pic_file.Close()
        MsgBox("MBC2ファイルの出力が終わりました")
    End Sub

    ''' <summary>
    ''' Writes the first 512 bytes of a user-named file to device addresses 40960 onwards. A missing
    ''' file or Cancel exits before any port is touched, since File.Exists is False for an empty
    ''' name.
    ''' </summary>
    Private Sub カセット書込ボタン_click(sender As Object, e As EventArgs)
        Dim tmp_data(511) As Byte


        Dim cmdbuf(64) As Byte
        Dim pic_file As FileStream
        Dim get_str As String
        Dim InData5 As Integer

        Dim tmp_code() As Byte
        tmp_data = New Byte(511) {}
        tmp_code = New Byte(511) {}
        get_str = InputBox("カセットに書き込む入力ファイル名")
        If File.Exists(get_str) = False Then
            Exit Sub
        End If
        pic_file = New FileStream(get_str, FileMode.Open, FileAccess.Read)
        ' tmp_code is always 512 bytes, so a shorter file leaves its tail as zeros and all 512
        ' bytes are still sent.
        pic_file.Read(tmp_code, 0, 512)
        pic_file.Close()

        Dim z As Integer
        カメレオン入出力ポート設定(255)
        カメレオン制御ポート設定(255)
        アドレス設定(0)
        ' Same 6-byte command as after reading, except the second byte is &HA instead of 0.
        cmdbuf(0) = &H30
        cmdbuf(1) = &HA
        cmdbuf(2) = &H33
        cmdbuf(3) = &HF7
        cmdbuf(4) = &H33
        cmdbuf(5) = &HFF
        カメレオンコマンド書込(cmdbuf, 6)
        カメレオン入出力ポート設定(255)
        カメレオン制御ポート設定(255)
        ' コマンドバッファー作成 fills cmdbuf from hex text and returns its length, which is sent as is; e.g.
        ' index 0 with value 10 passes A000 and A.
        For InData5 = (0) To (tmp_code.Length - 1)
            z = 0
            z = コマンドバッファー作成(cmdbuf, z, Hex(40960 + InData5), Hex(tmp_code(InData5)), "05", "0F")
            カメレオンコマンド書込(cmdbuf, z)
        Next
        MsgBox("カセットの書込が終わりました")
    End Sub

End Class
