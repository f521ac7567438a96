''' <summary>
''' Checks RAM for program changes by passing one integer table to プログラム変更チェック and returning its
''' code.
''' </summary>
Module Mapper180
    Public ram_mod_180_01() As Integer = {107, &H9D7180, 107, 0}  'マッパー#180 プログラム変更チェック（ＲＡＭ用）
    '
    'Function CheckProgramChange() As Integer
    'ＲＡＭのプログラム変更をチェック
    'Return➤0＝異常なし、0以外はその番号がエラー
    '
    Public Function CheckProgramChange() As Integer
        Dim エラー As Integer = プログラム変更チェック(ram_mod_180_01)

        ' Both branches return エラー unchanged, so this test adds no mapping.
        If エラー = 0 Then
            Return 0
        Else
            Return エラー
        End If

    End Function

End Module
