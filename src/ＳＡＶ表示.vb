'データダンプ画面が読み取ったＳＡＶデータ（$6000～$7FFF の８Ｋ、読取データ）の１６進表示
Public Class ＳＡＶ表示

    ''' <summary>
    ''' Passes start 0 and 1024 * 8 = 8192, covering the whole 8K read buffer.
    ''' </summary>
    Private Sub ＳＡＶ表示_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ダンプ表示(読取データ, 0, 1024 * 8, ListView1)
    End Sub

End Class
