''' <summary>
''' Passes its zero-terminated integer table to プログラム変更チェック and returns that result unchanged,
''' whether zero or not.
''' </summary>
Module マッパー９３


    Public ram_mod_093_01() As Integer = {
            117860, 9240672, 117860,
            0}

    Public Function マッパー９３_プログラム変更チェック() As Integer

        Dim ret As Integer

        ret = プログラム変更チェック(ram_mod_093_01)

        If ret = 0 Then
            マッパー９３_プログラム変更チェック = 0
            Exit Function
        End If

        マッパー９３_プログラム変更チェック = ret

    End Function

End Module
