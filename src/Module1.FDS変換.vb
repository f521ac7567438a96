' Converts disk images and patches program bytes held in shared byte arrays. FDS_TO_NES_CVT
' unpacks each 65500-byte disk side of CHRデータ into its own 64K block of PRGデータ, and NES_TO_FDS_CVT
' packs one such block back into a single side. The map1_* functions write fixed byte sequences
' into the shared WRKデータ buffer at a given offset and return the offset just past the last byte
' written, so calls can be chained. Most CheckFds* functions scan WRKデータ from offset 1 to PRGサイズ
' for a fixed byte pattern, overwrite each hit in place and log its offset; CheckFds4032 and
' CheckFds4032Alt instead check only the offsets listed for a matching title row. Every CheckFds*
' function returns 0 without touching WRKデータ when DSK_PUT_SW is 1.
Partial Module Module1

    '---------------------------------------------------------------------------
    '	命令
    '---------------------------------------------------------------------------


    '---------------------------------------------------------------------------
    '	命令の第一オペランド
    '---------------------------------------------------------------------------
    '	入出力データの選択

    '---------------------------------------------------------------------------
    '	$4032/$4025 書換え対象のディスクタイトル表（５バイトの名前、書換位置の個数と位置）
    '	タイトルのデータは無いため、ループが比較しない最終行のみ
    '---------------------------------------------------------------------------
    Public FileNames(,) As Byte = {{0, 0, 0, 0, 0}}
    ''' <summary>
    ''' Each row pairs with the FileNames row of the same index: column 0 holds how many locations
    ''' follow, and columns 1 through that count are offsets into WRKデータ that CheckFds4032 checks
    ''' and rewrites.
    ''' </summary>
    Public FileLocations(,) As Integer = {{0}}
    ''' <summary>
    ''' These tables use the same layout as FileNames and FileLocations, but only CheckFds4032Alt
    ''' reads them; this lets a second title set be handled by a separate call.
    ''' </summary>
    Public FileNamesAlt(,) As Byte = {{0, 0, 0, 0, 0}}
    Public FileLocationsAlt(,) As Integer = {{0}}



    ''' <summary>
    ''' Writes the 13 fixed bytes at adr, then nop_ctr bytes of &amp;HEA. It returns the next free
    ''' offset: with adr=&amp;H100 and nop_ctr=3 the fixed bytes fill &amp;H100-&amp;H10C, the fill
    ''' bytes go to &amp;H10D-&amp;H10F, and &amp;H110 is returned. A nop_ctr of 0 or less writes no
    ''' fill bytes.
    ''' </summary>
    Public Function map1_prg_nop_and_mod(adr As Integer, nop_ctr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H2D, &HFA, &H5F, &H18, &H6D, &HF9, &H5F, &HA, &H9, &H80, &H8D, &H15, &H51}

        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next

        wj = wj + wi

        For wi = 0 To nop_ctr - 1
            WRKデータ(wj + wi) = &HEA
        Next
        ' After a VB For loop finishes, wi holds the first value past the upper bound, so wi
        ' equals the number of fill bytes written and wi + wj is the first offset after them.
        Return wi + wj
    End Function

    Public Function map1_chr0_mod(adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H23, &H51}
        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        ' wi ends equal to wb.Length, so the result is adr + 7, the offset just past the copied
        ' bytes.
        Return wi + wj
    End Function
    ''' <summary>
    ''' Writes the same seven bytes as map1_chr0_mod followed by &amp;H60, so it returns adr + 8.
    ''' </summary>
    Public Function map1_chr0_rts_mod(adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H23, &H51, &H60}
        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function


    ''' <summary>
    ''' Writes the map1_chr0_mod bytes followed by &amp;HA9, &amp;H0 and &amp;H60, so it returns adr
    ''' + 10.
    ''' </summary>
    Public Function map1_chr0_clr_rts_mod(adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H23, &H51, &HA9, &H0, &H60}
        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function



    ''' <summary>
    ''' Writes an 11-byte sequence whose bytes 8 and 9 hold jmp_adr in low-then-high order; for
    ''' example, jmp_adr=&amp;HC123 gives &amp;H23 then &amp;HC1. The trailing &amp;HEA pads the
    ''' block to a fixed size.
    ''' </summary>
    Public Function map1_chr0_jmp_mod(adr As Integer, jmp_adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H23, &H51, &H4C, jmp_adr And &HFF, (jmp_adr >> 8) And &HFF, &HEA}
        wb = wc
        ' A jmp_adr of 0 swaps bytes 7 to 10 for four fixed bytes. The block still takes 11 bytes,
        ' so the return value is adr + 11 in both cases.
        If jmp_adr = 0 Then
            wb(7) = &HA9
            wb(8) = &H0
            wb(9) = &HF0
            wb(10) = &H8
        End If

        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function

    ''' <summary>
    ''' Unlike map1_chr1_nop_mod, this variant puts three extra bytes (&amp;H2D, &amp;HFD, &amp;H5F)
    ''' in front of the shared seven, so it writes ten bytes before the nop_ctr fill bytes and
    ''' returns adr + 10 + nop_ctr.
    ''' </summary>
    Public Function map1_chr0_nop_mod(adr As Integer, nop_ctr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H2D, &HFD, &H5F, &H18, &H6D, &HFB, &H5F, &H8D, &H23, &H51}

        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next

        wj = wj + wi

        For wi = 0 To nop_ctr - 1
            WRKデータ(wj + wi) = &HEA
        Next
        Return wi + wj
    End Function

    ''' <summary>
    ''' The chr1 family matches the chr0 family except that the sixth byte is &amp;H27 instead of
    ''' &amp;H23; the lengths and return offsets are the same.
    ''' </summary>
    Public Function map1_chr1_mod(adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51}
        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function

    Public Function map1_chr1_rts_mod(adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H60}
        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function


    Public Function map1_chr1_clr_rts_mod(adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &HA9, &H0, &H60}
        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function


    ''' <summary>
    ''' Same layout as map1_chr0_jmp_mod: jmp_adr goes to bytes 8 and 9, low byte first, and the
    ''' zero case replaces bytes 7 to 10. Either way it returns adr + 11.
    ''' </summary>
    Public Function map1_chr1_jmp_mod(adr As Integer, jmp_adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H4C, jmp_adr And &HFF, (jmp_adr >> 8) And &HFF, &HEA}
        wb = wc
        If jmp_adr = 0 Then
            wb(7) = &HA9
            wb(8) = &H0
            wb(9) = &HF0
            wb(10) = &H8
        End If

        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function

    Public Function map1_chr1_nop_mod(adr As Integer, nop_ctr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51}

        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next

        wj = wj + wi

        For wi = 0 To nop_ctr - 1
            WRKデータ(wj + wi) = &HEA
        Next
        Return wi + wj
    End Function

    ''' <summary>
    ''' Extends the chr1 sequence with the three bytes &amp;H8D, &amp;H2B, &amp;H51 before the
    ''' trailing &amp;H60, so it returns adr + 11.
    ''' </summary>
    Public Function map1_chr2_rts_mod(adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, &H51, &H60}
        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function


    Public Function map1_chr2_clr_rts_mod(adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, &H51, &HA9, &H0, &H60}
        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function


    ''' <summary>
    ''' The three extra bytes shift the jump fields: jmp_adr is placed at bytes 11 and 12, and the
    ''' zero case rewrites bytes 10 to 13. The block is 14 bytes, so it returns adr + 14.
    ''' </summary>
    Public Function map1_chr2_jmp_mod(adr As Integer, jmp_adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, &H51, &H4C, jmp_adr And &HFF, (jmp_adr >> 8) And &HFF, &HEA}
        wb = wc
        If jmp_adr = 0 Then
            wb(10) = &HA9
            wb(11) = &H0
            wb(12) = &HF0
            wb(13) = &H5
        End If

        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function

    Public Function map1_chr3_jmp_mod(adr As Integer, jmp_adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        ' A zero jmp_adr is replaced by an address 19 past adr before the bytes are built; for
        ' example, adr=&H300 stores &H13 and &H03 in bytes 8 and 9.
        If jmp_adr = 0 Then
            jmp_adr = adr + 19
        End If
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H8D, &H2B, &H51, &H4C, jmp_adr And &HFF, (jmp_adr >> 8) And &HFF, &HEA}
        wb = wc
        If jmp_adr = 0 Then
            wb(7) = &HA9
            wb(8) = &H0
            wb(9) = &HF0
            wb(10) = &H8
        End If

        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function


    ''' <summary>
    ''' The chrx family inserts &amp;H4A after the first four bytes and then writes both the
    ''' &amp;H27 and the &amp;H2B forms, giving 11 bytes, so it returns adr + 11.
    ''' </summary>
    Public Function map1_chrx_mod(adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H4A, &H8D, &H27, &H51, &H8D, &H2B, &H51}
        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function


    Public Function map1_chrx_rts_mod(adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H4A, &H8D, &H27, &H51, &H8D, &H2B, &H51, &H60}
        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function


    ''' <summary>
    ''' The jmp_adr bytes sit at 12 and 13, and the zero case rewrites bytes 11 to 14. The block is
    ''' 15 bytes long, so it returns adr + 15.
    ''' </summary>
    Public Function map1_chrX_jmp_mod(adr As Integer, jmp_adr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H4A, &H8D, &H27, &H51, &H8D, &H2B, &H51, &H4C, jmp_adr And &HFF, (jmp_adr >> 8) And &HFF, &HEA}
        wb = wc
        If jmp_adr = 0 Then
            wb(11) = &HA9
            wb(12) = &H0
            wb(13) = &HF0
            wb(14) = &H4
        End If

        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next
        Return wi + wj
    End Function

    Public Function map1_chrx_nop_mod(adr As Integer, nop_ctr As Integer) As Integer
        Dim wi, wj As Integer
        Dim wb() As Byte
        Dim wc() As Byte = {&H18, &H6D, &HFB, &H5F, &H4A, &H8D, &H27, &H51, &H8D, &H2B, &H51}

        wb = wc
        wj = adr
        For wi = 0 To wb.Length - 1
            WRKデータ(wj + wi) = wb(wi)
        Next

        wj = wj + wi

        For wi = 0 To nop_ctr - 1
            WRKデータ(wj + wi) = &HEA
        Next
        Return wi + wj
    End Function


    '---------------------------------------------------------------------------
    '	ＦＤＳ（ディスク各面 65500 バイト）を面毎に 64K のＰＲＧへ変換
    '	NESヘダー(4)＝面数、CHRデータ＝ディスクデータ、PRGデータ＝変換先
    '---------------------------------------------------------------------------
    Public Function FDS_TO_NES_CVT(ByRef NESヘダー() As Byte, ByRef CHRデータ() As Byte, ByRef PRGデータ() As Byte) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim PRG先 As Integer
        Dim PRG入数 As Integer
        Dim PRGパ末 As Integer
        Dim st0 As Integer

        ' Each side i reads from i * &HFFDC (65500) in CHRデータ and writes to i * &H10000 in PRGデータ.
        ' For example, side 1 reads from 65500 and writes to 65536.
        For i = 0 To NESヘダー(4) - 1
            PRG先 = i * &H10000
            ' The first 64 bytes of the block hold the 41 copied side bytes from offset 15 and, at
            ' offset 63, the file count. That count, taken from side byte 57, drives the file loop
            ' below.
            MemSet2(PRGデータ, PRG先, 0, 64)
            MemCopy2(CHRデータ, (i * &HFFDC) + 15, PRGデータ, PRG先, 41)
            MemCopy2(CHRデータ, (i * &HFFDC) + 57, PRGデータ, PRG先 + 63, 1)
            PRGパ末 = PRGデータ(PRG先 + 63)
            ' File records in a side start at byte 58 of the source, but at byte 64 (58 + 6) of
            ' the destination block, just after the 64-byte area filled above.
            st0 = (i * &HFFDC) + 58
            PRG先 = ((i * &H10000) + 58) + 6
            For j = 0 To PRGパ末 - 1

                ' When file-header bytes 11 and 12 are &H55 and &H45, header bytes 11 to 14 are
                ' rewritten. Bytes 13 and 14 become 0 and &H80, which is the length &H8000. The
                ' &H8000 data bytes are then moved down from 6827 bytes past the file's data
                ' start, so the copy below takes that block.
                If CHRデータ(st0 + 11) = &H55 And CHRデータ(st0 + 12) = &H45 Then
                    CHRデータ(st0 + 11) = 0
                    CHRデータ(st0 + 12) = &H60
                    CHRデータ(st0 + 13) = 0
                    CHRデータ(st0 + 14) = &H80
                    MemCopy2(CHRデータ, (st0 + 17) + 6827, CHRデータ, st0 + 17, &H8000)
                End If
                ' Only 16 header bytes are copied. The source header area is 17 bytes long, so the
                ' byte at st0 + 16 is dropped and NES_TO_FDS_CVT writes it back as 4.
                MemCopy2(CHRデータ, st0, PRGデータ, PRG先, 16)

                ' The data length is read as a little-endian value from header bytes 13 and 14.
                ' For example, bytes &H00 and &H02 give &H200.
                PRG入数 = PRGデータ(PRG先 + 13) + (PRGデータ(PRG先 + 14) * &H100)
                st0 = st0 + 17
                PRG先 = PRG先 + 16

                MemCopy2(CHRデータ, st0, PRGデータ, PRG先, PRG入数)

                ' The source advances by 17 + length and the destination by 16 + length. For
                ' example, a &H200-byte file moves st0 by &H211 and PRG先 by &H210.
                st0 = st0 + PRG入数
                PRG先 = PRG先 + PRG入数

            Next j
        Next i
        Return 0
    End Function

    '---------------------------------------------------------------------------
    '	面毎 64K のＰＲＧ（FDS_TO_NES_CVT の形）をディスク１面 65500 バイトに戻す
    '---------------------------------------------------------------------------
    Public Sub NES_TO_FDS_CVT(ByRef PRGデータ() As Byte, ByVal PRG元 As Integer, ByRef FDSデータ() As Byte, ByVal FDS先 As Integer)
        ' A fixed 15-byte block that is written at the start of each output side.
        Dim ディスク見出し() As Byte = {1, 42, &H4E, &H49, &H4E, &H54, 69, 78, 68, &H4F, 45, &H48, &H56, 67, 42}
        Dim j As Integer
        Dim 長さ As Integer

        ' The whole 65500-byte side is zeroed first, so the space after the last file stays zero.
        ' PRG元 and FDS先 are ByVal, so advancing them here does not change the caller's values.
        MemSet2(FDSデータ, FDS先, 0, 65500)
        MemCopy2(ディスク見出し, 0, FDSデータ, FDS先, 15)
        MemCopy2(PRGデータ, PRG元, FDSデータ, FDS先 + 15, 41)
        ' Side bytes 56 and 57 are rebuilt: byte 56 is set to the constant 2, and byte 57 gets the
        ' file count kept at offset 63 of the 64K block.
        FDSデータ(FDS先 + 56) = 2
        FDSデータ(FDS先 + 57) = PRGデータ(PRG元 + 63)
        FDS先 = FDS先 + 58
        PRG元 = PRG元 + 64
        ' The loop count comes from FDSデータ(FDS先 - 1), which is side byte 57 just written, so it
        ' equals the stored file count.
        For j = 0 To FDSデータ(FDS先 - 1) - 1
            長さ = PRGデータ(PRG元 + 13) + (PRGデータ(PRG元 + 14) * &H100)
            MemCopy2(PRGデータ, PRG元, FDSデータ, FDS先, 16)
            ' This restores the 17th header byte that FDS_TO_NES_CVT skipped. The data then starts
            ' at FDS先 + 17, keeping the one-byte gap between the two layouts.
            FDSデータ(FDS先 + 16) = 4
            MemCopy2(PRGデータ, PRG元 + 16, FDSデータ, FDS先 + 17, 長さ)
            PRG元 = PRG元 + 16 + 長さ
            FDS先 = FDS先 + 17 + 長さ
        Next j
    End Sub

    Public Function CheckFds4032() As Integer

        Dim wi, wj, wk, wl As Integer
        ' FileNames.Length counts every element, so dividing by its five columns gives the row
        ' count.
        wj = FileNames.Length \ 5

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        ' Stops at wj - 2 so the final table row is never compared; with only the single
        ' placeholder row, wj is 1 and the loop does not run.
        For wi = 0 To wj - 2
            ' A row matches only when all five name bytes equal the first five bytes of WRKデータ.
            ' Only the first matching row is processed, because the function returns inside this
            ' branch.
            If FileNames(wi, 0) = WRKデータ(0) And FileNames(wi, 1) = WRKデータ(1) And FileNames(wi, 2) = WRKデータ(2) And FileNames(wi, 3) = WRKデータ(3) And FileNames(wi, 4) = WRKデータ(4) Then

                wk = FileLocations(wi, 0)
                For wl = 1 To wk
                    ' Each listed offset must hold &HAD, &H32 and GPFW_READ, in that order, before
                    ' it is rewritten. Offsets rewritten before a mismatch stay rewritten when the
                    ' function returns -1.
                    If WRKデータ(FileLocations(wi, wl) + 0) = &HAD And WRKデータ(FileLocations(wi, wl) + 1) = &H32 And WRKデータ(FileLocations(wi, wl) + 2) = GPFW_READ Then
                        WRKデータ(FileLocations(wi, wl) + 0) = GPFW_GET
                        WRKデータ(FileLocations(wi, wl) + 1) = GPFW_BWRITE
                        WRKデータ(FileLocations(wi, wl) + 2) = GPFW_BUS
                    Else
                        MsgBox(処理対象ファイル名 + " でディスク取り換えアドレスが一致しませんLDA $4032")
                        Return -1
                    End If
                Next
                Return 0
            End If

        Next
        Return 0

    End Function

    Public Function FDS_4032_KONAMI_CHK() As Integer


    End Function

    Public Function CheckFds4025() As Integer

        Dim wi As Integer
        Dim wj As Integer
        Dim wk As Integer
        Dim ws() As String

        wj = FileNames.Length \ 5

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        ' Each offset wi from 1 to PRGサイズ is tested as the start of a three-byte pattern, and the
        ' byte at wi + 3 is also read.
        For wi = 1 To PRGサイズ
            If WRKデータ(wi + 0) = &H8D And WRKデータ(wi + 1) = &H25 And WRKデータ(wi + 2) = GPFW_READ Then
                ' A hit is skipped when the byte after the pattern has a zero entry in 命令タイプリスト.
                ' Only nonzero entries lead to a rewrite.
                If 命令タイプリスト(WRKデータ(wi + 3)) = 0 Then
                    Continue For
                End If
                ' The first and third bytes become GPFW_GET and GPFW_BUS, and the middle byte is
                ' set to a value fixed per function: &H5C here, &H5F/&H62/&H65 for the $4021
                ' variants, &H68/&H6B/&H6E for the $4022 variants, and &H71 for $4030.
                WRKデータ(wi + 0) = GPFW_GET
                WRKデータ(wi + 1) = &H5C
                WRKデータ(wi + 2) = GPFW_BUS
                ReDim ws(5)
                ws(0) = "*4025 h/V $"
                ' Logs the two bytes before the match and the match offset, in unpadded hex. A byte
                ' that would lie before offset 0 is logged as an empty string.
                ws(1) = If(wi >= 2, Hex(WRKデータ(wi - 2)), "")
                ws(2) = ",$"
                ws(3) = Hex(WRKデータ(wi - 1))
                ws(4) = ",$"
                ws(5) = Hex(wi)
                Console.WriteLine(String.Concat(ws))
            End If

        Next
        Return 0

    End Function


    Public Function CheckFds2001() As Integer

        Dim wi, wk As Integer

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        ' Patching happens only when the first four bytes of WRKデータ are 1, &H53, &H4D, &H42; for
        ' any other buffer the function just returns 0.
        If WRKデータ(0) = 1 And WRKデータ(1) = &H53 And WRKデータ(2) = &H4D And WRKデータ(3) = &H42 Then
            For wi = 1 To PRGサイズ
                If WRKデータ(wi + 0) = &HAD And WRKデータ(wi + 1) = &H7B And WRKデータ(wi + 2) = &H7 And WRKデータ(wi + 3) = &HD0 And WRKデータ(wi + 4) = &HFB Then
                    ' Only the last two bytes of the five-byte match are overwritten with &HEA, so
                    ' the first three pattern bytes stay in place.
                    WRKデータ(wi + 3) = &HEA
                    WRKデータ(wi + 4) = &HEA
                    Console.WriteLine("*2001 $" + Hex(wi))
                End If

            Next
        End If
        Return 0

    End Function

    Public Function CheckFds4021() As Integer

        Dim wi As Integer

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        For wi = 1 To PRGサイズ

            ' Same scan as CheckFds4025, matching &H8D, &H21 and GPFW_READ. The Stx and Sty
            ' variants below differ only in the first pattern byte (&H8E, &H8C) and the middle
            ' replacement byte.
            If WRKデータ(wi + 0) = &H8D And WRKデータ(wi + 1) = &H21 And WRKデータ(wi + 2) = GPFW_READ Then
                If 命令タイプリスト(WRKデータ(wi + 3)) = 0 Then
                    Continue For
                End If
                WRKデータ(wi + 0) = GPFW_GET
                WRKデータ(wi + 1) = &H5F
                WRKデータ(wi + 2) = GPFW_BUS
                Console.WriteLine("*4021 TIMER H $" + Hex(wi))
            End If
        Next
        Return 0

    End Function

    Public Function CheckFds4021Stx() As Integer

        Dim wi As Integer

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        For wi = 1 To PRGサイズ

            If WRKデータ(wi + 0) = &H8E And WRKデータ(wi + 1) = &H21 And WRKデータ(wi + 2) = GPFW_READ Then
                If 命令タイプリスト(WRKデータ(wi + 3)) = 0 Then
                    Continue For
                End If
                WRKデータ(wi + 0) = GPFW_GET
                WRKデータ(wi + 1) = &H62
                WRKデータ(wi + 2) = GPFW_BUS
                Console.WriteLine("*4021 TIMER H $" + Hex(wi))
            End If
        Next
        Return 0

    End Function


    Public Function CheckFds4021Sty() As Integer

        Dim wi As Integer

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        For wi = 1 To PRGサイズ

            If WRKデータ(wi + 0) = &H8C And WRKデータ(wi + 1) = &H21 And WRKデータ(wi + 2) = GPFW_READ Then
                If 命令タイプリスト(WRKデータ(wi + 3)) = 0 Then
                    Continue For
                End If
                WRKデータ(wi + 0) = GPFW_GET
                WRKデータ(wi + 1) = &H65
                WRKデータ(wi + 2) = GPFW_BUS
                Console.WriteLine("*4021 TIMER H $" + Hex(wi))
            End If
        Next
        Return 0

    End Function



    Public Function CheckFds4022() As Integer

        Dim wi As Integer

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        For wi = 1 To PRGサイズ

            ' Same scan for &H8D, &H22 and GPFW_READ. The Stx and Sty variants that follow change
            ' only the first byte and the replacement byte.
            If WRKデータ(wi + 0) = &H8D And WRKデータ(wi + 1) = &H22 And WRKデータ(wi + 2) = GPFW_READ Then
                If 命令タイプリスト(WRKデータ(wi + 3)) = 0 Then
                    Continue For
                End If
                WRKデータ(wi + 0) = GPFW_GET
                WRKデータ(wi + 1) = &H68
                WRKデータ(wi + 2) = GPFW_BUS
                Console.WriteLine("*4022 TIMER IRQ $" + Hex(wi))
            End If
        Next
        Return 0

    End Function
    Public Function CheckFds4022Stx() As Integer

        Dim wi As Integer

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        For wi = 1 To PRGサイズ

            If WRKデータ(wi + 0) = &H8E And WRKデータ(wi + 1) = &H22 And WRKデータ(wi + 2) = GPFW_READ Then
                If 命令タイプリスト(WRKデータ(wi + 3)) = 0 Then
                    Continue For
                End If
                WRKデータ(wi + 0) = GPFW_GET
                WRKデータ(wi + 1) = &H6B
                WRKデータ(wi + 2) = GPFW_BUS
                Console.WriteLine("*4022 TIMER IRQ $" + Hex(wi))
            End If
        Next
        Return 0

    End Function
    Public Function CheckFds4022Sty() As Integer

        Dim wi As Integer

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        For wi = 1 To PRGサイズ

            If WRKデータ(wi + 0) = &H8C And WRKデータ(wi + 1) = &H22 And WRKデータ(wi + 2) = GPFW_READ Then
                If 命令タイプリスト(WRKデータ(wi + 3)) = 0 Then
                    Continue For
                End If
                WRKデータ(wi + 0) = GPFW_GET
                WRKデータ(wi + 1) = &H6E
                WRKデータ(wi + 2) = GPFW_BUS
                Console.WriteLine("*4022 TIMER IRQ $" + Hex(wi))
            End If
        Next
        Return 0

    End Function

    Public Function CheckFds4030() As Integer

        Dim wi As Integer
        Dim wj As Integer

        wj = FileNames.Length \ 5

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        For wi = 1 To PRGサイズ
            ' Unlike the other scanners, the third pattern byte is the literal &H40 rather than
            ' GPFW_READ, and hits are logged as "*4030 IRQ BIT".
            If WRKデータ(wi + 0) = &HAD And WRKデータ(wi + 1) = &H30 And WRKデータ(wi + 2) = &H40 Then
                If 命令タイプリスト(WRKデータ(wi + 3)) = 0 Then
                    Continue For
                End If
                WRKデータ(wi + 0) = GPFW_GET
                WRKデータ(wi + 1) = &H71
                WRKデータ(wi + 2) = GPFW_BUS
                Console.WriteLine("*4030 IRQ BIT " + Hex(wi))

            End If
        Next
        Return 0

    End Function


    ''' <summary>
    ''' Works the same way as CheckFds4032, but reads FileNamesAlt and FileLocationsAlt. Both table
    ''' sets can therefore be applied to one buffer by calling each function.
    ''' </summary>
    Public Function CheckFds4032Alt() As Integer

        Dim wi, wj, wk, wl As Integer
        wj = FileNamesAlt.Length \ 5

        If DSK_PUT_SW = 1 Then
            Return 0
        End If

        For wi = 0 To wj - 2
            If FileNamesAlt(wi, 0) = WRKデータ(0) And FileNamesAlt(wi, 1) = WRKデータ(1) And FileNamesAlt(wi, 2) = WRKデータ(2) And FileNamesAlt(wi, 3) = WRKデータ(3) And FileNamesAlt(wi, 4) = WRKデータ(4) Then

                wk = FileLocationsAlt(wi, 0)
                For wl = 1 To wk
                    If WRKデータ(FileLocationsAlt(wi, wl) + 0) = &HAD And WRKデータ(FileLocationsAlt(wi, wl) + 1) = &H32 And WRKデータ(FileLocationsAlt(wi, wl) + 2) = GPFW_READ Then
                        WRKデータ(FileLocationsAlt(wi, wl) + 0) = GPFW_GET
                        WRKデータ(FileLocationsAlt(wi, wl) + 1) = GPFW_BWRITE
                        WRKデータ(FileLocationsAlt(wi, wl) + 2) = GPFW_BUS
                    Else
                        MsgBox(処理対象ファイル名 + " でディスク取り換えアドレスが一致しませんLDA $4032")
                        Return -1
                    End If
                Next
                Return 0
            End If

        Next
        Return 0

    End Function


End Module
