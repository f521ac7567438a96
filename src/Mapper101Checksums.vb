''' <summary>
''' Holds one integer table and returns whatever プログラム変更チェック reports for it, unchanged, because both
''' return paths give ret.
''' </summary>
Module Mapper101Checksums

    Public ram_mod_101_1() As Integer = {&H440, &H8D0060, &H440, &HA83, &HD99, &H0}

    Function Mapper101CheckProgramChange() As Integer
        Dim ret As Integer

        ret = プログラム変更チェック(ram_mod_101_1)
        If (ret = 0) Then
            Return (0)
        End If
        Return (ret)


    End Function

End Module
