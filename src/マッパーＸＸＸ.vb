''' <summary>
''' Declares a check whose empty body makes it return Integer's default 0.
''' </summary>
Module マッパーＸＸＸ

    Public Function マッパーＸＸＸ_プログラム変更チェック() As Integer

    End Function

End Module
