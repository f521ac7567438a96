''' <summary>
''' Decides, from two data tables checked in order, whether to rewrite a fixed region of the shared
''' work buffer Module1.WRKデータ. Both tables go to プログラム変更チェック, and only its result is compared with
''' zero. A zero from the first table ends the work with no writes. Only when the first check is
''' nonzero and the second gives zero are fixed bytes written into WRKデータ from index 129000 through
''' 129115.
''' </summary>
Module マッパー２２
    ''' <summary>
    ''' Passed whole to プログラム変更チェック as the first check. Its first and third entries are equal, and
    ''' its last entry is zero.
    ''' </summary>
    Public ram_mod_022_1() As Integer = {&H1C758, &H8D0080, &H1C758, &H901CE80, &H901CEC9, &H1501C75B, &H1B01C785, _
    &H2D01C797, &H2401C78C, &H3601C79E, &H3F01C7A9, &H5101C7BB, &H4801C7B0, &H5A01C7C2, &H6301C7CD, _
    &H7501C7DA, &H6C01C7D4, &H7E01C7E1, &H8701C7E7, &H9901C7F4, &H9001C7EE, &HA201C7FB, &H0}

    ''' <summary>
    ''' Passed whole to プログラム変更チェック only after the first table's check is nonzero. Like the first
    ''' table, its first and third entries repeat and it ends with a zero entry.
    ''' </summary>
    Public ram_mod_022_2() As Integer = {&H1F139, &H8D0080, &H1F139, &H601F292, &H601F2A0, &H9010764, &H9010F59, _
    &H9011ACE, &H9011AF7, &H9012870, &H90128BE, &H9012C51, &H9012F03, &H9012F1C, &H901316B, &H901803C, &H9018188, &H901879C, &H90189AD, _
    &H901F233, &H1201F13E, &H1801F296, &H1201F2A3, &H1B01F835, &H2D01F843, &H2401F83C, &H3601F84A, _
    &H3F01F851, &H5101F85F, &H4801F858, &H5A01F866, &H6301F7E9, &H7501F7FC, &H6C01F7F0, &H7E01F803, _
    &H8701F80F, &H9901F822, &H9001F816, &HA201F829, &H0}

    ''' <summary>
    ''' Returns 0 either when the first check gives 0 (nothing written) or when the second gives 0
    ''' (after the writes). Otherwise it returns the second check's nonzero value, so a caller
    ''' cannot tell the two zero paths apart from the result alone.
    ''' </summary>
    Public Function マッパー２２_プログラム変更チェック() As Integer
        Dim Ret As Integer
        Ret = プログラム変更チェック(ram_mod_022_1)
        ' The order matters: a zero from the first table returns at once, so the second table is
        ' never checked and the buffer is left unchanged.
        If Ret = 0 Then
            Return 0
        End If
        Ret = プログラム変更チェック(ram_mod_022_2)
        If Ret = 0 Then
            ' Four 11-byte blocks start 19 apart, at 129000, 129019, 129038 and 129057, leaving 8
            ' untouched bytes between them. The blocks are identical except at offsets 5 and 8,
            ' which step by one per block: &H24/&H28, &H25/&H29, &H26/&H2A and &H27/&H2B.
            Module1.WRKデータ(129000 + 0) = &H18
            Module1.WRKデータ(129000 + 1) = &H6D
            Module1.WRKデータ(129000 + 2) = &HFB
            Module1.WRKデータ(129000 + 3) = &H5F
            Module1.WRKデータ(129000 + 4) = &H8D
            Module1.WRKデータ(129000 + 5) = &H24
            Module1.WRKデータ(129000 + 6) = &H51
            Module1.WRKデータ(129000 + 7) = &H8D
            Module1.WRKデータ(129000 + 8) = &H28
            Module1.WRKデータ(129000 + 9) = &H51
            Module1.WRKデータ(129000 + 10) = &HEA
            Module1.WRKデータ(129019 + 0) = &H18
            Module1.WRKデータ(129019 + 1) = &H6D
            Module1.WRKデータ(129019 + 2) = &HFB
            Module1.WRKデータ(129019 + 3) = &H5F
            Module1.WRKデータ(129019 + 4) = &H8D
            Module1.WRKデータ(129019 + 5) = &H25
            Module1.WRKデータ(129019 + 6) = &H51
            Module1.WRKデータ(129019 + 7) = &H8D
            Module1.WRKデータ(129019 + 8) = &H29
            Module1.WRKデータ(129019 + 9) = &H51
            Module1.WRKデータ(129019 + 10) = &HEA
            Module1.WRKデータ(129038 + 0) = &H18
            Module1.WRKデータ(129038 + 1) = &H6D
            Module1.WRKデータ(129038 + 2) = &HFB
            Module1.WRKデータ(129038 + 3) = &H5F
            Module1.WRKデータ(129038 + 4) = &H8D
            Module1.WRKデータ(129038 + 5) = &H26
            Module1.WRKデータ(129038 + 6) = &H51
            Module1.WRKデータ(129038 + 7) = &H8D
            Module1.WRKデータ(129038 + 8) = &H2A
            Module1.WRKデータ(129038 + 9) = &H51
            Module1.WRKデータ(129038 + 10) = &HEA
            Module1.WRKデータ(129057 + 0) = &H18
            Module1.WRKデータ(129057 + 1) = &H6D
            Module1.WRKデータ(129057 + 2) = &HFB
            Module1.WRKデータ(129057 + 3) = &H5F
            Module1.WRKデータ(129057 + 4) = &H8D
            Module1.WRKデータ(129057 + 5) = &H27
            Module1.WRKデータ(129057 + 6) = &H51
            Module1.WRKデータ(129057 + 7) = &H8D
            Module1.WRKデータ(129057 + 8) = &H2B
            Module1.WRKデータ(129057 + 9) = &H51
            Module1.WRKデータ(129057 + 10) = &HEA
            ' Starts 5 bytes after the last 11-byte block ends at 129067. Four 10-byte groups
            ' follow, and they differ only at offset 1 (&HF0 to &HF3) and offset 8 (&H20 to &H23).
            Module1.WRKデータ(129073 + 0) = &HAD
            Module1.WRKデータ(129073 + 1) = &HF0
            Module1.WRKデータ(129073 + 2) = &H7
            Module1.WRKデータ(129073 + 3) = &H18
            Module1.WRKデータ(129073 + 4) = &H6D
            Module1.WRKデータ(129073 + 5) = &HFB
            Module1.WRKデータ(129073 + 6) = &H5F
            Module1.WRKデータ(129073 + 7) = &H8D
            Module1.WRKデータ(129073 + 8) = &H20
            Module1.WRKデータ(129073 + 9) = &H51
            Module1.WRKデータ(129073 + 10) = &HAD
            Module1.WRKデータ(129073 + 11) = &HF1
            Module1.WRKデータ(129073 + 12) = &H7
            Module1.WRKデータ(129073 + 13) = &H18
            Module1.WRKデータ(129073 + 14) = &H6D
            Module1.WRKデータ(129073 + 15) = &HFB
            Module1.WRKデータ(129073 + 16) = &H5F
            Module1.WRKデータ(129073 + 17) = &H8D
            Module1.WRKデータ(129073 + 18) = &H21
            Module1.WRKデータ(129073 + 19) = &H51
            Module1.WRKデータ(129073 + 20) = &HAD
            Module1.WRKデータ(129073 + 21) = &HF2
            Module1.WRKデータ(129073 + 22) = &H7
            Module1.WRKデータ(129073 + 23) = &H18
            Module1.WRKデータ(129073 + 24) = &H6D
            Module1.WRKデータ(129073 + 25) = &HFB
            Module1.WRKデータ(129073 + 26) = &H5F
            Module1.WRKデータ(129073 + 27) = &H8D
            Module1.WRKデータ(129073 + 28) = &H22
            Module1.WRKデータ(129073 + 29) = &H51
            Module1.WRKデータ(129073 + 30) = &HAD
            Module1.WRKデータ(129073 + 31) = &HF3
            Module1.WRKデータ(129073 + 32) = &H7
            Module1.WRKデータ(129073 + 33) = &H18
            Module1.WRKデータ(129073 + 34) = &H6D
            Module1.WRKデータ(129073 + 35) = &HFB
            Module1.WRKデータ(129073 + 36) = &H5F
            Module1.WRKデータ(129073 + 37) = &H8D
            Module1.WRKデータ(129073 + 38) = &H23
            Module1.WRKデータ(129073 + 39) = &H51
            ' These three closing bytes end the written region at index 129115.
            Module1.WRKデータ(129073 + 40) = &H4C
            Module1.WRKデータ(129073 + 41) = &H69
            Module1.WRKデータ(129073 + 42) = &HF8
            Return 0
        End If
        ' Reached only when both checks are nonzero. It passes the second check's value back, and
        ' no bytes are written.
        Return Ret
    End Function
End Module
