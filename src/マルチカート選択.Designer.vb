Partial Class マルチカート選択
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(マルチカート選択))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ＸＴＲファイルの編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ファイルフォルダの表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バックアップデータBBUをＲＡＭに書込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ＲＡＭからＢＢＵの作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NESファイル作成 = New System.Windows.Forms.Button()
        Me.PRGページ数計表示 = New System.Windows.Forms.Label()
        Me.CHRページ数計表示 = New System.Windows.Forms.Label()
        Me.マルチカート書込 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NESファイル名ラベル = New System.Windows.Forms.Label()
        Me.全削除ボタン = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ＲＡＭカセットタイプ表示 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.上移動 = New System.Windows.Forms.Button()
        Me.下移動 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Nin1画面保存読込ボタン = New System.Windows.Forms.Button()
        Me.ＲＡＭ作成日時表示 = New System.Windows.Forms.Label()
        Me.ＲＡＭ取得 = New System.Windows.Forms.Button()
        Me.ユーザ設定ボタン = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.フォント作成ボタン = New System.Windows.Forms.Button()
        Me.旧型RAMフラグ = New System.Windows.Forms.CheckBox()
        Me.NSFの曲毎の最大プレイ秒入力 = New System.Windows.Forms.TextBox()
        Me.面切替はAボタン = New System.Windows.Forms.CheckBox()
        Me.NsfModeInput = New System.Windows.Forms.CheckBox()
        Me.NESファイル名入力 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ＸＴＲファイルの編集ToolStripMenuItem, Me.ファイルフォルダの表示ToolStripMenuItem, Me.バックアップデータBBUをＲＡＭに書込ToolStripMenuItem, Me.ＲＡＭからＢＢＵの作成ToolStripMenuItem, Me.RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(351, 114)
        '
        'ＸＴＲファイルの編集ToolStripMenuItem
        '
        Me.ＸＴＲファイルの編集ToolStripMenuItem.Name = "ＸＴＲファイルの編集ToolStripMenuItem"
        Me.ＸＴＲファイルの編集ToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.ＸＴＲファイルの編集ToolStripMenuItem.Text = "ＸＴＲファイルの編集"
        '
        'ファイルフォルダの表示ToolStripMenuItem
        '
        Me.ファイルフォルダの表示ToolStripMenuItem.Name = "ファイルフォルダの表示ToolStripMenuItem"
        Me.ファイルフォルダの表示ToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.ファイルフォルダの表示ToolStripMenuItem.Text = "ファイルフォルダの表示"
        '
        'バックアップデータBBUをＲＡＭに書込ToolStripMenuItem
        '
        Me.バックアップデータBBUをＲＡＭに書込ToolStripMenuItem.Name = "バックアップデータBBUをＲＡＭに書込ToolStripMenuItem"
        Me.バックアップデータBBUをＲＡＭに書込ToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.バックアップデータBBUをＲＡＭに書込ToolStripMenuItem.Text = "バックアップデータ(BBU)をＲＡＭに書込"
        '
        'ＲＡＭからＢＢＵの作成ToolStripMenuItem
        '
        Me.ＲＡＭからＢＢＵの作成ToolStripMenuItem.Name = "ＲＡＭからＢＢＵの作成ToolStripMenuItem"
        Me.ＲＡＭからＢＢＵの作成ToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.ＲＡＭからＢＢＵの作成ToolStripMenuItem.Text = "ＲＡＭからＢＢＵの作成"
        '
        'RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem
        '
        Me.RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem.Name = "RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem"
        Me.RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem.Text = "RAMのディスク保存情報をＦＤＳ，ＮＥＳファイルに反映"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(3, 109)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(868, 385)
        Me.Panel2.TabIndex = 44
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Location = New System.Drawing.Point(6, 633)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(0, 8137)
        Me.Panel3.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(85, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "表示タイトル名 (英数カナ漢字)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(408, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "ファイル名(ドラッグ&&ドロップで設定下さい)"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(333, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 29)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "*****"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "開始頁"
        '
        'NESファイル作成
        '
        Me.NESファイル作成.Location = New System.Drawing.Point(265, 3)
        Me.NESファイル作成.Name = "NESファイル作成"
        Me.NESファイル作成.Size = New System.Drawing.Size(95, 39)
        Me.NESファイル作成.TabIndex = 34
        Me.NESファイル作成.Text = "NESファイル作成"
        Me.NESファイル作成.UseVisualStyleBackColor = True
        '
        'PRGページ数計表示
        '
        Me.PRGページ数計表示.BackColor = System.Drawing.Color.Gold
        Me.PRGページ数計表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRGページ数計表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PRGページ数計表示.Location = New System.Drawing.Point(253, 74)
        Me.PRGページ数計表示.Name = "PRGページ数計表示"
        Me.PRGページ数計表示.Size = New System.Drawing.Size(69, 21)
        Me.PRGページ数計表示.TabIndex = 31
        Me.PRGページ数計表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CHRページ数計表示
        '
        Me.CHRページ数計表示.BackColor = System.Drawing.Color.Gold
        Me.CHRページ数計表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CHRページ数計表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHRページ数計表示.Location = New System.Drawing.Point(328, 74)
        Me.CHRページ数計表示.Name = "CHRページ数計表示"
        Me.CHRページ数計表示.Size = New System.Drawing.Size(74, 21)
        Me.CHRページ数計表示.TabIndex = 33
        Me.CHRページ数計表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'マルチカート書込
        '
        Me.マルチカート書込.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.マルチカート書込.Location = New System.Drawing.Point(163, 3)
        Me.マルチカート書込.Name = "マルチカート書込"
        Me.マルチカート書込.Size = New System.Drawing.Size(94, 39)
        Me.マルチカート書込.TabIndex = 7
        Me.マルチカート書込.Text = "Ｎｉｎ１書込"
        Me.マルチカート書込.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(263, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 32)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "*****"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(1, 83)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 12)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "No."
        '
        'NESファイル名ラベル
        '
        Me.NESファイル名ラベル.AutoSize = True
        Me.NESファイル名ラベル.Location = New System.Drawing.Point(399, 4)
        Me.NESファイル名ラベル.Name = "NESファイル名ラベル"
        Me.NESファイル名ラベル.Size = New System.Drawing.Size(97, 12)
        Me.NESファイル名ラベル.TabIndex = 38
        Me.NESファイル名ラベル.Text = "書込NESファイル名"
        Me.NESファイル名ラベル.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '全削除ボタン
        '
        Me.全削除ボタン.Location = New System.Drawing.Point(625, 81)
        Me.全削除ボタン.Name = "全削除ボタン"
        Me.全削除ボタン.Size = New System.Drawing.Size(53, 21)
        Me.全削除ボタン.TabIndex = 48
        Me.全削除ボタン.Text = "全削除"
        Me.全削除ボタン.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(695, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 12)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "マッパNo"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(26, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(108, 13)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "RAMカセットタイプ"
        '
        'ＲＡＭカセットタイプ表示
        '
        Me.ＲＡＭカセットタイプ表示.BackColor = System.Drawing.Color.Gold
        Me.ＲＡＭカセットタイプ表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ＲＡＭカセットタイプ表示.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ＲＡＭカセットタイプ表示.Location = New System.Drawing.Point(6, 20)
        Me.ＲＡＭカセットタイプ表示.Name = "ＲＡＭカセットタイプ表示"
        Me.ＲＡＭカセットタイプ表示.Size = New System.Drawing.Size(145, 22)
        Me.ＲＡＭカセットタイプ表示.TabIndex = 51
        Me.ＲＡＭカセットタイプ表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(7, 47)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(85, 12)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "RAM作成日時"
        '
        '上移動
        '
        Me.上移動.Location = New System.Drawing.Point(751, 81)
        Me.上移動.Name = "上移動"
        Me.上移動.Size = New System.Drawing.Size(33, 18)
        Me.上移動.TabIndex = 54
        Me.上移動.Text = "↑"
        Me.上移動.UseVisualStyleBackColor = True
        '
        '下移動
        '
        Me.下移動.Location = New System.Drawing.Point(797, 81)
        Me.下移動.Name = "下移動"
        Me.下移動.Size = New System.Drawing.Size(33, 18)
        Me.下移動.TabIndex = 55
        Me.下移動.Text = "↓"
        Me.下移動.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(625, 47)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(8, 8)
        Me.PictureBox1.TabIndex = 57
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(649, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 25)
        Me.Button1.TabIndex = 59
        Me.Button1.Text = "履歴表示"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Nin1画面保存読込ボタン
        '
        Me.Nin1画面保存読込ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Nin1画面保存読込ボタン.Location = New System.Drawing.Point(649, 8)
        Me.Nin1画面保存読込ボタン.Name = "Nin1画面保存読込ボタン"
        Me.Nin1画面保存読込ボタン.Size = New System.Drawing.Size(207, 19)
        Me.Nin1画面保存読込ボタン.TabIndex = 60
        Me.Nin1画面保存読込ボタン.Text = "Ｎｉｎ１画面の保存又は読込"
        Me.Nin1画面保存読込ボタン.UseVisualStyleBackColor = True
        '
        'ＲＡＭ作成日時表示
        '
        Me.ＲＡＭ作成日時表示.BackColor = System.Drawing.Color.LightPink
        Me.ＲＡＭ作成日時表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ＲＡＭ作成日時表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ＲＡＭ作成日時表示.Location = New System.Drawing.Point(6, 62)
        Me.ＲＡＭ作成日時表示.Name = "ＲＡＭ作成日時表示"
        Me.ＲＡＭ作成日時表示.Size = New System.Drawing.Size(145, 19)
        Me.ＲＡＭ作成日時表示.TabIndex = 62
        Me.ＲＡＭ作成日時表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ＲＡＭ取得
        '
        Me.ＲＡＭ取得.BackColor = System.Drawing.Color.OliveDrab
        Me.ＲＡＭ取得.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ＲＡＭ取得.Location = New System.Drawing.Point(87, 43)
        Me.ＲＡＭ取得.Name = "ＲＡＭ取得"
        Me.ＲＡＭ取得.Size = New System.Drawing.Size(77, 18)
        Me.ＲＡＭ取得.TabIndex = 63
        Me.ＲＡＭ取得.Text = "RAM取得"
        Me.ＲＡＭ取得.UseVisualStyleBackColor = False
        '
        'ユーザ設定ボタン
        '
        Me.ユーザ設定ボタン.Location = New System.Drawing.Point(740, 40)
        Me.ユーザ設定ボタン.Name = "ユーザ設定ボタン"
        Me.ユーザ設定ボタン.Size = New System.Drawing.Size(74, 25)
        Me.ユーザ設定ボタン.TabIndex = 64
        Me.ユーザ設定ボタン.Text = "ユーザ設定"
        Me.ユーザ設定ボタン.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(413, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 12)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "NSFの曲毎の最大プレイ秒"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.フォント作成ボタン)
        Me.Panel1.Controls.Add(Me.旧型RAMフラグ)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.NSFの曲毎の最大プレイ秒入力)
        Me.Panel1.Controls.Add(Me.面切替はAボタン)
        Me.Panel1.Controls.Add(Me.ユーザ設定ボタン)
        Me.Panel1.Controls.Add(Me.ＲＡＭ取得)
        Me.Panel1.Controls.Add(Me.ＲＡＭ作成日時表示)
        Me.Panel1.Controls.Add(Me.Nin1画面保存読込ボタン)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.下移動)
        Me.Panel1.Controls.Add(Me.上移動)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.ＲＡＭカセットタイプ表示)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.全削除ボタン)
        Me.Panel1.Controls.Add(Me.NsfModeInput)
        Me.Panel1.Controls.Add(Me.NESファイル名ラベル)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.NESファイル名入力)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.マルチカート書込)
        Me.Panel1.Controls.Add(Me.CHRページ数計表示)
        Me.Panel1.Controls.Add(Me.PRGページ数計表示)
        Me.Panel1.Controls.Add(Me.NESファイル作成)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(963, 106)
        Me.Panel1.TabIndex = 43
        '
        'フォント作成ボタン
        '
        Me.フォント作成ボタン.Location = New System.Drawing.Point(862, 47)
        Me.フォント作成ボタン.Name = "フォント作成ボタン"
        Me.フォント作成ボタン.Size = New System.Drawing.Size(73, 20)
        Me.フォント作成ボタン.TabIndex = 70
        Me.フォント作成ボタン.Text = "フォント作成"
        Me.フォント作成ボタン.UseVisualStyleBackColor = True
        Me.フォント作成ボタン.Visible = False
        '
        '旧型RAMフラグ
        '
        Me.旧型RAMフラグ.AutoSize = True
        Me.旧型RAMフラグ.Checked = My.MySettings.Default.旧型RAMフラグ
        Me.旧型RAMフラグ.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "旧型RAMフラグ", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.旧型RAMフラグ.Location = New System.Drawing.Point(863, 28)
        Me.旧型RAMフラグ.Name = "旧型RAMフラグ"
        Me.旧型RAMフラグ.Size = New System.Drawing.Size(73, 16)
        Me.旧型RAMフラグ.TabIndex = 68
        Me.旧型RAMフラグ.Text = "旧型RAM"
        Me.旧型RAMフラグ.UseVisualStyleBackColor = True
        '
        'NSFの曲毎の最大プレイ秒入力
        '
        Me.NSFの曲毎の最大プレイ秒入力.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "NSFの曲毎の最大プレイ秒入力", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NSFの曲毎の最大プレイ秒入力.Location = New System.Drawing.Point(551, 60)
        Me.NSFの曲毎の最大プレイ秒入力.Name = "NSFの曲毎の最大プレイ秒入力"
        Me.NSFの曲毎の最大プレイ秒入力.Size = New System.Drawing.Size(40, 19)
        Me.NSFの曲毎の最大プレイ秒入力.TabIndex = 66
        Me.NSFの曲毎の最大プレイ秒入力.Text = My.MySettings.Default.NSFの曲毎の最大プレイ秒入力
        Me.NSFの曲毎の最大プレイ秒入力.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '面切替はAボタン
        '
        Me.面切替はAボタン.AutoSize = True
        Me.面切替はAボタン.Checked = My.MySettings.Default.面切替はAボタン
        Me.面切替はAボタン.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "面切替はAボタン", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.面切替はAボタン.Location = New System.Drawing.Point(413, 44)
        Me.面切替はAボタン.Name = "面切替はAボタン"
        Me.面切替はAボタン.Size = New System.Drawing.Size(180, 16)
        Me.面切替はAボタン.TabIndex = 65
        Me.面切替はAボタン.Text = "ディスクの面切替はAボタンを押す"
        Me.面切替はAボタン.UseVisualStyleBackColor = True
        '
        'NsfModeInput
        '
        Me.NsfModeInput.AutoSize = True
        Me.NsfModeInput.Checked = My.MySettings.Default.ＮＳＦモード入力
        Me.NsfModeInput.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ＮＳＦモード入力", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NsfModeInput.Location = New System.Drawing.Point(179, 53)
        Me.NsfModeInput.Name = "ＮＳＦモード入力"
        Me.NsfModeInput.Size = New System.Drawing.Size(78, 16)
        Me.NsfModeInput.TabIndex = 47
        Me.NsfModeInput.Text = "ＮＳＦモード"
        Me.NsfModeInput.UseVisualStyleBackColor = True
        '
        'NESファイル名入力
        '
        Me.NESファイル名入力.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "マッパ表示_00", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NESファイル名入力.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NESファイル名入力.Location = New System.Drawing.Point(395, 21)
        Me.NESファイル名入力.Name = "NESファイル名入力"
        Me.NESファイル名入力.Size = New System.Drawing.Size(229, 19)
        Me.NESファイル名入力.TabIndex = 35
        Me.NESファイル名入力.Text = My.MySettings.Default.マッパ表示_00
        '
        'マルチカート選択
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(975, 495)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "マルチカート選択"
        Me.Text = "Ｎｉｎ１作成"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
