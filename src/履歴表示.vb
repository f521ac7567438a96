'読込履歴の表示（履歴情報更新が新しい順に保存した行をそのまま並べる）
Public Class 履歴表示

    Private Sub 履歴表示_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim 行 As String

        ' Each CRLF-separated stored history entry becomes one list row, kept in stored order.
        For Each 行 In Split(My.Settings("履歴情報"), vbCrLf)
            ' Skips empty pieces, such as one after a trailing CRLF.
            If 行.Length <> 0 Then
                ListView1.Items.Add(New ListViewItem(行))
            End If
        Next
    End Sub

End Class
