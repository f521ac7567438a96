' Edits an XTM text file as Shift_JIS in a text box. The file is loaded on open unless XTR新規作成 is
' 1 or the file is missing, and it is written back when saved.
Imports System.IO
Imports System.Text
Public Class XTR編集
    Private Sub XTR編集_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sr As StreamReader

        If XTR新規作成 = 1 Then
            Exit Sub
        End If

        If File.Exists(XTMファイル名) = False Then
            Exit Sub
        End If
        sr = New StreamReader(XTMファイル名, Encoding.GetEncoding("shift_jis"))
        TextBox1.Text = sr.ReadToEnd()
        sr.Close()
    End Sub
    Private Sub 保存するボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存するボタン.Click
        ' False overwrites the whole file rather than appending to it.
        Dim sw As New StreamWriter(XTMファイル名, False, Encoding.GetEncoding("shift_jis"))

        ' 書き込む
        sw.Write(TextBox1.Text)
        ' 閉じる
        sw.Close()

        Me.Close()
        MsgBox("ファイル名「" + XTMファイル名 + "」書込みが終わりました")

    End Sub
    Private Sub 保存しないボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存しないボタン.Click
        Me.Close()
    End Sub
End Class
