'仮宣言（issue 4 で実装して削除する）
Partial Module Module1
    Public Function FDS_TO_NES_CVT(ByRef NESヘダー() As Byte, ByRef CHRデータ() As Byte, ByRef PRGデータ() As Byte) As Integer
        Return 1
    End Function
End Module
Partial Public Class Form1
    Public Sub DISKSYS_MOD_RTN()
    End Sub
End Class
Public Class 履歴表示
    Inherits System.Windows.Forms.Form
End Class
Public Class ＳＡＶ表示
    Inherits System.Windows.Forms.Form
End Class
