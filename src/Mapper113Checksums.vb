''' <summary>
''' Passes twelve integer tables to プログラム変更チェック and folds the results into one flag with a bitwise
''' And. Because ret starts at 1, the function returns only 0 or 1 and never the check's own value.
''' The other mapper modules instead return ret as the check gave it.
''' </summary>
Module Mapper113Checksums
    Public ram_mod_113_01() As Integer = {&H428B, &H9D8FC2, &H428B, &H65B2, &H0}
    Public ram_mod_113_02() As Integer = {&H2734, &H9DC2AB, &H2734, &H2737, &H0}
    Public ram_mod_113_03() As Integer = {&H269F, &H8D0080, &H269F, &H0}
    Public ram_mod_113_04() As Integer = {&H7CCC, &H8D2041, &H7CCC, &H7CDC, &H7D13, &H7F8A, &H7F9B, &H7FA8, &HFF8A, &HFF9B, &HFFA8, &H0}
    Public ram_mod_113_05() As Integer = {&H7FA9, &H9D1240, &H7FA9, &HB808, &HFFA9, &H0}
    Public ram_mod_113_06() As Integer = {&H1D11, &H9D049D, &H1D11, &H0}
    Public ram_mod_113_07() As Integer = {&H4BB6, &H8D2041, &H4BB6, &H4BC8, &H0}
    Public ram_mod_113_08() As Integer = {&H12F, &H9D0A86, &H12F, &H16A, &H5F6, &H0}
    Public ram_mod_113_09() As Integer = {&H73, &H9DAE80, &H73, &H147F, &H536B, &H0}
    Public ram_mod_113_10() As Integer = {&HBD8, &H8D0141, &HBD8, &HBDF, &H656B, &H6574, &H8030, &HA065, &H0}
    Public ram_mod_113_11() As Integer = {&H22, &H9D2680, &H22, &H8022, &H0}
    Public ram_mod_113_12() As Integer = {&H19, &H8D0141, &H19, &H370, &H2FEB, &H0}
    Function Mapper113CheckProgramChange() As Integer
        Dim ret As Integer

        ' All twelve tables go through the check in numeric order. A 0 result does not stop the
        ' sequence, and the result is 0 when any table matched.
        ret = 1
        ' And on two Integers is bitwise: 1 And 1 keeps ret at 1, 1 And 0 drops it to 0, and once
        ' ret is 0 every later And leaves it at 0.
        ret = ret And プログラム変更チェック(ram_mod_113_01)
        ret = ret And プログラム変更チェック(ram_mod_113_02)
        ret = ret And プログラム変更チェック(ram_mod_113_03)
        ret = ret And プログラム変更チェック(ram_mod_113_04)
        ret = ret And プログラム変更チェック(ram_mod_113_05)
        ret = ret And プログラム変更チェック(ram_mod_113_06)
        ret = ret And プログラム変更チェック(ram_mod_113_07)
        ret = ret And プログラム変更チェック(ram_mod_113_08)
        ret = ret And プログラム変更チェック(ram_mod_113_09)
        ret = ret And プログラム変更チェック(ram_mod_113_10)
        ret = ret And プログラム変更チェック(ram_mod_113_11)
        ret = ret And プログラム変更チェック(ram_mod_113_12)
        ' A thirteenth table needs its own ret = ret And line, because the tables are not looped
        ' over.
        Return ret
    End Function
End Module
