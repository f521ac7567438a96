''' <summary>
''' Declares a check whose empty body makes it return Integer's default 0.
''' </summary>
Module マッパー９６

    Public Function マッパー９６_プログラム変更チェック() As Integer

    End Function

End Module
