''' <summary>
''' Hands its zero-terminated table to プログラム変更チェック and returns the result, zero or nonzero, without
''' touching any other data.
''' </summary>
Module マッパー９７


    ''' <summary>
    ''' The entries are not in ascending order, and a 0 closes the table.
    ''' </summary>
    Public ram_mod_097_01() As Integer = {
            248921, 10289280, 248921,
            248988, 229406, 247209, 247238, 249509,
            251223, 251398, 248956, 247841, 249634,
            229508, 233163, 246038, 246174, 246282,
            253518, 253614,
            0}

    Public Function マッパー９７_プログラム変更チェック() As Integer

        Dim ret As Integer

        ret = プログラム変更チェック(ram_mod_097_01)

        If ret = 0 Then
            マッパー９７_プログラム変更チェック = 0
            Exit Function
        End If

        マッパー９７_プログラム変更チェック = ret

    End Function

End Module
