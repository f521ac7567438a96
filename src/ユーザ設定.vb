'メニューの背景色・文字色の番号（FORM1.12.vb, Form1.13.vb, Form1.14.vb が既定インスタンスから読む）
Public Class ユーザ設定

End Class
