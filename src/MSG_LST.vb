'Ｎｉｎ１作成中のメッセージ一覧（マルチカート選択の Load で LIST1 がここを指す）
Public Class MSG_LST

End Class
