''' <summary>
''' Passes a fixed integer table to プログラム変更チェック and returns that call's result to the caller.
''' </summary>
Module マッパー１８８
    ''' <summary>
    ''' Public and shared, so edits here change every check that uses it; the last entry is 0.
    ''' </summary>
    Public ram_mod_188_1() As Integer = {94585, 10027200, 94585, 115222, 115620, 115680, 115691, 117075, 117421, 117440, 117459, 117670, 118289, 118300, 118325, 118402, 118425, 118784, 119243, 119254, 119463, 119736, 120055, 120819, 125119, 126668, 126684, 0}
    Public Function マッパー１８８_プログラム変更チェック() As Integer
        Dim ret As Integer

        ret = プログラム変更チェック(ram_mod_188_1)
        ' Both branches return ret, so zero and nonzero results pass through unchanged.
        If (ret = 0) Then
            マッパー１８８_プログラム変更チェック = 0
        Else
            マッパー１８８_プログラム変更チェック = ret
        End If


    End Function


End Module
