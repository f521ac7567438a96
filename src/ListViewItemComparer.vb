'********************************************************
'   ListView の列の並べ替え（NIN1画面保存読込の列クリック）
'   テキストアライン=1（右寄せの列）は数値で、比較方法=1 は逆順
'********************************************************
Public Class ListViewItemComparer
    Implements IComparer

    ''' <summary>
    ''' Index into each item's SubItems, fixed for this comparer, so sorting by another column needs
    ''' a new comparer.
    ''' </summary>
    Private 列 As Integer

    Public Sub New(ByVal 列番号 As Integer)
        列 = 列番号
    End Sub

    ''' <summary>
    ''' テキストアライン and 比較方法 are read on every call, not stored by the constructor, so they must be set
    ''' before the sort runs.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim 文字１ As String = CType(x, ListViewItem).SubItems(列).Text
        Dim 文字２ As String = CType(y, ListViewItem).SubItems(列).Text
        Dim 結果 As Integer

        ' "128KB" の様な単位付きも Val で数値にして比べる
        If テキストアライン = 1 Then
            結果 = Val(文字１).CompareTo(Val(文字２))
        Else
            結果 = StrComp(文字１, 文字２, CompareMethod.Binary)
        End If
        If 比較方法 = 1 Then
            結果 = -結果
        End If
        Return 結果
    End Function
End Class
