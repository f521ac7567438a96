'メニューの背景色・文字色の番号（Form1.SVX読取.vb, Form1.SVX読取４.vb, Form1.SVX読取_20.vb が既定インスタンスから読む）
Public Class ユーザ設定

End Class
