' Runs when the form closes: while a write is in progress it blocks closing unless the user
' chooses a forced process exit; otherwise it saves each row's text to settings and hands control
' back to the main window.
Partial Public Class マルチカート選択
    Inherits System.Windows.Forms.Form

    Private Sub マルチカート選択_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim i As Integer

        AutoScroll = True
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Dpi

        ' A 書込中SW value of 1 marks an active write; any other value lets the close go ahead.
        If 書込中SW = 1 Then
            MsgBox("現在書き込み中なので終了できません。" & vbCrLf & _
                   "書込み中止ボタンを押して書き込みが終了してから終了させてください")

            If MessageBox.Show("現在書き込み中なので終了できません。" & vbCr & "強制終了しますか?", "書込み中止", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                MsgBox("強制終了しますので、吸出し機本体はＵＳＢケーブルから抜いて、起動後再接続して下さい。")

                ' Exit code 10 ends the whole process at once, so the cancel below is never
                ' reached.
                Environment.Exit(10)
            End If

            ' Reached only when the user answers No, keeping the form open.
            e.Cancel = True

        Else

            For i = 0 To 最大作成テーブル数 - 1
                ' Keys get a two-digit suffix, so row 3 is saved under 選択ファイル名_03.
                My.Settings("選択ファイル名" & Format(i, "_00")) = 選択ファイル名(i).Text
                My.Settings("表示タイトル名" & Format(i, "_00")) = 表示タイトル名(i).Text
                My.Settings("PRGページ数表示" & Format(i, "_00")) = PRGページ数表示(i).Text
                My.Settings("CHRページ数表示" & Format(i, "_00")) = CHRページ数表示(i).Text
            Next

            マルチカート作成中 = 0
            LIST1 = LIST2

            LIST1 = Form1.ListView1
            メイン_コントロール有効設定()
            初期設定完了2 = 0
            ' Sizes are cleared only when PRG変更 is 1, and the flag is then reset.
            If PRG変更 = 1 Then
                PRGサイズ = 0
                CHRサイズ = 0
                PRG変更 = 0
            End If

            Form1.WindowState = FormWindowState.Normal

        End If
    End Sub

End Class
