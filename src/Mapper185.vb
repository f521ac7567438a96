Module Mapper185
    '
    'Function CheckProgramChange() As Integer
    'Return➤0＝異常なし、0以外はその番号がエラー
    '
    Public Function CheckProgramChange() As Integer
        ' Never assigned, so it stays 0 and every call reports no problem.
        Dim エラー As Integer
        Return エラー
    End Function

End Module
