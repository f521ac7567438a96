''' <summary>
''' Holds a single parameterless function that returns zero on every call and shares no state.
''' </summary>
Module マッパー２４
    ''' <summary>
    ''' The result comes from assigning zero to the function's own name, so callers always get 0.
    ''' </summary>
    Public Function マッパー２４_プログラム変更チェック() As Integer
        マッパー２４_プログラム変更チェック = 0
    End Function
End Module
