<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NSF表示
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
        Me.ラストアドレス表示 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ファイルサイズ表示 = New System.Windows.Forms.TextBox()
        Me.ＮＳＦヘダー情報 = New System.Windows.Forms.GroupBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.開始曲番号表示 = New System.Windows.Forms.TextBox()
        Me.総曲数表示 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PLAYアドレス表示 = New System.Windows.Forms.TextBox()
        Me.INITアドレス表示 = New System.Windows.Forms.TextBox()
        Me.LOADアドレス表示 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BNKF参照件数表示 = New System.Windows.Forms.Label()
        Me.BNKE参照件数表示 = New System.Windows.Forms.Label()
        Me.BNKD参照件数表示 = New System.Windows.Forms.Label()
        Me.BNKC参照件数表示 = New System.Windows.Forms.Label()
        Me.BNKB参照件数表示 = New System.Windows.Forms.Label()
        Me.BNKA参照件数表示 = New System.Windows.Forms.Label()
        Me.BNK9参照件数表示 = New System.Windows.Forms.Label()
        Me.BNK8参照件数表示 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.BNKF変更件数表示 = New System.Windows.Forms.Label()
        Me.BNKE変更件数表示 = New System.Windows.Forms.Label()
        Me.BNKD変更件数表示 = New System.Windows.Forms.Label()
        Me.BNKC変更件数表示 = New System.Windows.Forms.Label()
        Me.BNKB変更件数表示 = New System.Windows.Forms.Label()
        Me.BNKA変更件数表示 = New System.Windows.Forms.Label()
        Me.BNK9変更件数表示 = New System.Windows.Forms.Label()
        Me.BNK8変更件数表示 = New System.Windows.Forms.Label()
        Me.初期BNKF = New System.Windows.Forms.Label()
        Me.初期BNKE = New System.Windows.Forms.Label()
        Me.初期BNKD = New System.Windows.Forms.Label()
        Me.初期BNKC = New System.Windows.Forms.Label()
        Me.初期BNKB = New System.Windows.Forms.Label()
        Me.初期BNKA = New System.Windows.Forms.Label()
        Me.初期BNK9 = New System.Windows.Forms.Label()
        Me.初期BNK8 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ファイル名表示 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.SND変更件数表示 = New System.Windows.Forms.Label()
        Me.ＮＳＦヘダー情報.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ラストアドレス表示
        '
        Me.ラストアドレス表示.BackColor = System.Drawing.Color.LawnGreen
        Me.ラストアドレス表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ラストアドレス表示.Location = New System.Drawing.Point(352, 43)
        Me.ラストアドレス表示.Name = "ラストアドレス表示"
        Me.ラストアドレス表示.Size = New System.Drawing.Size(57, 19)
        Me.ラストアドレス表示.TabIndex = 17
        Me.ラストアドレス表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(256, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "ラストアドレス表示"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(253, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "ファイルサイズ表示"
        '
        'ファイルサイズ表示
        '
        Me.ファイルサイズ表示.BackColor = System.Drawing.Color.LawnGreen
        Me.ファイルサイズ表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ファイルサイズ表示.Location = New System.Drawing.Point(351, 18)
        Me.ファイルサイズ表示.Name = "ファイルサイズ表示"
        Me.ファイルサイズ表示.Size = New System.Drawing.Size(57, 19)
        Me.ファイルサイズ表示.TabIndex = 14
        Me.ファイルサイズ表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ＮＳＦヘダー情報
        '
        Me.ＮＳＦヘダー情報.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ＮＳＦヘダー情報.Controls.Add(Me.CheckBox6)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.CheckBox5)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.CheckBox4)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.CheckBox3)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.CheckBox2)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.CheckBox1)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.ラストアドレス表示)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.Label5)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.Label7)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.Label4)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.ファイルサイズ表示)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.Label6)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.開始曲番号表示)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.総曲数表示)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.Label3)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.Label2)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.Label1)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.PLAYアドレス表示)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.INITアドレス表示)
        Me.ＮＳＦヘダー情報.Controls.Add(Me.LOADアドレス表示)
        Me.ＮＳＦヘダー情報.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ＮＳＦヘダー情報.Location = New System.Drawing.Point(32, 60)
        Me.ＮＳＦヘダー情報.Name = "ＮＳＦヘダー情報"
        Me.ＮＳＦヘダー情報.Size = New System.Drawing.Size(619, 97)
        Me.ＮＳＦヘダー情報.TabIndex = 13
        Me.ＮＳＦヘダー情報.TabStop = False
        Me.ＮＳＦヘダー情報.Text = "ＮＳＦヘダー情報"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(510, 59)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(109, 16)
        Me.CheckBox6.TabIndex = 23
        Me.CheckBox6.Text = "SunSoft FME-07"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(510, 37)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(81, 16)
        Me.CheckBox5.TabIndex = 22
        Me.CheckBox5.Text = "Namco 106"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(510, 15)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(63, 16)
        Me.CheckBox4.TabIndex = 21
        Me.CheckBox4.Text = "ＭＭＣ５"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(422, 59)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(50, 16)
        Me.CheckBox3.TabIndex = 20
        Me.CheckBox3.Text = "ＦＤＳ"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(422, 37)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox2.TabIndex = 19
        Me.CheckBox2.Text = "ＶＲＣＶⅡ"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(422, 15)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1.TabIndex = 18
        Me.CheckBox1.Text = "ＶＲＣＶⅠ"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(145, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "総曲数"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(145, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "開始曲番号"
        '
        '開始曲番号表示
        '
        Me.開始曲番号表示.BackColor = System.Drawing.Color.LawnGreen
        Me.開始曲番号表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.開始曲番号表示.Location = New System.Drawing.Point(214, 39)
        Me.開始曲番号表示.Name = "開始曲番号表示"
        Me.開始曲番号表示.Size = New System.Drawing.Size(27, 19)
        Me.開始曲番号表示.TabIndex = 7
        Me.開始曲番号表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '総曲数表示
        '
        Me.総曲数表示.BackColor = System.Drawing.Color.LawnGreen
        Me.総曲数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.総曲数表示.Location = New System.Drawing.Point(213, 16)
        Me.総曲数表示.Name = "総曲数表示"
        Me.総曲数表示.Size = New System.Drawing.Size(27, 19)
        Me.総曲数表示.TabIndex = 6
        Me.総曲数表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "PLAYアドレス"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "INITアドレス"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "LOADアドレス"
        '
        'PLAYアドレス表示
        '
        Me.PLAYアドレス表示.BackColor = System.Drawing.Color.LawnGreen
        Me.PLAYアドレス表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PLAYアドレス表示.Location = New System.Drawing.Point(99, 68)
        Me.PLAYアドレス表示.Name = "PLAYアドレス表示"
        Me.PLAYアドレス表示.Size = New System.Drawing.Size(38, 19)
        Me.PLAYアドレス表示.TabIndex = 2
        Me.PLAYアドレス表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'INITアドレス表示
        '
        Me.INITアドレス表示.BackColor = System.Drawing.Color.LawnGreen
        Me.INITアドレス表示.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.INITアドレス表示.Location = New System.Drawing.Point(99, 44)
        Me.INITアドレス表示.Name = "INITアドレス表示"
        Me.INITアドレス表示.Size = New System.Drawing.Size(38, 19)
        Me.INITアドレス表示.TabIndex = 1
        Me.INITアドレス表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LOADアドレス表示
        '
        Me.LOADアドレス表示.BackColor = System.Drawing.Color.LawnGreen
        Me.LOADアドレス表示.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LOADアドレス表示.Location = New System.Drawing.Point(99, 18)
        Me.LOADアドレス表示.Name = "LOADアドレス表示"
        Me.LOADアドレス表示.Size = New System.Drawing.Size(38, 19)
        Me.LOADアドレス表示.TabIndex = 0
        Me.LOADアドレス表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(77, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 18)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "8000"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BNKF参照件数表示)
        Me.Panel1.Controls.Add(Me.BNKE参照件数表示)
        Me.Panel1.Controls.Add(Me.BNKD参照件数表示)
        Me.Panel1.Controls.Add(Me.BNKC参照件数表示)
        Me.Panel1.Controls.Add(Me.BNKB参照件数表示)
        Me.Panel1.Controls.Add(Me.BNKA参照件数表示)
        Me.Panel1.Controls.Add(Me.BNK9参照件数表示)
        Me.Panel1.Controls.Add(Me.BNK8参照件数表示)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.BNKF変更件数表示)
        Me.Panel1.Controls.Add(Me.BNKE変更件数表示)
        Me.Panel1.Controls.Add(Me.BNKD変更件数表示)
        Me.Panel1.Controls.Add(Me.BNKC変更件数表示)
        Me.Panel1.Controls.Add(Me.BNKB変更件数表示)
        Me.Panel1.Controls.Add(Me.BNKA変更件数表示)
        Me.Panel1.Controls.Add(Me.BNK9変更件数表示)
        Me.Panel1.Controls.Add(Me.BNK8変更件数表示)
        Me.Panel1.Controls.Add(Me.初期BNKF)
        Me.Panel1.Controls.Add(Me.初期BNKE)
        Me.Panel1.Controls.Add(Me.初期BNKD)
        Me.Panel1.Controls.Add(Me.初期BNKC)
        Me.Panel1.Controls.Add(Me.初期BNKB)
        Me.Panel1.Controls.Add(Me.初期BNKA)
        Me.Panel1.Controls.Add(Me.初期BNK9)
        Me.Panel1.Controls.Add(Me.初期BNK8)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Location = New System.Drawing.Point(63, 194)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(515, 122)
        Me.Panel1.TabIndex = 14
        '
        'BNKF参照件数表示
        '
        Me.BNKF参照件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKF参照件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNKF参照件数表示.Location = New System.Drawing.Point(441, 96)
        Me.BNKF参照件数表示.Name = "BNKF参照件数表示"
        Me.BNKF参照件数表示.Size = New System.Drawing.Size(31, 18)
        Me.BNKF参照件数表示.TabIndex = 35
        Me.BNKF参照件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNKE参照件数表示
        '
        Me.BNKE参照件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKE参照件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNKE参照件数表示.Location = New System.Drawing.Point(392, 94)
        Me.BNKE参照件数表示.Name = "BNKE参照件数表示"
        Me.BNKE参照件数表示.Size = New System.Drawing.Size(27, 18)
        Me.BNKE参照件数表示.TabIndex = 34
        Me.BNKE参照件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNKD参照件数表示
        '
        Me.BNKD参照件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKD参照件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNKD参照件数表示.Location = New System.Drawing.Point(345, 95)
        Me.BNKD参照件数表示.Name = "BNKD参照件数表示"
        Me.BNKD参照件数表示.Size = New System.Drawing.Size(31, 18)
        Me.BNKD参照件数表示.TabIndex = 33
        Me.BNKD参照件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNKC参照件数表示
        '
        Me.BNKC参照件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKC参照件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNKC参照件数表示.Location = New System.Drawing.Point(294, 94)
        Me.BNKC参照件数表示.Name = "BNKC参照件数表示"
        Me.BNKC参照件数表示.Size = New System.Drawing.Size(34, 18)
        Me.BNKC参照件数表示.TabIndex = 32
        Me.BNKC参照件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNKB参照件数表示
        '
        Me.BNKB参照件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKB参照件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNKB参照件数表示.Location = New System.Drawing.Point(237, 94)
        Me.BNKB参照件数表示.Name = "BNKB参照件数表示"
        Me.BNKB参照件数表示.Size = New System.Drawing.Size(31, 18)
        Me.BNKB参照件数表示.TabIndex = 31
        Me.BNKB参照件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNKA参照件数表示
        '
        Me.BNKA参照件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKA参照件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNKA参照件数表示.Location = New System.Drawing.Point(185, 95)
        Me.BNKA参照件数表示.Name = "BNKA参照件数表示"
        Me.BNKA参照件数表示.Size = New System.Drawing.Size(29, 18)
        Me.BNKA参照件数表示.TabIndex = 30
        Me.BNKA参照件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNK9参照件数表示
        '
        Me.BNK9参照件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNK9参照件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNK9参照件数表示.Location = New System.Drawing.Point(134, 94)
        Me.BNK9参照件数表示.Name = "BNK9参照件数表示"
        Me.BNK9参照件数表示.Size = New System.Drawing.Size(34, 18)
        Me.BNK9参照件数表示.TabIndex = 29
        Me.BNK9参照件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNK8参照件数表示
        '
        Me.BNK8参照件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNK8参照件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNK8参照件数表示.Location = New System.Drawing.Point(84, 94)
        Me.BNK8参照件数表示.Name = "BNK8参照件数表示"
        Me.BNK8参照件数表示.Size = New System.Drawing.Size(34, 18)
        Me.BNK8参照件数表示.TabIndex = 28
        Me.BNK8参照件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(13, 97)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "参照件数"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(15, 11)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "アドレス"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 69)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "変更件数"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 41)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 12)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "初期バンク値"
        '
        'BNKF変更件数表示
        '
        Me.BNKF変更件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKF変更件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BNKF変更件数表示.Location = New System.Drawing.Point(440, 66)
        Me.BNKF変更件数表示.Name = "BNKF変更件数表示"
        Me.BNKF変更件数表示.Size = New System.Drawing.Size(32, 18)
        Me.BNKF変更件数表示.TabIndex = 23
        Me.BNKF変更件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNKE変更件数表示
        '
        Me.BNKE変更件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKE変更件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BNKE変更件数表示.Location = New System.Drawing.Point(391, 66)
        Me.BNKE変更件数表示.Name = "BNKE変更件数表示"
        Me.BNKE変更件数表示.Size = New System.Drawing.Size(27, 18)
        Me.BNKE変更件数表示.TabIndex = 22
        Me.BNKE変更件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNKD変更件数表示
        '
        Me.BNKD変更件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKD変更件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BNKD変更件数表示.Location = New System.Drawing.Point(345, 66)
        Me.BNKD変更件数表示.Name = "BNKD変更件数表示"
        Me.BNKD変更件数表示.Size = New System.Drawing.Size(31, 18)
        Me.BNKD変更件数表示.TabIndex = 21
        Me.BNKD変更件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNKC変更件数表示
        '
        Me.BNKC変更件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKC変更件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BNKC変更件数表示.Location = New System.Drawing.Point(299, 66)
        Me.BNKC変更件数表示.Name = "BNKC変更件数表示"
        Me.BNKC変更件数表示.Size = New System.Drawing.Size(29, 18)
        Me.BNKC変更件数表示.TabIndex = 20
        Me.BNKC変更件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNKB変更件数表示
        '
        Me.BNKB変更件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKB変更件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BNKB変更件数表示.Location = New System.Drawing.Point(237, 66)
        Me.BNKB変更件数表示.Name = "BNKB変更件数表示"
        Me.BNKB変更件数表示.Size = New System.Drawing.Size(31, 18)
        Me.BNKB変更件数表示.TabIndex = 19
        Me.BNKB変更件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNKA変更件数表示
        '
        Me.BNKA変更件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNKA変更件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNKA変更件数表示.Location = New System.Drawing.Point(185, 66)
        Me.BNKA変更件数表示.Name = "BNKA変更件数表示"
        Me.BNKA変更件数表示.Size = New System.Drawing.Size(29, 18)
        Me.BNKA変更件数表示.TabIndex = 18
        Me.BNKA変更件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNK9変更件数表示
        '
        Me.BNK9変更件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNK9変更件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNK9変更件数表示.Location = New System.Drawing.Point(134, 66)
        Me.BNK9変更件数表示.Name = "BNK9変更件数表示"
        Me.BNK9変更件数表示.Size = New System.Drawing.Size(34, 18)
        Me.BNK9変更件数表示.TabIndex = 17
        Me.BNK9変更件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BNK8変更件数表示
        '
        Me.BNK8変更件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BNK8変更件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BNK8変更件数表示.Location = New System.Drawing.Point(84, 66)
        Me.BNK8変更件数表示.Name = "BNK8変更件数表示"
        Me.BNK8変更件数表示.Size = New System.Drawing.Size(34, 18)
        Me.BNK8変更件数表示.TabIndex = 16
        Me.BNK8変更件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '初期BNKF
        '
        Me.初期BNKF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.初期BNKF.Location = New System.Drawing.Point(439, 37)
        Me.初期BNKF.Name = "初期BNKF"
        Me.初期BNKF.Size = New System.Drawing.Size(32, 18)
        Me.初期BNKF.TabIndex = 15
        Me.初期BNKF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '初期BNKE
        '
        Me.初期BNKE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.初期BNKE.Location = New System.Drawing.Point(391, 37)
        Me.初期BNKE.Name = "初期BNKE"
        Me.初期BNKE.Size = New System.Drawing.Size(27, 18)
        Me.初期BNKE.TabIndex = 14
        Me.初期BNKE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '初期BNKD
        '
        Me.初期BNKD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.初期BNKD.Location = New System.Drawing.Point(345, 37)
        Me.初期BNKD.Name = "初期BNKD"
        Me.初期BNKD.Size = New System.Drawing.Size(31, 18)
        Me.初期BNKD.TabIndex = 13
        Me.初期BNKD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '初期BNKC
        '
        Me.初期BNKC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.初期BNKC.Location = New System.Drawing.Point(294, 38)
        Me.初期BNKC.Name = "初期BNKC"
        Me.初期BNKC.Size = New System.Drawing.Size(29, 18)
        Me.初期BNKC.TabIndex = 12
        Me.初期BNKC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '初期BNKB
        '
        Me.初期BNKB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.初期BNKB.Location = New System.Drawing.Point(235, 38)
        Me.初期BNKB.Name = "初期BNKB"
        Me.初期BNKB.Size = New System.Drawing.Size(33, 18)
        Me.初期BNKB.TabIndex = 11
        Me.初期BNKB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '初期BNKA
        '
        Me.初期BNKA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.初期BNKA.Location = New System.Drawing.Point(185, 37)
        Me.初期BNKA.Name = "初期BNKA"
        Me.初期BNKA.Size = New System.Drawing.Size(29, 18)
        Me.初期BNKA.TabIndex = 10
        Me.初期BNKA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '初期BNK9
        '
        Me.初期BNK9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.初期BNK9.Location = New System.Drawing.Point(134, 37)
        Me.初期BNK9.Name = "初期BNK9"
        Me.初期BNK9.Size = New System.Drawing.Size(32, 18)
        Me.初期BNK9.TabIndex = 9
        Me.初期BNK9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '初期BNK8
        '
        Me.初期BNK8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.初期BNK8.Location = New System.Drawing.Point(84, 37)
        Me.初期BNK8.Name = "初期BNK8"
        Me.初期BNK8.Size = New System.Drawing.Size(34, 18)
        Me.初期BNK8.TabIndex = 8
        Me.初期BNK8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(433, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 18)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "F000"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Location = New System.Drawing.Point(386, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 18)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "E000"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Location = New System.Drawing.Point(336, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 18)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "D000"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(288, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 18)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "C000"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(237, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 18)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "B000"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(184, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 18)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "A000"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(134, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 18)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "9000"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(78, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 12)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "ファイル名"
        '
        'ファイル名表示
        '
        Me.ファイル名表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ファイル名表示.Location = New System.Drawing.Point(145, 21)
        Me.ファイル名表示.Name = "ファイル名表示"
        Me.ファイル名表示.Size = New System.Drawing.Size(392, 18)
        Me.ファイル名表示.TabIndex = 16
        Me.ファイル名表示.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(105, 167)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 12)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "SND変更件数"
        '
        'SND変更件数表示
        '
        Me.SND変更件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SND変更件数表示.Location = New System.Drawing.Point(185, 164)
        Me.SND変更件数表示.Name = "SND変更件数表示"
        Me.SND変更件数表示.Size = New System.Drawing.Size(30, 19)
        Me.SND変更件数表示.TabIndex = 18
        Me.SND変更件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NSF表示
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 370)
        Me.Controls.Add(Me.SND変更件数表示)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.ファイル名表示)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ＮＳＦヘダー情報)
        Me.Name = "NSF表示"
        Me.Text = "NSF表示"
        Me.ＮＳＦヘダー情報.ResumeLayout(False)
        Me.ＮＳＦヘダー情報.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ラストアドレス表示 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ファイルサイズ表示 As System.Windows.Forms.TextBox
    Friend WithEvents ＮＳＦヘダー情報 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 開始曲番号表示 As System.Windows.Forms.TextBox
    Friend WithEvents 総曲数表示 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PLAYアドレス表示 As System.Windows.Forms.TextBox
    Friend WithEvents INITアドレス表示 As System.Windows.Forms.TextBox
    Friend WithEvents LOADアドレス表示 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 初期BNKF As System.Windows.Forms.Label
    Friend WithEvents 初期BNKE As System.Windows.Forms.Label
    Friend WithEvents 初期BNKD As System.Windows.Forms.Label
    Friend WithEvents 初期BNKC As System.Windows.Forms.Label
    Friend WithEvents 初期BNKB As System.Windows.Forms.Label
    Friend WithEvents 初期BNKA As System.Windows.Forms.Label
    Friend WithEvents 初期BNK9 As System.Windows.Forms.Label
    Friend WithEvents 初期BNK8 As System.Windows.Forms.Label
    Friend WithEvents BNK8変更件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKF変更件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKE変更件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKD変更件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKC変更件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKB変更件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKA変更件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNK9変更件数表示 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ファイル名表示 As System.Windows.Forms.Label
    Friend WithEvents BNKF参照件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKE参照件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKD参照件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKC参照件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKB参照件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNKA参照件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNK9参照件数表示 As System.Windows.Forms.Label
    Friend WithEvents BNK8参照件数表示 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents SND変更件数表示 As System.Windows.Forms.Label
End Class
