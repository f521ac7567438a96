<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class データダンプ
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.クリア = New System.Windows.Forms.Button()
        Me.コピー = New System.Windows.Forms.Button()
        Me.保存 = New System.Windows.Forms.Button()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.表示 = New System.Windows.Forms.Button()
        Me.ダンプアドレス入力 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ダンプ長入力 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.詳細表示 = New System.Windows.Forms.Button()
        Me.詳細クリア = New System.Windows.Forms.Button()
        Me.詳細コピー = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.サイズ２Ｍ = New System.Windows.Forms.RadioButton()
        Me.サイズ１Ｍ = New System.Windows.Forms.RadioButton()
        Me.サイズ４Ｍ = New System.Windows.Forms.RadioButton()
        Me.サイズ８Ｍ = New System.Windows.Forms.RadioButton()
        Me.PRG読取ボタン = New System.Windows.Forms.RadioButton()
        Me.CHR読取ボタン = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.保存ファイル名入力 = New System.Windows.Forms.TextBox()
        Me.マッパー番号選択 = New System.Windows.Forms.ComboBox()
        Me.読込ボタン = New System.Windows.Forms.Button()
        Me.FDS作成ボタン = New System.Windows.Forms.Button()
        Me.パソファミ保存ボタン = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.Location = New System.Drawing.Point(0, 90)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(510, 609)
        Me.ListView1.TabIndex = 17
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "メッセージ"
        Me.ColumnHeader1.Width = 450
        '
        'クリア
        '
        Me.クリア.Location = New System.Drawing.Point(286, 59)
        Me.クリア.Name = "クリア"
        Me.クリア.Size = New System.Drawing.Size(69, 24)
        Me.クリア.TabIndex = 19
        Me.クリア.Text = "リストクリア"
        Me.クリア.UseVisualStyleBackColor = True
        '
        'コピー
        '
        Me.コピー.Location = New System.Drawing.Point(371, 58)
        Me.コピー.Name = "コピー"
        Me.コピー.Size = New System.Drawing.Size(64, 23)
        Me.コピー.TabIndex = 20
        Me.コピー.Text = "リストコピー"
        Me.コピー.UseVisualStyleBackColor = True
        '
        '保存
        '
        Me.保存.Location = New System.Drawing.Point(452, 5)
        Me.保存.Name = "保存"
        Me.保存.Size = New System.Drawing.Size(64, 26)
        Me.保存.TabIndex = 21
        Me.保存.Text = "保存"
        Me.保存.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListView2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView2.Location = New System.Drawing.Point(506, 88)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(549, 607)
        Me.ListView2.TabIndex = 22
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "メッセージ"
        Me.ColumnHeader2.Width = 550
        '
        '表示
        '
        Me.表示.Location = New System.Drawing.Point(98, 47)
        Me.表示.Name = "表示"
        Me.表示.Size = New System.Drawing.Size(58, 34)
        Me.表示.TabIndex = 23
        Me.表示.Text = "表示"
        Me.表示.UseVisualStyleBackColor = True
        '
        'ダンプアドレス入力
        '
        Me.ダンプアドレス入力.Location = New System.Drawing.Point(630, 63)
        Me.ダンプアドレス入力.Name = "ダンプアドレス入力"
        Me.ダンプアドレス入力.Size = New System.Drawing.Size(51, 19)
        Me.ダンプアドレス入力.TabIndex = 25
        Me.ダンプアドレス入力.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(555, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 12)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "ダンプアドレス"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(687, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 12)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "ダンプ長"
        '
        'ダンプ長入力
        '
        Me.ダンプ長入力.Location = New System.Drawing.Point(737, 63)
        Me.ダンプ長入力.Name = "ダンプ長入力"
        Me.ダンプ長入力.Size = New System.Drawing.Size(53, 19)
        Me.ダンプ長入力.TabIndex = 28
        Me.ダンプ長入力.Text = "100"
        Me.ダンプ長入力.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(534, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 12)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "ファイル名"
        '
        '詳細表示
        '
        Me.詳細表示.Location = New System.Drawing.Point(452, 58)
        Me.詳細表示.Name = "詳細表示"
        Me.詳細表示.Size = New System.Drawing.Size(88, 26)
        Me.詳細表示.TabIndex = 30
        Me.詳細表示.Text = "詳細表示"
        Me.詳細表示.UseVisualStyleBackColor = True
        '
        '詳細クリア
        '
        Me.詳細クリア.Location = New System.Drawing.Point(796, 59)
        Me.詳細クリア.Name = "詳細クリア"
        Me.詳細クリア.Size = New System.Drawing.Size(68, 27)
        Me.詳細クリア.TabIndex = 31
        Me.詳細クリア.Text = "リストクリア"
        Me.詳細クリア.UseVisualStyleBackColor = True
        '
        '詳細コピー
        '
        Me.詳細コピー.Location = New System.Drawing.Point(870, 61)
        Me.詳細コピー.Name = "詳細コピー"
        Me.詳細コピー.Size = New System.Drawing.Size(66, 23)
        Me.詳細コピー.TabIndex = 32
        Me.詳細コピー.Text = "リストコピー"
        Me.詳細コピー.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.サイズ２Ｍ)
        Me.GroupBox1.Controls.Add(Me.サイズ１Ｍ)
        Me.GroupBox1.Controls.Add(Me.サイズ４Ｍ)
        Me.GroupBox1.Controls.Add(Me.サイズ８Ｍ)
        Me.GroupBox1.Location = New System.Drawing.Point(151, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(259, 35)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ROMサイズ"
        '
        'サイズ２Ｍ
        '
        Me.サイズ２Ｍ.AutoSize = True
        Me.サイズ２Ｍ.Checked = True
        Me.サイズ２Ｍ.Location = New System.Drawing.Point(81, 14)
        Me.サイズ２Ｍ.Name = "サイズ２Ｍ"
        Me.サイズ２Ｍ.Size = New System.Drawing.Size(38, 16)
        Me.サイズ２Ｍ.TabIndex = 3
        Me.サイズ２Ｍ.TabStop = True
        Me.サイズ２Ｍ.Text = "2M"
        Me.サイズ２Ｍ.UseVisualStyleBackColor = True
        '
        'サイズ１Ｍ
        '
        Me.サイズ１Ｍ.AutoSize = True
        Me.サイズ１Ｍ.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "サイズ１Ｍ", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.サイズ１Ｍ.Location = New System.Drawing.Point(27, 13)
        Me.サイズ１Ｍ.Name = "サイズ１Ｍ"
        Me.サイズ１Ｍ.Size = New System.Drawing.Size(42, 16)
        Me.サイズ１Ｍ.TabIndex = 2
        Me.サイズ１Ｍ.Text = My.MySettings.Default.サイズ１Ｍ
        Me.サイズ１Ｍ.UseVisualStyleBackColor = True
        '
        'サイズ４Ｍ
        '
        Me.サイズ４Ｍ.AutoSize = True
        Me.サイズ４Ｍ.Location = New System.Drawing.Point(135, 13)
        Me.サイズ４Ｍ.Name = "サイズ４Ｍ"
        Me.サイズ４Ｍ.Size = New System.Drawing.Size(38, 16)
        Me.サイズ４Ｍ.TabIndex = 1
        Me.サイズ４Ｍ.Text = "4M"
        Me.サイズ４Ｍ.UseVisualStyleBackColor = True
        '
        'サイズ８Ｍ
        '
        Me.サイズ８Ｍ.AutoSize = True
        Me.サイズ８Ｍ.Location = New System.Drawing.Point(196, 13)
        Me.サイズ８Ｍ.Name = "サイズ８Ｍ"
        Me.サイズ８Ｍ.Size = New System.Drawing.Size(38, 16)
        Me.サイズ８Ｍ.TabIndex = 0
        Me.サイズ８Ｍ.Text = "8M"
        Me.サイズ８Ｍ.UseVisualStyleBackColor = True
        '
        'PRG読取ボタン
        '
        Me.PRG読取ボタン.AutoSize = True
        Me.PRG読取ボタン.Checked = True
        Me.PRG読取ボタン.Location = New System.Drawing.Point(13, 16)
        Me.PRG読取ボタン.Name = "PRG読取ボタン"
        Me.PRG読取ボタン.Size = New System.Drawing.Size(70, 16)
        Me.PRG読取ボタン.TabIndex = 4
        Me.PRG読取ボタン.TabStop = True
        Me.PRG読取ボタン.Text = "PRG読取"
        Me.PRG読取ボタン.UseVisualStyleBackColor = True
        '
        'CHR読取ボタン
        '
        Me.CHR読取ボタン.AutoSize = True
        Me.CHR読取ボタン.Location = New System.Drawing.Point(13, 32)
        Me.CHR読取ボタン.Name = "CHR読取ボタン"
        Me.CHR読取ボタン.Size = New System.Drawing.Size(71, 16)
        Me.CHR読取ボタン.TabIndex = 34
        Me.CHR読取ボタン.Text = "CHR読取"
        Me.CHR読取ボタン.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PRG読取ボタン)
        Me.GroupBox2.Controls.Add(Me.CHR読取ボタン)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 31)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(104, 52)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PRG/CHR"
        '
        '保存ファイル名入力
        '
        Me.保存ファイル名入力.AllowDrop = True
        Me.保存ファイル名入力.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "保存ファイル名入力", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.保存ファイル名入力.Location = New System.Drawing.Point(601, 6)
        Me.保存ファイル名入力.Name = "保存ファイル名入力"
        Me.保存ファイル名入力.Size = New System.Drawing.Size(342, 19)
        Me.保存ファイル名入力.TabIndex = 24
        Me.保存ファイル名入力.Text = My.MySettings.Default.保存ファイル名入力
        '
        'マッパー番号選択
        '
        Me.マッパー番号選択.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "マッパー番号選択", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.マッパー番号選択.FormattingEnabled = True
        Me.マッパー番号選択.Location = New System.Drawing.Point(0, 9)
        Me.マッパー番号選択.Name = "マッパー番号選択"
        Me.マッパー番号選択.Size = New System.Drawing.Size(137, 20)
        Me.マッパー番号選択.TabIndex = 18
        Me.マッパー番号選択.Text = My.MySettings.Default.マッパー番号選択
        '
        '読込ボタン
        '
        Me.読込ボタン.Location = New System.Drawing.Point(456, 31)
        Me.読込ボタン.Name = "読込ボタン"
        Me.読込ボタン.Size = New System.Drawing.Size(54, 26)
        Me.読込ボタン.TabIndex = 36
        Me.読込ボタン.Text = "読込"
        Me.読込ボタン.UseVisualStyleBackColor = True
        '
        'FDS作成ボタン
        '
        Me.FDS作成ボタン.Location = New System.Drawing.Point(178, 47)
        Me.FDS作成ボタン.Name = "FDS作成ボタン"
        Me.FDS作成ボタン.Size = New System.Drawing.Size(92, 34)
        Me.FDS作成ボタン.TabIndex = 37
        Me.FDS作成ボタン.Text = "DSK読取からFDS作成"
        Me.FDS作成ボタン.UseVisualStyleBackColor = True
        '
        'パソファミ保存ボタン
        '
        Me.パソファミ保存ボタン.Location = New System.Drawing.Point(949, 5)
        Me.パソファミ保存ボタン.Name = "パソファミ保存ボタン"
        Me.パソファミ保存ボタン.Size = New System.Drawing.Size(93, 26)
        Me.パソファミ保存ボタン.TabIndex = 38
        Me.パソファミ保存ボタン.Text = "パソファミ保存"
        Me.パソファミ保存ボタン.UseVisualStyleBackColor = True
        '
        'データダンプ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1051, 695)
        Me.Controls.Add(Me.パソファミ保存ボタン)
        Me.Controls.Add(Me.FDS作成ボタン)
        Me.Controls.Add(Me.読込ボタン)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.詳細コピー)
        Me.Controls.Add(Me.詳細クリア)
        Me.Controls.Add(Me.詳細表示)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ダンプ長入力)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ダンプアドレス入力)
        Me.Controls.Add(Me.保存ファイル名入力)
        Me.Controls.Add(Me.表示)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.保存)
        Me.Controls.Add(Me.コピー)
        Me.Controls.Add(Me.クリア)
        Me.Controls.Add(Me.マッパー番号選択)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "データダンプ"
        Me.Text = "データダンプ"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents マッパー番号選択 As System.Windows.Forms.ComboBox
    Friend WithEvents クリア As System.Windows.Forms.Button
    Friend WithEvents コピー As System.Windows.Forms.Button
    Friend WithEvents 保存 As System.Windows.Forms.Button
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 表示 As System.Windows.Forms.Button
    Friend WithEvents 保存ファイル名入力 As System.Windows.Forms.TextBox
    Friend WithEvents ダンプアドレス入力 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ダンプ長入力 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 詳細表示 As System.Windows.Forms.Button
    Friend WithEvents 詳細クリア As System.Windows.Forms.Button
    Friend WithEvents 詳細コピー As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents サイズ２Ｍ As System.Windows.Forms.RadioButton
    Friend WithEvents サイズ１Ｍ As System.Windows.Forms.RadioButton
    Friend WithEvents サイズ４Ｍ As System.Windows.Forms.RadioButton
    Friend WithEvents サイズ８Ｍ As System.Windows.Forms.RadioButton
    Friend WithEvents PRG読取ボタン As System.Windows.Forms.RadioButton
    Friend WithEvents CHR読取ボタン As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents 読込ボタン As System.Windows.Forms.Button
    Friend WithEvents FDS作成ボタン As System.Windows.Forms.Button
    Friend WithEvents パソファミ保存ボタン As System.Windows.Forms.Button
End Class
