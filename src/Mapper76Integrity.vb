''' <summary>
''' Runs プログラム変更チェック on the single three-element table ram_mod_076_01. When the check gives 0, it
''' writes 96 fixed bytes into WRKデータ between &amp;H1C11C and &amp;H1C944 and returns 0. Otherwise
''' it returns the check's own code. The writes form sixteen pairs: three &amp;HEA bytes at an
''' address A, then &amp;H20, a varying middle byte and &amp;H5C at A + 6. The three bytes from A +
''' 3 to A + 5 are left as they were.
''' </summary>
Module Mapper76Integrity
    ''' <summary>
    ''' Unlike the other tables in this program, this one is only a zero, one large value and a
    ''' closing &amp;H0.
    ''' </summary>
    Public ram_mod_076_01() As Integer = {&H0, &H9F3DA143, &H0}

    ''' <summary>
    ''' Both branches end with the check's own code, so the result equals what プログラム変更チェック returned;
    ''' only the side effect on WRKデータ differs.
    ''' </summary>
    Function CheckMapper76ProgramChange() As Integer
        Dim リターンコード As Integer
        リターンコード = プログラム変更チェック(ram_mod_076_01)
        If リターンコード = 0 Then
            Dim startAdr As Integer

            ' First pair: &H1C11C to &H1C11E take &HEA, and &H1C122 to &H1C124 take the three-byte
            ' group. &H1C11F to &H1C121 stay untouched.
            startAdr = &H1C11C
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C122
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HC
            WRKデータ(startAdr + 2) = &H5C
            ' The next pair starts five bytes after the previous group's start, so &H1C125 and
            ' &H1C126 keep their old values.
            startAdr = &H1C127
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C12D
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HF
            WRKデータ(startAdr + 2) = &H5C
            ' Second run of four pairs, from &H1C64B to &H1C67D. The middle bytes go &H6, &H9,
            ' &H0, &H3 here.
            startAdr = &H1C64B
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C651
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &H6
            WRKデータ(startAdr + 2) = &H5C
            ' The gap from &H1C65E to &H1C669 between this pair and the next is wider than
            ' elsewhere in the run; those bytes are not written.
            startAdr = &H1C656
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C65C
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &H9
            WRKデータ(startAdr + 2) = &H5C
            startAdr = &H1C66A
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C670
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &H0
            WRKデータ(startAdr + 2) = &H5C
            startAdr = &H1C675
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C67B
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &H3
            WRKデータ(startAdr + 2) = &H5C
            ' Third run of two pairs, &H1C6A9 to &H1C6BC, reusing the middle bytes &H6 and &H9.
            startAdr = &H1C6A9
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C6AF
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &H6
            WRKデータ(startAdr + 2) = &H5C
            startAdr = &H1C6B4
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C6BA
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &H9
            WRKデータ(startAdr + 2) = &H5C
            ' From here on, four runs of two pairs each (&H1C886, &H1C8BC, &H1C8F8, &H1C931) all
            ' use &HC then &HF as middle bytes.
            startAdr = &H1C886
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C88C
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HC
            WRKデータ(startAdr + 2) = &H5C
            startAdr = &H1C891
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C897
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HF
            WRKデータ(startAdr + 2) = &H5C
            startAdr = &H1C8BC
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C8C2
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HC
            WRKデータ(startAdr + 2) = &H5C
            startAdr = &H1C8C7
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C8CD
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HF
            WRKデータ(startAdr + 2) = &H5C
            startAdr = &H1C8F8
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C8FE
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HC
            WRKデータ(startAdr + 2) = &H5C
            startAdr = &H1C903
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C909
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HF
            WRKデータ(startAdr + 2) = &H5C
            ' Last run. Its final group ends at &H1C944, the highest address written, so WRKデータ
            ' must accept indexes at least that large.
            startAdr = &H1C931
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C937
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HC
            WRKデータ(startAdr + 2) = &H5C
            startAdr = &H1C93C
            WRKデータ(startAdr + 0) = &HEA
            WRKデータ(startAdr + 1) = &HEA
            WRKデータ(startAdr + 2) = &HEA
            startAdr = &H1C942
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HF
            WRKデータ(startAdr + 2) = &H5C
            ' Returns without calling プログラム変更チェック again, so the check never sees these writes
            ' during this call.
            Return 0
        End If

        Return リターンコード
    End Function
End Module
