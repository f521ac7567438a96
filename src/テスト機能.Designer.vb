<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class テスト機能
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button_N64_FL_29L1100書込 = New System.Windows.Forms.Button
        Me.N64_FL_MN63F81読込ボタン = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.N64_FL_MN63F81書込ボタン = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(27, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 23)
        Me.Button1.TabIndex = 74
        Me.Button1.Text = "N64_EEP読込"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(147, 117)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 22)
        Me.Button2.TabIndex = 75
        Me.Button2.Text = "N64_EEP書込"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(27, 75)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(103, 23)
        Me.Button3.TabIndex = 71
        Me.Button3.Text = "N64_SRAM読込"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(40, 27)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 23)
        Me.Button4.TabIndex = 68
        Me.Button4.Text = "MBC2読込"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(147, 27)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 23)
        Me.Button5.TabIndex = 69
        Me.Button5.Text = "MBC2保存"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(271, 28)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(90, 21)
        Me.Button6.TabIndex = 70
        Me.Button6.Text = "MBC2書込"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(139, 76)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(126, 23)
        Me.Button7.TabIndex = 72
        Me.Button7.Text = "N64_FLASH読込"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button_N64_FL_29L1100書込
        '
        Me.Button_N64_FL_29L1100書込.Location = New System.Drawing.Point(271, 76)
        Me.Button_N64_FL_29L1100書込.Name = "Button_N64_FL_29L1100書込"
        Me.Button_N64_FL_29L1100書込.Size = New System.Drawing.Size(140, 20)
        Me.Button_N64_FL_29L1100書込.TabIndex = 73
        Me.Button_N64_FL_29L1100書込.Text = "N64_FL_29L1100書込"
        Me.Button_N64_FL_29L1100書込.UseVisualStyleBackColor = True
        '
        'N64_FL_MN63F81読込ボタン
        '
        Me.N64_FL_MN63F81読込ボタン.Location = New System.Drawing.Point(40, 164)
        Me.N64_FL_MN63F81読込ボタン.Name = "N64_FL_MN63F81読込ボタン"
        Me.N64_FL_MN63F81読込ボタン.Size = New System.Drawing.Size(126, 23)
        Me.N64_FL_MN63F81読込ボタン.TabIndex = 76
        Me.N64_FL_MN63F81読込ボタン.Text = "N64_FL_MN63F81読込"
        Me.N64_FL_MN63F81読込ボタン.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(484, 28)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(90, 23)
        Me.Button8.TabIndex = 67
        Me.Button8.Text = "カセット読込"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(484, 67)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(89, 22)
        Me.Button10.TabIndex = 66
        Me.Button10.Text = "カセット書込"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'N64_FL_MN63F81書込ボタン
        '
        Me.N64_FL_MN63F81書込ボタン.Location = New System.Drawing.Point(204, 164)
        Me.N64_FL_MN63F81書込ボタン.Name = "N64_FL_MN63F81書込ボタン"
        Me.N64_FL_MN63F81書込ボタン.Size = New System.Drawing.Size(126, 23)
        Me.N64_FL_MN63F81書込ボタン.TabIndex = 77
        Me.N64_FL_MN63F81書込ボタン.Text = "N64_FL_MN63F81書込"
        Me.N64_FL_MN63F81書込ボタン.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.Location = New System.Drawing.Point(52, 212)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(700, 330)
        Me.ListView1.TabIndex = 78
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "メッセージ"
        Me.ColumnHeader1.Width = 700
        '
        'テスト機能
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 824)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.N64_FL_MN63F81書込ボタン)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.N64_FL_MN63F81読込ボタン)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button_N64_FL_29L1100書込)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.Name = "テスト機能"
        Me.Text = "テスト機能"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button_N64_FL_29L1100書込 As System.Windows.Forms.Button
    Friend WithEvents N64_FL_MN63F81読込ボタン As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents N64_FL_MN63F81書込ボタン As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
End Class
