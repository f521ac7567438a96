''' <summary>
''' Runs プログラム変更チェック once on ram_mod_731 and returns its code unchanged, since the 0 branch and the
''' fall-through return the same value.
''' </summary>
Module Mapper73Integrity
    Public ram_mod_731() As Integer = {&H120FA, &H8C00C0, &H80120FA, &H1801E525, &H1801E538, &H1801E542, &H1801E54E,
        &H1801E60E, &H1801E65B, &H1E696, &H1801E70D, &HC01E713, &H1801E719, &H0}

    Function CheckMapper73ProgramChange() As Integer
        Dim リターンコード As Integer
        リターンコード = プログラム変更チェック(ram_mod_731)
        If リターンコード = 0 Then
            Return 0
        End If
        Return リターンコード
    End Function
End Module
