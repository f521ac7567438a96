''' <summary>
''' Hands its table to プログラム変更チェック and passes the result back; both branches return ret, so zero
''' yields zero.
''' </summary>
Module マッパー９４


    ''' <summary>
    ''' Like the other modules' tables, it closes with a 0 entry.
    ''' </summary>
    Public ram_mod_094_1() As Integer = {
            112555, 9242367, 112555,
            114882, 114930, 114941, 115067, 116467,
            128297, 128732, 128886, 128964, 129014,
            129186, 129192, 130125, 130232, 130313,
            130455, 130478, 130602, 130622,
            0}

    Public Function マッパー９４_プログラム変更チェック() As Integer

        Dim ret As Integer

        ret = プログラム変更チェック(ram_mod_094_1)

        If ret = 0 Then
            マッパー９４_プログラム変更チェック = 0
            Exit Function
        End If

        マッパー９４_プログラム変更チェック = ret

    End Function

End Module
