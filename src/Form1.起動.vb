' Startup, shutdown and file-drop handling for the main form. Load blocks a second running copy,
' stamps the title with the executable's write time, fills the cassette-type list and prepares
' shared state before marking setup complete. It then registers an exit handler that closes the
' USB device if it is open. Both startup and a file drop end in ファイル読込, which reads from the path
' in NES読込ファイル名入力.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        実行Ｙサイズ = ClientSize.Height
        比率Ｙサイズ = 実行Ｙサイズ * 100 / 基本Ｙサイズ

        Try
            ' Any other process with the same name counts as a running copy. Returning here leaves
            ' the Try, so the exit handler and palette below are never set up.
            If System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
                MessageBox.Show(Me, "多重起動はできません。", "ＲＡＭツール", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Close()
                Return
            End If

            Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Dpi

            Dim PathName As String = System.Windows.Forms.Application.ExecutablePath
            Dim S As String = Format(System.IO.File.GetLastWriteTime(PathName), "yyyy年M月 作成")
            Text = Text & ChrW(12288) & S


            メイン_HDL = Me

            実行時ロード = 0

            実行フォルダ名 = System.Windows.Forms.Application.StartupPath
            コンピュータ名 = System.Net.Dns.GetHostName()

            If 実行時ロード = 1 Then
                MessageBox.Show(Me, "ＦＬＤは実行時ロードされます", "ＲＡＭツール", MessageBoxButtons.OK, MessageBoxIcon.Error)
                NES出力フラグ = 1
            End If

            If コンピュータ名 = "DEVPC1.example" Then NES出力フラグ = 1
            If コンピュータ名 = "DEVPC2.example" Then NES出力フラグ = 1 'ファイル名文字化けにより、必要
            If コンピュータ名 = "DEVPC3.example" Then NES出力フラグ = 1
            If コンピュータ名 = "DEVPC4.example" Then NES出力フラグ = 1
            If コンピュータ名 = "DEVPC5.example" Then NES出力フラグ = 1
            If コンピュータ名 = "DEVPC6.example" Then NES出力フラグ = 1

            FSRフォルダー名 = "D:\FSR\"

            FSRフォルダー名 = "D:\ＲＡＭカセット書込ツール4\FSR\"

            If NES出力フラグ = 1 Then テスト機能ボタン.Visible = 1


            キャラコード = Integer.Parse(Format(Now(), "ss")) And 1

            RAMカセット選択入力.Items.Add("マッパー１【２Ｍ＋０Ｍ】")

            RAMカセット選択入力.Items.Add("マッパー１【２Ｍ＋１Ｍ】")
            RAMカセット選択入力.Items.Add("マッパー１【４Ｍ＋０Ｍ】")
            RAMカセット選択入力.Items.Add("マッパー４【４Ｍ＋２Ｍ】")
            RAMカセット選択入力.Items.Add("マッパー４【４Ｍ＋０Ｍ】")
            RAMカセット選択入力.Items.Add("マッパー５【４Ｍ＋０Ｍ】")
            RAMカセット選択入力.Items.Add("マッパー５【４Ｍ＋４Ｍ】")
            RAMカセット選択入力.Items.Add("マッパー５【８Ｍ＋０Ｍ】")
            RAMカセット選択入力.Items.Add("マッパー５【８Ｍ＋４Ｍ】")
            RAMカセット選択入力.Items.Add("マッパー５【８Ｍ＋８Ｍ】")

            ' Index 2 is the third entry added above, マッパー１【４Ｍ＋０Ｍ】.
            If RAMカセット選択入力.Text = "" Then RAMカセット選択入力.SelectedIndex = 2  'Preet設定

            表示１６進文字列テーブル初期設定()
            表示文字列テーブル初期設定()
            LIST1 = ListView1

            書込中止オブジェクト = 書込中止
            書込中止オブジェクト色 = 書込中止.BackColor

            容量取得()


            ' A file is read at startup only when a path is already in the input box.
            If NES読込ファイル名入力.Text <> "" Then ファイル読込()

            SendMessage(プログレス.Handle, 1033, 0, New COLORREF(Color.Yellow))

            カセットタイプ = RAMカセット選択入力.Text

            MemSet(FFデータ, 255, 16384)

            初期設定完了 = 1


            FieldDefinitions.FLD_GET_OBJ()

            Try
                System.Diagnostics.Process.GetCurrentProcess.PriorityClass = System.Diagnostics.ProcessPriorityClass.High
            Catch ex As System.ComponentModel.Win32Exception
                '優先度を上げる権限が無い場合（一般ユーザ）はそのまま続ける
            End Try



            フル書込モード.Checked = True

        Catch ex As Exception
            ' Any failure during setup is shown and ends Load early, skipping the ApplicationExit
            ' registration and the palette load.
            MessageBox.Show(ex.Message)
            Return
        End Try

        AddHandler Application.ApplicationExit, AddressOf Application_ApplicationExit

        パレットRGB = My.Resources.パレットRGB

    End Sub


    ''' <summary>
    ''' Closes the USB handle only while オープンＳＷ is 1, then clears the flag. The handler also
    ''' unregisters itself.
    ''' </summary>
    Private Sub Application_ApplicationExit(ByVal sender As Object, ByVal e As System.EventArgs)
        If オープンＳＷ = 1 Then
            DLL_USB_CLOSE(CUSB_HANDLE)
            オープンＳＷ = 0
        End If
        RemoveHandler Application.ApplicationExit, AddressOf Application_ApplicationExit
    End Sub


    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops get the Copy effect. Any other data leaves the effect unchanged.
            e.Effect = DragDropEffects.Copy
        Else
            Return
        End If
    End Sub


    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        ' The file is read only when it is actually dropped.
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Return

        Dim FileName As String = ""

        ' Only the first of several dropped files is used.
        FileName = e.Data.GetData(DataFormats.FileDrop)(0)

        ' File.Exists is False for a directory as well, so dropping a folder also shows this
        ' message.
        If System.IO.File.Exists(FileName) = 0 Then
            MsgBox("ファイルを選んでください")
            Return
        End If

        NES読込ファイル名入力.Text = FileName
        ファイル読込()

    End Sub


End Class
