Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.NESファイル読込開始 = New System.Windows.Forms.Button()
        Me.WriteStartButton = New System.Windows.Forms.Button()
        Me.カメレオンＵＳＢ接続 = New System.Windows.Forms.Button()
        Me.カメレオンＵＳＢ切断 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.マッパー番号表示 = New System.Windows.Forms.Label()
        Me.PRGサイズ表示 = New System.Windows.Forms.Label()
        Me.CHRサイズ表示 = New System.Windows.Forms.Label()
        Me.label999 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ＲＡＭカセット読取_PRG = New System.Windows.Forms.Button()
        Me.NESファイル表示_PRG = New System.Windows.Forms.Button()
        Me.NESファイル表示_CHR = New System.Windows.Forms.Button()
        Me.接続状態表示 = New System.Windows.Forms.Label()
        Me.クリア = New System.Windows.Forms.Button()
        Me.書込中止 = New System.Windows.Forms.Button()
        Me.マルチカート作成 = New System.Windows.Forms.Button()
        Me.プログレス = New System.Windows.Forms.ProgressBar()
        Me.残り時間表示 = New System.Windows.Forms.Label()
        Me.経過時間表示 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.書込可能マッパー表示 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.履歴表示ボタン = New System.Windows.Forms.Button()
        Me.書込可能マッパー表示２ = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.対応マッパ一覧表 = New System.Windows.Forms.Button()
        Me.labelx = New System.Windows.Forms.Label()
        Me.書込予想時間表示 = New System.Windows.Forms.Label()
        Me.カセットからバックアップデータの読取書込 = New System.Windows.Forms.Button()
        Me.リストコピー1 = New System.Windows.Forms.Button()
        Me.フル書込モード = New System.Windows.Forms.CheckBox()
        Me.SVXモード = New System.Windows.Forms.CheckBox()
        Me.拡張コントローラ使用ボタン = New System.Windows.Forms.CheckBox()
        Me.NES読込ファイル名入力 = New System.Windows.Forms.TextBox()
        Me.RAMカセット選択入力 = New System.Windows.Forms.ComboBox()
        Me.MBC2保存 = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.テスト機能ボタン = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NESファイル読込開始
        '
        Me.NESファイル読込開始.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NESファイル読込開始.Location = New System.Drawing.Point(28, 132)
        Me.NESファイル読込開始.Name = "NESファイル読込開始"
        Me.NESファイル読込開始.Size = New System.Drawing.Size(144, 51)
        Me.NESファイル読込開始.TabIndex = 0
        Me.NESファイル読込開始.Text = "NESファイル読込開始"
        Me.NESファイル読込開始.UseVisualStyleBackColor = True
        '
        'WriteStartButton
        '
        Me.WriteStartButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WriteStartButton.Location = New System.Drawing.Point(429, 82)
        Me.WriteStartButton.Name = "WriteStartButton"
        Me.WriteStartButton.Size = New System.Drawing.Size(144, 51)
        Me.WriteStartButton.TabIndex = 1
        Me.WriteStartButton.Text = "ＲＡＭカセット書込開始"
        Me.WriteStartButton.UseVisualStyleBackColor = True
        '
        'カメレオンＵＳＢ接続
        '
        Me.カメレオンＵＳＢ接続.Location = New System.Drawing.Point(29, 12)
        Me.カメレオンＵＳＢ接続.Name = "カメレオンＵＳＢ接続"
        Me.カメレオンＵＳＢ接続.Size = New System.Drawing.Size(126, 36)
        Me.カメレオンＵＳＢ接続.TabIndex = 4
        Me.カメレオンＵＳＢ接続.Text = "ＰＩＣ３２ＵＳＢ接続"
        Me.カメレオンＵＳＢ接続.UseVisualStyleBackColor = True
        '
        'カメレオンＵＳＢ切断
        '
        Me.カメレオンＵＳＢ切断.Location = New System.Drawing.Point(253, 12)
        Me.カメレオンＵＳＢ切断.Name = "カメレオンＵＳＢ切断"
        Me.カメレオンＵＳＢ切断.Size = New System.Drawing.Size(120, 36)
        Me.カメレオンＵＳＢ切断.TabIndex = 5
        Me.カメレオンＵＳＢ切断.Text = "ＰＩＣ３２ＵＳＢ切断"
        Me.カメレオンＵＳＢ切断.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(298, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "NES読込ファイル名         (ドラッグ&&ドロップして下さい)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(188, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "マッパー番号"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(188, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "ＣＨＲサイズ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(188, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "ＰＧＭサイズ"
        '
        'マッパー番号表示
        '
        Me.マッパー番号表示.BackColor = System.Drawing.Color.NavajoWhite
        Me.マッパー番号表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.マッパー番号表示.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.マッパー番号表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.マッパー番号表示.Location = New System.Drawing.Point(266, 133)
        Me.マッパー番号表示.Name = "マッパー番号表示"
        Me.マッパー番号表示.Size = New System.Drawing.Size(44, 16)
        Me.マッパー番号表示.TabIndex = 10
        Me.マッパー番号表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PRGサイズ表示
        '
        Me.PRGサイズ表示.BackColor = System.Drawing.Color.Moccasin
        Me.PRGサイズ表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRGサイズ表示.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PRGサイズ表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PRGサイズ表示.Location = New System.Drawing.Point(266, 158)
        Me.PRGサイズ表示.Name = "PRGサイズ表示"
        Me.PRGサイズ表示.Size = New System.Drawing.Size(44, 16)
        Me.PRGサイズ表示.TabIndex = 11
        Me.PRGサイズ表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CHRサイズ表示
        '
        Me.CHRサイズ表示.BackColor = System.Drawing.Color.Moccasin
        Me.CHRサイズ表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CHRサイズ表示.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CHRサイズ表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHRサイズ表示.Location = New System.Drawing.Point(266, 182)
        Me.CHRサイズ表示.Name = "CHRサイズ表示"
        Me.CHRサイズ表示.Size = New System.Drawing.Size(44, 16)
        Me.CHRサイズ表示.TabIndex = 12
        Me.CHRサイズ表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label999
        '
        Me.label999.AutoSize = True
        Me.label999.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label999.Location = New System.Drawing.Point(438, 10)
        Me.label999.Name = "label999"
        Me.label999.Size = New System.Drawing.Size(126, 12)
        Me.label999.TabIndex = 13
        Me.label999.Text = "RAMカセットタイプ選択"
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.Location = New System.Drawing.Point(12, 287)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(803, 276)
        Me.ListView1.TabIndex = 16
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "メッセージ"
        Me.ColumnHeader1.Width = 700
        '
        'ＲＡＭカセット読取_PRG
        '
        Me.ＲＡＭカセット読取_PRG.Location = New System.Drawing.Point(689, 248)
        Me.ＲＡＭカセット読取_PRG.Name = "ＲＡＭカセット読取_PRG"
        Me.ＲＡＭカセット読取_PRG.Size = New System.Drawing.Size(121, 28)
        Me.ＲＡＭカセット読取_PRG.TabIndex = 17
        Me.ＲＡＭカセット読取_PRG.Text = "ＲＡＭカセット読取"
        Me.ＲＡＭカセット読取_PRG.UseVisualStyleBackColor = True
        '
        'NESファイル表示_PRG
        '
        Me.NESファイル表示_PRG.Location = New System.Drawing.Point(28, 225)
        Me.NESファイル表示_PRG.Name = "NESファイル表示_PRG"
        Me.NESファイル表示_PRG.Size = New System.Drawing.Size(144, 23)
        Me.NESファイル表示_PRG.TabIndex = 19
        Me.NESファイル表示_PRG.Text = "NESファイル表示(PRG)"
        Me.NESファイル表示_PRG.UseVisualStyleBackColor = True
        '
        'NESファイル表示_CHR
        '
        Me.NESファイル表示_CHR.Location = New System.Drawing.Point(28, 254)
        Me.NESファイル表示_CHR.Name = "NESファイル表示_CHR"
        Me.NESファイル表示_CHR.Size = New System.Drawing.Size(144, 21)
        Me.NESファイル表示_CHR.TabIndex = 20
        Me.NESファイル表示_CHR.Text = "NESファイル表示(CHR)"
        Me.NESファイル表示_CHR.UseVisualStyleBackColor = True
        '
        '接続状態表示
        '
        Me.接続状態表示.BackColor = System.Drawing.Color.Red
        Me.接続状態表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.接続状態表示.Location = New System.Drawing.Point(173, 13)
        Me.接続状態表示.Name = "接続状態表示"
        Me.接続状態表示.Size = New System.Drawing.Size(63, 33)
        Me.接続状態表示.TabIndex = 21
        Me.接続状態表示.Text = "切断中"
        Me.接続状態表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'クリア
        '
        Me.クリア.Location = New System.Drawing.Point(193, 254)
        Me.クリア.Name = "クリア"
        Me.クリア.Size = New System.Drawing.Size(71, 24)
        Me.クリア.TabIndex = 22
        Me.クリア.Text = "リストクリア"
        Me.クリア.UseVisualStyleBackColor = True
        '
        '書込中止
        '
        Me.書込中止.Location = New System.Drawing.Point(457, 181)
        Me.書込中止.Name = "書込中止"
        Me.書込中止.Size = New System.Drawing.Size(93, 39)
        Me.書込中止.TabIndex = 23
        Me.書込中止.Text = "書込中止"
        Me.書込中止.UseVisualStyleBackColor = True
        '
        'マルチカート作成
        '
        Me.マルチカート作成.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.マルチカート作成.Location = New System.Drawing.Point(428, 241)
        Me.マルチカート作成.Name = "マルチカート作成"
        Me.マルチカート作成.Size = New System.Drawing.Size(144, 38)
        Me.マルチカート作成.TabIndex = 24
        Me.マルチカート作成.Text = "Ｎｉｎ１作成"
        Me.マルチカート作成.UseVisualStyleBackColor = True
        '
        'プログレス
        '
        Me.プログレス.BackColor = System.Drawing.Color.SkyBlue
        Me.プログレス.ForeColor = System.Drawing.Color.DarkViolet
        Me.プログレス.Location = New System.Drawing.Point(430, 157)
        Me.プログレス.Name = "プログレス"
        Me.プログレス.Size = New System.Drawing.Size(142, 20)
        Me.プログレス.TabIndex = 26
        '
        '残り時間表示
        '
        Me.残り時間表示.BackColor = System.Drawing.Color.Gold
        Me.残り時間表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.残り時間表示.Location = New System.Drawing.Point(577, 142)
        Me.残り時間表示.Name = "残り時間表示"
        Me.残り時間表示.Size = New System.Drawing.Size(60, 16)
        Me.残り時間表示.TabIndex = 27
        Me.残り時間表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '経過時間表示
        '
        Me.経過時間表示.BackColor = System.Drawing.Color.Gold
        Me.経過時間表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.経過時間表示.Location = New System.Drawing.Point(365, 161)
        Me.経過時間表示.Name = "経過時間表示"
        Me.経過時間表示.Size = New System.Drawing.Size(60, 16)
        Me.経過時間表示.TabIndex = 28
        Me.経過時間表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(372, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "経過時間"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(585, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 12)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "残り時間"
        '
        '書込可能マッパー表示
        '
        Me.書込可能マッパー表示.BackColor = System.Drawing.Color.LightYellow
        Me.書込可能マッパー表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.書込可能マッパー表示.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.書込可能マッパー表示.Location = New System.Drawing.Point(580, 28)
        Me.書込可能マッパー表示.Name = "書込可能マッパー表示"
        Me.書込可能マッパー表示.Size = New System.Drawing.Size(98, 77)
        Me.書込可能マッパー表示.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(571, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 12)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "書込可能マッパー番号"
        '
        '履歴表示ボタン
        '
        Me.履歴表示ボタン.Location = New System.Drawing.Point(351, 98)
        Me.履歴表示ボタン.Name = "履歴表示ボタン"
        Me.履歴表示ボタン.Size = New System.Drawing.Size(67, 24)
        Me.履歴表示ボタン.TabIndex = 33
        Me.履歴表示ボタン.Text = "履歴表示"
        Me.履歴表示ボタン.UseVisualStyleBackColor = True
        '
        '書込可能マッパー表示２
        '
        Me.書込可能マッパー表示２.BackColor = System.Drawing.Color.LightYellow
        Me.書込可能マッパー表示２.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.書込可能マッパー表示２.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.書込可能マッパー表示２.Location = New System.Drawing.Point(583, 243)
        Me.書込可能マッパー表示２.Name = "書込可能マッパー表示２"
        Me.書込可能マッパー表示２.Size = New System.Drawing.Size(91, 35)
        Me.書込可能マッパー表示２.TabIndex = 34
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(568, 223)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 12)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "書込可能マッパー番号"
        '
        '対応マッパ一覧表
        '
        Me.対応マッパ一覧表.Location = New System.Drawing.Point(687, 4)
        Me.対応マッパ一覧表.Name = "対応マッパ一覧表"
        Me.対応マッパ一覧表.Size = New System.Drawing.Size(125, 22)
        Me.対応マッパ一覧表.TabIndex = 36
        Me.対応マッパ一覧表.Text = "対応マッパ一覧表"
        Me.対応マッパ一覧表.UseVisualStyleBackColor = True
        '
        'labelx
        '
        Me.labelx.AutoSize = True
        Me.labelx.Location = New System.Drawing.Point(428, 143)
        Me.labelx.Name = "labelx"
        Me.labelx.Size = New System.Drawing.Size(77, 12)
        Me.labelx.TabIndex = 38
        Me.labelx.Text = "書込予想時間"
        '
        '書込予想時間表示
        '
        Me.書込予想時間表示.BackColor = System.Drawing.Color.Gold
        Me.書込予想時間表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.書込予想時間表示.Location = New System.Drawing.Point(504, 141)
        Me.書込予想時間表示.Name = "書込予想時間表示"
        Me.書込予想時間表示.Size = New System.Drawing.Size(68, 17)
        Me.書込予想時間表示.TabIndex = 39
        Me.書込予想時間表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'カセットからバックアップデータの読取書込
        '
        Me.カセットからバックアップデータの読取書込.Location = New System.Drawing.Point(193, 223)
        Me.カセットからバックアップデータの読取書込.Name = "カセットからバックアップデータの読取書込"
        Me.カセットからバックアップデータの読取書込.Size = New System.Drawing.Size(219, 22)
        Me.カセットからバックアップデータの読取書込.TabIndex = 41
        Me.カセットからバックアップデータの読取書込.Text = "カセットのバックアップデータの読取/書込"
        Me.カセットからバックアップデータの読取書込.UseVisualStyleBackColor = True
        '
        'リストコピー1
        '
        Me.リストコピー1.Location = New System.Drawing.Point(314, 254)
        Me.リストコピー1.Name = "リストコピー1"
        Me.リストコピー1.Size = New System.Drawing.Size(71, 24)
        Me.リストコピー1.TabIndex = 42
        Me.リストコピー1.Text = "リストコピー"
        Me.リストコピー1.UseVisualStyleBackColor = True
        '
        'フル書込モード
        '
        Me.フル書込モード.AutoSize = True
        Me.フル書込モード.Location = New System.Drawing.Point(330, 184)
        Me.フル書込モード.Name = "フル書込モード"
        Me.フル書込モード.Size = New System.Drawing.Size(94, 16)
        Me.フル書込モード.TabIndex = 40
        Me.フル書込モード.Text = "フル書込モード"
        Me.フル書込モード.UseVisualStyleBackColor = True
        '
        'SVXモード
        '
        Me.SVXモード.AutoSize = True
        Me.SVXモード.Checked = Global.RamCassetteWriter.My.MySettings.Default.SVXモード
        Me.SVXモード.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.RamCassetteWriter.My.MySettings.Default, "SVXモード", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SVXモード.Location = New System.Drawing.Point(56, 193)
        Me.SVXモード.Name = "SVXモード"
        Me.SVXモード.Size = New System.Drawing.Size(74, 16)
        Me.SVXモード.TabIndex = 65
        Me.SVXモード.Text = "SVXモード"
        Me.SVXモード.UseVisualStyleBackColor = True
        '
        '拡張コントローラ使用ボタン
        '
        Me.拡張コントローラ使用ボタン.AutoSize = True
        Me.拡張コントローラ使用ボタン.Checked = Global.RamCassetteWriter.My.MySettings.Default.拡張コントローラの使用
        Me.拡張コントローラ使用ボタン.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.RamCassetteWriter.My.MySettings.Default, "拡張コントローラの使用", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.拡張コントローラ使用ボタン.Location = New System.Drawing.Point(330, 204)
        Me.拡張コントローラ使用ボタン.Name = "拡張コントローラ使用ボタン"
        Me.拡張コントローラ使用ボタン.Size = New System.Drawing.Size(124, 16)
        Me.拡張コントローラ使用ボタン.TabIndex = 62
        Me.拡張コントローラ使用ボタン.Text = "拡張コントローラ使用"
        Me.拡張コントローラ使用ボタン.UseVisualStyleBackColor = True
        '
        'NES読込ファイル名入力
        '
        Me.NES読込ファイル名入力.AllowDrop = True
        Me.NES読込ファイル名入力.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.NES読込ファイル名入力.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystem
        Me.NES読込ファイル名入力.BackColor = System.Drawing.Color.Moccasin
        Me.NES読込ファイル名入力.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.RamCassetteWriter.My.MySettings.Default, "NES読込ファイル名入力", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NES読込ファイル名入力.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NES読込ファイル名入力.Location = New System.Drawing.Point(28, 86)
        Me.NES読込ファイル名入力.Name = "NES読込ファイル名入力"
        Me.NES読込ファイル名入力.Size = New System.Drawing.Size(313, 19)
        Me.NES読込ファイル名入力.TabIndex = 3
        Me.NES読込ファイル名入力.Text = Global.RamCassetteWriter.My.MySettings.Default.NES読込ファイル名入力
        '
        'RAMカセット選択入力
        '
        Me.RAMカセット選択入力.BackColor = System.Drawing.Color.Moccasin
        Me.RAMカセット選択入力.DataBindings.Add(New System.Windows.Forms.Binding("DisplayMember", Global.RamCassetteWriter.My.MySettings.Default, "RAMカセット選択入力", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RAMカセット選択入力.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.RamCassetteWriter.My.MySettings.Default, "RAMカセット選択入力", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RAMカセット選択入力.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RAMカセット選択入力.FormattingEnabled = True
        Me.RAMカセット選択入力.Location = New System.Drawing.Point(431, 28)
        Me.RAMカセット選択入力.Name = "RAMカセット選択入力"
        Me.RAMカセット選択入力.Size = New System.Drawing.Size(144, 20)
        Me.RAMカセット選択入力.TabIndex = 2
        Me.RAMカセット選択入力.Text = Global.RamCassetteWriter.My.MySettings.Default.RAMカセット選択入力
        '
        'MBC2保存
        '
        Me.MBC2保存.Location = New System.Drawing.Point(136, 107)
        Me.MBC2保存.Name = "MBC2保存"
        Me.MBC2保存.Size = New System.Drawing.Size(90, 23)
        Me.MBC2保存.TabIndex = 69
        Me.MBC2保存.Text = "MBC2保存"
        Me.MBC2保存.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.RamCassetteWriter.My.Resources.Resources.ＳＤキャラ_男の子
        Me.PictureBox1.Location = New System.Drawing.Point(684, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(128, 188)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'テスト機能ボタン
        '
        Me.テスト機能ボタン.Location = New System.Drawing.Point(719, 222)
        Me.テスト機能ボタン.Name = "テスト機能ボタン"
        Me.テスト機能ボタン.Size = New System.Drawing.Size(50, 22)
        Me.テスト機能ボタン.TabIndex = 66
        Me.テスト機能ボタン.Text = "テスト"
        Me.テスト機能ボタン.UseVisualStyleBackColor = True
        Me.テスト機能ボタン.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 573)
        Me.Controls.Add(Me.テスト機能ボタン)
        Me.Controls.Add(Me.SVXモード)
        Me.Controls.Add(Me.拡張コントローラ使用ボタン)
        Me.Controls.Add(Me.リストコピー1)
        Me.Controls.Add(Me.カセットからバックアップデータの読取書込)
        Me.Controls.Add(Me.フル書込モード)
        Me.Controls.Add(Me.書込予想時間表示)
        Me.Controls.Add(Me.labelx)
        Me.Controls.Add(Me.対応マッパ一覧表)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.書込可能マッパー表示２)
        Me.Controls.Add(Me.履歴表示ボタン)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.書込可能マッパー表示)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.経過時間表示)
        Me.Controls.Add(Me.残り時間表示)
        Me.Controls.Add(Me.プログレス)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.マルチカート作成)
        Me.Controls.Add(Me.書込中止)
        Me.Controls.Add(Me.クリア)
        Me.Controls.Add(Me.接続状態表示)
        Me.Controls.Add(Me.NESファイル表示_CHR)
        Me.Controls.Add(Me.NESファイル表示_PRG)
        Me.Controls.Add(Me.ＲＡＭカセット読取_PRG)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.label999)
        Me.Controls.Add(Me.CHRサイズ表示)
        Me.Controls.Add(Me.PRGサイズ表示)
        Me.Controls.Add(Me.マッパー番号表示)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.カメレオンＵＳＢ切断)
        Me.Controls.Add(Me.カメレオンＵＳＢ接続)
        Me.Controls.Add(Me.NES読込ファイル名入力)
        Me.Controls.Add(Me.RAMカセット選択入力)
        Me.Controls.Add(Me.WriteStartButton)
        Me.Controls.Add(Me.NESファイル読込開始)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "ＲＡＭカセット書込ツール (Ver 8.02)"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
