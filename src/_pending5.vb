'仮宣言（issue 5 で実装して削除する）
Partial Public Class マルチカート選択
    Public Function ファミコン文字変換(ByVal 文字列 As String, ByRef バッファ() As Byte, ByVal 行 As Integer) As Integer
        Return 1
    End Function
    Private Sub 表示タイトル名_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    End Sub
    Private Sub 表示タイトル名_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
    End Sub
    Private Sub 表示タイトル名_Dragdrop(ByVal sender As Object, ByVal e As DragEventArgs)
    End Sub
    Private Sub 表示タイトル名_Enter(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub 表示タイトル名_Leave(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub 選択ファイル名_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
    End Sub
    Private Sub 選択ファイル名_Dragdrop(ByVal sender As Object, ByVal e As DragEventArgs)
    End Sub
    Private Sub 選択ファイル名_Enter(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub 選択ファイル名_Leave(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub 選択ファイル名_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub
    Public Sub CRCSET_ファイル読取()
        CRCSET_CTR = 0
    End Sub
    Public Sub ＲＡＭ作成日時表示処理()
    End Sub
End Class
Public Class MSG_LST
    Inherits System.Windows.Forms.Form
    Public ListView1 As New ListView
End Class
Public Class ユーザ設定
    Inherits System.Windows.Forms.Form
    Public 背景色番号 As New TextBox
    Public 文字色番号 As New TextBox
End Class
Public Class ListViewItemComparer
    Implements IComparer
    Public Sub New(ByVal 列 As Integer)
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Return 0
    End Function
End Class
