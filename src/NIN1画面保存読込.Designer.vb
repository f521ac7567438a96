<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NIN1画面保存読込
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ＲＡＭタイプ表示 = New System.Windows.Forms.Label()
        Me.PRGページ数表示 = New System.Windows.Forms.Label()
        Me.CHRページ数表示 = New System.Windows.Forms.Label()
        Me.出力NESファイル名表示 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Nin1画面ファイルに保存ボタン = New System.Windows.Forms.Button()
        Me.NIn1名称ボックス = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Nin1画面名称表示 = New System.Windows.Forms.TextBox()
        Me.Nin1画面を変更ボタン = New System.Windows.Forms.Button()
        Me.再表示ボタン = New System.Windows.Forms.Button()
        Me.名称設定ボタン = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.終了ボタン = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.HoverSelection = True
        Me.ListView1.Location = New System.Drawing.Point(22, 33)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(862, 122)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "No."
        Me.ColumnHeader8.Width = 30
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "ＮＩＮ１画面名称"
        Me.ColumnHeader9.Width = 267
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "ＲＡＭタイプ"
        Me.ColumnHeader10.Width = 120
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "PRGページ"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader11.Width = 80
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "CHRページ"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 80
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "作成日時"
        Me.ColumnHeader13.Width = 110
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "保存ファイル名"
        Me.ColumnHeader14.Width = 135
        '
        'ListView2
        '
        Me.ListView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader15, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HoverSelection = True
        Me.ListView2.Location = New System.Drawing.Point(22, 258)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(866, 329)
        Me.ListView2.TabIndex = 1
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "No."
        Me.ColumnHeader16.Width = 30
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "開始"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader15.Width = 45
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "タイトル名"
        Me.ColumnHeader1.Width = 173
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "PRG頁数"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "CHR頁数"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "ファイル名"
        Me.ColumnHeader4.Width = 230
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "マッパ"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "PRGサイズ"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 70
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "CHRサイズ"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 70
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(478, 194)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ＲＡＭタイプ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 195)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "NIN1画面名称"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(326, 230)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "CHRページ数"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(168, 230)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "PRGページ数"
        '
        'ＲＡＭタイプ表示
        '
        Me.ＲＡＭタイプ表示.BackColor = System.Drawing.Color.Gold
        Me.ＲＡＭタイプ表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ＲＡＭタイプ表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ＲＡＭタイプ表示.Location = New System.Drawing.Point(544, 190)
        Me.ＲＡＭタイプ表示.Name = "ＲＡＭタイプ表示"
        Me.ＲＡＭタイプ表示.Size = New System.Drawing.Size(128, 21)
        Me.ＲＡＭタイプ表示.TabIndex = 7
        Me.ＲＡＭタイプ表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PRGページ数表示
        '
        Me.PRGページ数表示.BackColor = System.Drawing.Color.Gold
        Me.PRGページ数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PRGページ数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PRGページ数表示.Location = New System.Drawing.Point(244, 227)
        Me.PRGページ数表示.Name = "PRGページ数表示"
        Me.PRGページ数表示.Size = New System.Drawing.Size(76, 18)
        Me.PRGページ数表示.TabIndex = 8
        Me.PRGページ数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CHRページ数表示
        '
        Me.CHRページ数表示.BackColor = System.Drawing.Color.Gold
        Me.CHRページ数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CHRページ数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHRページ数表示.Location = New System.Drawing.Point(402, 227)
        Me.CHRページ数表示.Name = "CHRページ数表示"
        Me.CHRページ数表示.Size = New System.Drawing.Size(77, 18)
        Me.CHRページ数表示.TabIndex = 9
        Me.CHRページ数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '出力NESファイル名表示
        '
        Me.出力NESファイル名表示.BackColor = System.Drawing.Color.Gold
        Me.出力NESファイル名表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.出力NESファイル名表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.出力NESファイル名表示.Location = New System.Drawing.Point(566, 224)
        Me.出力NESファイル名表示.Name = "出力NESファイル名表示"
        Me.出力NESファイル名表示.Size = New System.Drawing.Size(318, 21)
        Me.出力NESファイル名表示.TabIndex = 10
        Me.出力NESファイル名表示.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(487, 231)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "NESファイル名"
        '
        'Nin1画面ファイルに保存ボタン
        '
        Me.Nin1画面ファイルに保存ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Nin1画面ファイルに保存ボタン.Location = New System.Drawing.Point(693, 174)
        Me.Nin1画面ファイルに保存ボタン.Name = "Nin1画面ファイルに保存ボタン"
        Me.Nin1画面ファイルに保存ボタン.Size = New System.Drawing.Size(169, 37)
        Me.Nin1画面ファイルに保存ボタン.TabIndex = 12
        Me.Nin1画面ファイルに保存ボタン.Text = "Nin1画面ファイルに保存"
        Me.ToolTip1.SetToolTip(Me.Nin1画面ファイルに保存ボタン, "下のリスト内容が画面名称で設定した名前でファイルに保存されます。")
        Me.Nin1画面ファイルに保存ボタン.UseVisualStyleBackColor = True
        '
        'NIn1名称ボックス
        '
        Me.NIn1名称ボックス.BackColor = System.Drawing.Color.SkyBlue
        Me.NIn1名称ボックス.FormattingEnabled = True
        Me.NIn1名称ボックス.Location = New System.Drawing.Point(104, 161)
        Me.NIn1名称ボックス.Name = "NIn1名称ボックス"
        Me.NIn1名称ボックス.Size = New System.Drawing.Size(381, 20)
        Me.NIn1名称ボックス.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(73, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(555, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "登録済み「ＮＩＮ１画面名称」(行をクリックすると下のリストにファイル毎の詳細内容が表示されます）"
        '
        'Nin1画面名称表示
        '
        Me.Nin1画面名称表示.BackColor = System.Drawing.Color.SkyBlue
        Me.Nin1画面名称表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Nin1画面名称表示.Location = New System.Drawing.Point(106, 192)
        Me.Nin1画面名称表示.Name = "Nin1画面名称表示"
        Me.Nin1画面名称表示.Size = New System.Drawing.Size(365, 19)
        Me.Nin1画面名称表示.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.Nin1画面名称表示, "新規の場合は好きな画面名称を入れて下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "更新の場合は上の名称メニュか" & _
                "ら選んで「名称設定」ボタンを押して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入れた文字は全角に変換されます。")
        '
        'Nin1画面を変更ボタン
        '
        Me.Nin1画面を変更ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Nin1画面を変更ボタン.Location = New System.Drawing.Point(22, 215)
        Me.Nin1画面を変更ボタン.Name = "Nin1画面を変更ボタン"
        Me.Nin1画面を変更ボタン.Size = New System.Drawing.Size(140, 37)
        Me.Nin1画面を変更ボタン.TabIndex = 16
        Me.Nin1画面を変更ボタン.Text = "Nin1作成画面を変更"
        Me.ToolTip1.SetToolTip(Me.Nin1画面を変更ボタン, "下のリストの内容でNin1作成画面を更新します。")
        Me.Nin1画面を変更ボタン.UseVisualStyleBackColor = True
        '
        '再表示ボタン
        '
        Me.再表示ボタン.Location = New System.Drawing.Point(669, 2)
        Me.再表示ボタン.Name = "再表示ボタン"
        Me.再表示ボタン.Size = New System.Drawing.Size(81, 25)
        Me.再表示ボタン.TabIndex = 17
        Me.再表示ボタン.Text = "再表示"
        Me.再表示ボタン.UseVisualStyleBackColor = True
        '
        '名称設定ボタン
        '
        Me.名称設定ボタン.Location = New System.Drawing.Point(23, 164)
        Me.名称設定ボタン.Name = "名称設定ボタン"
        Me.名称設定ボタン.Size = New System.Drawing.Size(75, 23)
        Me.名称設定ボタン.TabIndex = 18
        Me.名称設定ボタン.Text = "名称設定"
        Me.ToolTip1.SetToolTip(Me.名称設定ボタン, "更新の場合、右の名称を選んだ後で、このボタンを押して下さい。")
        Me.名称設定ボタン.UseVisualStyleBackColor = True
        '
        '終了ボタン
        '
        Me.終了ボタン.Location = New System.Drawing.Point(803, 4)
        Me.終了ボタン.Name = "終了ボタン"
        Me.終了ボタン.Size = New System.Drawing.Size(81, 25)
        Me.終了ボタン.TabIndex = 19
        Me.終了ボタン.Text = "終了"
        Me.終了ボタン.UseVisualStyleBackColor = True
        '
        'NIN1画面保存読込
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 589)
        Me.Controls.Add(Me.終了ボタン)
        Me.Controls.Add(Me.名称設定ボタン)
        Me.Controls.Add(Me.再表示ボタン)
        Me.Controls.Add(Me.Nin1画面を変更ボタン)
        Me.Controls.Add(Me.Nin1画面名称表示)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.NIn1名称ボックス)
        Me.Controls.Add(Me.Nin1画面ファイルに保存ボタン)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.出力NESファイル名表示)
        Me.Controls.Add(Me.CHRページ数表示)
        Me.Controls.Add(Me.PRGページ数表示)
        Me.Controls.Add(Me.ＲＡＭタイプ表示)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.ListView1)
        Me.Name = "NIN1画面保存読込"
        Me.Text = "NIN1画面保存読込"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ＲＡＭタイプ表示 As System.Windows.Forms.Label
    Friend WithEvents PRGページ数表示 As System.Windows.Forms.Label
    Friend WithEvents CHRページ数表示 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 出力NESファイル名表示 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Nin1画面ファイルに保存ボタン As System.Windows.Forms.Button
    Friend WithEvents NIn1名称ボックス As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Nin1画面名称表示 As System.Windows.Forms.TextBox
    Friend WithEvents Nin1画面を変更ボタン As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 再表示ボタン As System.Windows.Forms.Button
    Friend WithEvents 名称設定ボタン As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 終了ボタン As System.Windows.Forms.Button
End Class
