''' <summary>
''' Checks a single integer table with プログラム変更チェック and returns its result; the 0 branch and the Else
''' branch give the same value.
''' </summary>
Module Mapper11Checksums
    Public ram_mod_11_1() As Integer = {&H29, &H8D3B80, &H29, &H21, &H19, &H7FDC, &HFFDC, &H7EA1, &H7EC9, &H7EE2, &H7EFF, &H7F14, &H7F45, &H7F5A, &H7F9B, &H7FC4, &H7FD0, &HFEA1, &HFEC9, &HFEE2, &HFEFF, &HFF14, &HFF45, &HFF5A, &HFF9B, &HFFC4, &HFFD0, &H0}

    Function Mapper11CheckProgramChange() As Integer

        Dim ret As Integer
        ret = プログラム変更チェック(ram_mod_11_1)
        If (ret = 0) Then
            Return (0)
        Else
            Return ret
        End If

    End Function

End Module
