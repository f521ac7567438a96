''' <summary>
''' Checks a RAM cartridge for program changes by running プログラム変更チェック on three integer tables in
''' turn, returning 0 as soon as any table yields 0.
''' </summary>
Module Mapper184
    Public ram_mod_1841() As Integer = {1529, &H8D0060, 1529, 0}  'マッパー#184 プログラム変更０（ＲＡＭ用）
    Public ram_mod_1842() As Integer = {&H2B72, &H8D0060, &H2B72, &H34FA, 0}  'マッパー#184 プログラム変更１（ＲＡＭ用）
    Public ram_mod_1843() As Integer = {&H149F, &H8D0060, &H149F, &H51BF, 0}  'マッパー#184 プログラム変更２（ＲＡＭ用）
    '
    'Function CheckProgramChange() As Integer
    'ＲＡＭカセットのプログラム変更をチェック
    'Return➤0＝異常なし、0以外はその番号がエラー
    '
    Public Function CheckProgramChange() As Integer
        Dim エラー As Integer
        エラー = プログラム変更チェック(ram_mod_1841)
        If エラー = 0 Then
            Return 0
        End If

        エラー = プログラム変更チェック(ram_mod_1842)
        If エラー = 0 Then
            Return 0
        End If

        エラー = プログラム変更チェック(ram_mod_1843)
        ' Only the third table's error code can reach the caller, since the codes from the first
        ' two checks are overwritten.
        If エラー = 0 Then
            Return 0
        Else
            'エラー
            Return エラー
        End If

    End Function

End Module
