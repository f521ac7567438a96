' Handles the main form's cartridge-type selection and the buttons that open other windows or run
' checks. Choosing an entry in RAMカセット選択入力 runs 容量取得, which sets the shared FROM_PRGサイズ and
' FROM_CHRサイズ, fills the two mapper labels and enables or disables マルチカート作成. The マルチカート作成 handler
' reads those sizes back, so a selection must have been processed before that button is pressed.
' The マルチカート作成中 flag is set when the Nin1 window opens and blocks opening it a second time. The
' remaining handlers open history, title-list and backup windows, copy the list view, or run
' bank-switch and field-load checks.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "マルチカート作成"
    Private Sub マルチカート作成_Click(sender As Object, e As EventArgs) Handles マルチカート作成.Click
        ' NES出力フラグ is examined only while it is 0, so once a click with Ctrl and Shift held sets
        ' it to 1, later clicks leave it at 1.
        If NES出力フラグ = 0 Then
            ' Both keys must be held at the moment of the click. Pressing only one of them takes
            ' the Else branch and leaves the flag at 0.
            If My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.ShiftKeyDown Then
                NES出力フラグ = 1
            Else
                NES出力フラグ = 0
            End If
        End If

        ＲＡＭカセット読取_PRG.Enabled = True
        ＲＡＭカセット読取_PRG.Visible = True
        ' The PRG, CHR and backup controls are enabled and shown on every click, even when the
        ' selected type is then rejected below.
        NESファイル表示_PRG.Enabled = True
        NESファイル表示_PRG.Visible = True
        NESファイル表示_CHR.Enabled = True
        NESファイル表示_CHR.Visible = True
        カセットからバックアップデータの読取書込.Enabled = True
        カセットからバックアップデータの読取書込.Visible = True

        ' Ten types are accepted: three mapper 1 sizes and seven mapper 5 sizes. Every mapper 4
        ' entry falls through to the rejection message. 容量取得 has already disabled this button for
        ' those entries.
        If (RAMカセット選択入力.Text = "マッパー１【２Ｍ＋１Ｍ】" Or RAMカセット選択入力.Text =
            "マッパー１【２Ｍ＋０Ｍ】" Or RAMカセット選択入力.Text = "マッパー１【４Ｍ＋０Ｍ】" Or RAMカセット選択入力.Text = "マッパー５【２Ｍ＋２Ｍ】" Or RAMカセット選択入力.Text = "マッパー５【４Ｍ＋０Ｍ】" Or RAMカセット選択入力.Text = "マッパー５【４Ｍ＋４Ｍ】" Or RAMカセット選択入力.Text = "マッパー５【４Ｍ＋８Ｍ】" Or RAMカセット選択入力.Text = "マッパー５【８Ｍ＋４Ｍ】" Or RAMカセット選択入力.Text = "マッパー５【８Ｍ＋０Ｍ】" Or RAMカセット選択入力.Text = "マッパー５【８Ｍ＋８Ｍ】") Then
            ' This is a re-entry guard. While a Nin1 window is open, a second click returns
            ' without creating another one.
            If マルチカート作成中 = 1 Then
                Exit Sub
            End If
            Dim a As Integer

            カセットタイプ = RAMカセット選択入力.Text
            ' InStr returns 0 when the text does not contain "マッパー１". Only mapper 1 and mapper 5
            ' texts reach this point, so 0 means mapper 5.
            a = InStr(カセットタイプ, "マッパー１", CompareMethod.Binary)
            If a = 0 Then
                マッパータイプ = 5
            Else
                マッパータイプ = 1
            End If
            ' A mapper 1 type with no CHR size becomes type 0. For example, "マッパー１【２Ｍ＋０Ｍ】" gets
            ' FROM_CHRサイズ = 0 from 容量取得, so マッパータイプ ends as 0 instead of 1.
            If マッパータイプ = 1 And FROM_CHRサイズ = 0 Then マッパータイプ = 0

            ' 512 * 1024 = &H80000, the PRG size 容量取得 gives to the 4M entries. "マッパー１【４Ｍ＋０Ｍ】" and
            ' "マッパー５【４Ｍ＋０Ｍ】" therefore set 特殊カセット to 1, while "マッパー５【４Ｍ＋４Ｍ】" sets it to 0 because
            ' its CHR size is nonzero.
            If FROM_PRGサイズ = 512 * 1024 And FROM_CHRサイズ = 0 Then
                特殊カセット = 1
            Else
                特殊カセット = 0
            End If
            ' The main controls are disabled and the flag is set before the form is shown. The
            ' window is opened modelessly with Show, so this handler returns at once while the
            ' Nin1 window stays open.
            Dim form As New マルチカート選択
            メイン_コントロール無効設定()
            マルチカート作成中 = 1
            Me.WindowState = FormWindowState.Minimized
            form.Show()
        Else
            MsgBox("このＲＡＭカセットの種類はＮｉｎ１作成に対応していません")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' When the Nin1 window is open, a message is shown but the handler still continues. It stores
    ''' the new text and recomputes the sizes.
    ''' </summary>
    Private Sub RAMカセット選択入力_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RAMカセット選択入力.SelectedIndexChanged
        If マルチカート作成中 = 1 Then
            MsgBox("'NIn1画面が開いているので変更ができません" & vbCrLf & "Nin1画面と一度閉じて再度NIn1起動ボタンを押してください")
        End If
        カセットタイプ = RAMカセット選択入力.Text
        容量取得()
    End Sub

    ''' <summary>
    ''' Maps the selected text to PRG and CHR sizes in bytes. The names count in megabits, so 2M is
    ''' &amp;H40000 (262144 bytes), 4M is &amp;H80000 and 8M is &amp;H100000. The first substring
    ''' match in the nested order wins. If nothing matches, the two labels stay cleared while the
    ''' sizes and the button state keep their previous values.
    ''' </summary>
    Private Sub 容量取得()
        Dim 変数 As Integer

        書込可能マッパー表示.Text = ""
        書込可能マッパー表示２.Text = ""

        変数 = InStr(RAMカセット選択入力.Text, "マッパー１【２Ｍ＋０Ｍ】", CompareMethod.Binary)
        ' A 0M CHR part gives FROM_CHRサイズ = 0. マルチカート作成_Click relies on this to choose mapper type
        ' 0 and the 特殊カセット case.
        If 変数 <> 0 Then
            FROM_PRGサイズ = &H40000
            FROM_CHRサイズ = 0
            書込可能マッパー表示.Text = "・1(CHR-RAM)" & vbCr & "・0" & vbCr & "・2" & vbCr
            書込可能マッパー表示２.Text = "0のみ"
            マルチカート作成.Enabled = True
        Else
            変数 = InStr(RAMカセット選択入力.Text, "マッパー１【４Ｍ＋０Ｍ】", CompareMethod.Binary)
            If 変数 <> 0 Then
                FROM_PRGサイズ = &H80000
                FROM_CHRサイズ = 0
                書込可能マッパー表示.Text = "・1(CHR-RAM)" & vbCr & "・0" & vbCr & "・2" & vbCr & "・Nin1"
                書込可能マッパー表示２.Text = "0のみ"
                マルチカート作成.Enabled = True
            Else
                変数 = InStr(RAMカセット選択入力.Text, "マッパー１【２Ｍ＋１Ｍ】", CompareMethod.Binary)
                If 変数 <> 0 Then
                    FROM_PRGサイズ = &H40000
                    FROM_CHRサイズ = &H20000
                    書込可能マッパー表示.Text = "・1" & vbCr & "・0" & vbCr & "・3" & vbCr & "・87" & vbCr & "・Nin1"
                    書込可能マッパー表示２.Text = "0+3+87の組合せ"
                    マルチカート作成.Enabled = True
                Else
                    変数 = InStr(RAMカセット選択入力.Text, "マッパー４【２Ｍ＋０Ｍ】", CompareMethod.Binary)
                    ' All four mapper 4 branches disable マルチカート作成, matching its rejection of
                    ' mapper 4 types.
                    If 変数 <> 0 Then
                        FROM_PRGサイズ = &H40000
                        FROM_CHRサイズ = 0
                        書込可能マッパー表示.Text = "・4(CHR-RAM)" & vbCr & "・0" & vbCr & "・2"
                        書込可能マッパー表示２.Text = "対応無し"
                        マルチカート作成.Enabled = False
                    Else
                        変数 = InStr(RAMカセット選択入力.Text, "マッパー４【２Ｍ＋２Ｍ】", CompareMethod.Binary)
                        If 変数 <> 0 Then
                            FROM_PRGサイズ = &H40000
                            FROM_CHRサイズ = &H40000
                            書込可能マッパー表示.Text = "・4" & vbCr & "・0" & vbCr & "・3" & vbCr & "・87"
                            書込可能マッパー表示２.Text = "対応無し"
                            マルチカート作成.Enabled = False
                        Else
                            変数 = InStr(RAMカセット選択入力.Text, "マッパー４【４Ｍ＋２Ｍ】", CompareMethod.Binary)
                            If 変数 <> 0 Then
                                FROM_PRGサイズ = &H80000
                                FROM_CHRサイズ = &H40000
                                書込可能マッパー表示.Text = "・4" & vbCr & "・0" & vbCr & "・3" & vbCr & "・87"
                                書込可能マッパー表示２.Text = "対応無し"
                                マルチカート作成.Enabled = False
                            Else
                                変数 = InStr(RAMカセット選択入力.Text, "マッパー４【４Ｍ＋０Ｍ】", CompareMethod.Binary)
                                If 変数 <> 0 Then
                                    FROM_PRGサイズ = &H80000
                                    FROM_CHRサイズ = 0
                                    書込可能マッパー表示.Text = "・4(CHR-RAM)" & vbCr & "・0" & vbCr & "・2"
                                    書込可能マッパー表示２.Text = "対応無し"
                                    マルチカート作成.Enabled = False
                                Else
                                    変数 = InStr(RAMカセット選択入力.Text, "マッパー５【２Ｍ＋２Ｍ】", CompareMethod.Binary)
                                    If 変数 <> 0 Then
                                        FROM_PRGサイズ = &H40000
                                        FROM_CHRサイズ = &H40000
                                        書込可能マッパー表示.Text = "・5(CHR-ROM)" & vbCr & "・Nin1"
                                        書込可能マッパー表示２.Text = "0+3+66+87の組合せ"
                                        マルチカート作成.Enabled = True
                                    Else
                                        変数 = InStr(RAMカセット選択入力.Text, "マッパー５【４Ｍ＋０Ｍ】", CompareMethod.Binary)
                                        If 変数 <> 0 Then
                                            FROM_PRGサイズ = &H80000
                                            FROM_CHRサイズ = 0
                                            書込可能マッパー表示.Text = "・5(CHR-RAM)" & vbCr & "・Nin1"
                                            書込可能マッパー表示２.Text = "0+2+その他組合せ"
                                            マルチカート作成.Enabled = True
                                        Else
                                            変数 = InStr(RAMカセット選択入力.Text, "マッパー５【４Ｍ＋４Ｍ】", CompareMethod.Binary)
                                            If 変数 <> 0 Then
                                                FROM_PRGサイズ = &H80000
                                                FROM_CHRサイズ = &H80000
                                                書込可能マッパー表示.Text = "・5(CHR-ROM)" & vbCr & "・Nin1"
                                                書込可能マッパー表示２.Text = "0+3+66+87+184+その他組合せ"
                                                マルチカート作成.Enabled = True
                                            Else
                                                変数 = InStr(RAMカセット選択入力.Text, "マッパー５【８Ｍ＋４Ｍ】", CompareMethod.Binary)
                                                If 変数 <> 0 Then
                                                    FROM_PRGサイズ = &H100000
                                                    FROM_CHRサイズ = &H80000
                                                    書込可能マッパー表示.Text = "・5（CHR-ROM)" & vbCr & "・Nin1"
                                                    書込可能マッパー表示２.Text = "0+3+66+87+184+その他組合せ"
                                                    マルチカート作成.Enabled = True
                                                Else
                                                    変数 = InStr(RAMカセット選択入力.Text, "マッパー５【８Ｍ＋８Ｍ】", CompareMethod.Binary)
                                                    If 変数 <> 0 Then
                                                        FROM_PRGサイズ = &H100000
                                                        FROM_CHRサイズ = &H100000
                                                        書込可能マッパー表示.Text = "・5(CHR-ROM)" & vbCr & "・Nin1"
                                                        書込可能マッパー表示２.Text = "0+3+66+87+184の組合せ"
                                                        マルチカート作成.Enabled = True
                                                    Else
                                                        変数 = InStr(RAMカセット選択入力.Text, "マッパー５【８Ｍ＋０Ｍ】", CompareMethod.Binary)
                                                        If 変数 <> 0 Then
                                                            FROM_PRGサイズ = &H100000
                                                            FROM_CHRサイズ = 0
                                                            書込可能マッパー表示.Text = "・5(CHR-RAM)" & vbCr & "・Nin1"
                                                            書込可能マッパー表示２.Text = "0+2+その他組合せ"
                                                            マルチカート作成.Enabled = True
                                                        Else
                                                            変数 = InStr(RAMカセット選択入力.Text, "マッパー５【４Ｍ＋８Ｍ】", CompareMethod.Binary)
                                                            ' This is the last test. An unmatched text leaves
                                                            ' the previous sizes in place.
                                                            If 変数 <> 0 Then
                                                                FROM_PRGサイズ = &H80000
                                                                FROM_CHRサイズ = &H100000
                                                                書込可能マッパー表示.Text = "・5(CHR-ROM)" & vbCr & "・Nin1"
                                                                書込可能マッパー表示２.Text = "0+3+66+87+184の組合せ"
                                                                マルチカート作成.Enabled = True
                                                            End If

                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' First reports whether 実行時ロード is 1. It then runs ロードＦＬＤ確認 on six named field definitions in a
    ''' fixed order, each name paired with the FieldDefinitions member of the same name, and finally
    ''' announces completion.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        Dim 結果 As Integer
        Dim アドレス(&H1FFF) As Byte
        If 実行時ロード = 1 Then
            MsgBox("実行時ロード がオン=1です")
        Else
            MsgBox("実行時ロード がオフ=0です")
        End If

        結果 = ロードＦＬＤ確認("R1_999", FieldDefinitions.R1_999)
        結果 = ロードＦＬＤ確認("R1_9992", FieldDefinitions.R1_9992)
        結果 = ロードＦＬＤ確認("R1_MHDR", FieldDefinitions.R1_MHDR)
        結果 = ロードＦＬＤ確認("R1_MHDR2", FieldDefinitions.R1_MHDR2)
        結果 = ロードＦＬＤ確認("R1_MEMRY", FieldDefinitions.R1_MEMRY)
        結果 = ロードＦＬＤ確認("R1_MEMR2", FieldDefinitions.R1_MEMR2)

        MsgBox("終了しました")
    End Sub

    Private Sub 履歴表示ボタン_Click(sender As Object, e As EventArgs) Handles 履歴表示ボタン.Click
        Dim form As New 履歴表示

        form.Show()
    End Sub

    Private Sub 対応マッパ一覧表_Click(sender As Object, e As EventArgs) Handles 対応マッパ一覧表.Click
        ' The page is opened through the shell's file association, using a path built from the
        ' folder in 実行フォルダ名.
        System.Diagnostics.Process.Start(実行フォルダ名 & "\FamTitleList.htm")
    End Sub

    Private Sub カセットからバックアップデータの読取書込_Click(sender As Object, e As EventArgs) Handles カセットからバックアップデータの読取書込.Click
        ' When オープンＳＷ is 0, the handler logs a message to the main list view, beeps and returns
        ' without opening the backup window.
        If オープンＳＷ = 0 Then
            メイン_HDL.ListView1.Items.Add(New System.Windows.Forms.ListViewItem("ＰＩＣ３２ＵＳＢ装置を使用を終了出来ません"))
            System.Media.SystemSounds.Beep.Play()
            Exit Sub
        End If
        Dim form As New バックアップ処理

        ' My.Forms returns the project's default instance of バックアップ処理, so repeated clicks show
        ' that same instance instead of the one created just above.
        My.Forms.バックアップ処理.Show()
    End Sub

    Private Sub リストコピー1_Click(sender As Object, e As EventArgs) Handles リストコピー1.Click
        リストコピー(ListView1)
    End Sub

    Private Sub Button1_Click_2(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Writes 0 to &amp;H7EF8, then steps 仮AH through 0 to &amp;HF, sixteen values in all. Each
    ''' value is written to &amp;H7EFA and followed by a read of &amp;H8000 (32768) bytes starting
    ''' at &amp;H8000 into TMPデータ, with results listed in ListView1.
    ''' </summary>
    Private Sub テストボタン_Click(sender As Object, e As EventArgs)
        Dim 仮AH As Integer

        ＲＯＭバンク切替新(&H7EF8, 0)
        For 仮AH = 0 To &HF Step 1
            ＲＯＭバンク切替新(&H7EFA, 仮AH)
            マッパー番号_000_読取(TMPデータ, &H8000, &H8000, 1, 0, 3, 11, ListView1)
        Next
    End Sub
End Class
