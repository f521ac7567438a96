'仮宣言（issue 6 で実装して削除する）
Partial Public Class マルチカート選択
    Public Function マルチカート書込実行_R5(ByVal 書込区分 As Integer) As Integer
        Return 1
    End Function
    Public Function nsf_cvt(ByVal NO As Integer, ByVal ロードアドレス As Integer, ByRef データ() As Byte, ByVal 長さ As Integer, ByVal INIT As Integer, ByVal PLAY As Integer, ByVal PAL_NTSC As Integer, ByVal ris_ptr As Integer) As Integer
        Return 0
    End Function
End Class
