<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XTR編集
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.保存するボタン = New System.Windows.Forms.Button()
        Me.保存しないボタン = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(253, 187)
        Me.TextBox1.TabIndex = 0
        '
        '保存するボタン
        '
        Me.保存するボタン.Location = New System.Drawing.Point(51, 205)
        Me.保存するボタン.Name = "保存するボタン"
        Me.保存するボタン.Size = New System.Drawing.Size(75, 25)
        Me.保存するボタン.TabIndex = 1
        Me.保存するボタン.Text = "保存する"
        Me.保存するボタン.UseVisualStyleBackColor = True
        '
        '保存しないボタン
        '
        Me.保存しないボタン.Location = New System.Drawing.Point(156, 208)
        Me.保存しないボタン.Name = "保存しないボタン"
        Me.保存しないボタン.Size = New System.Drawing.Size(75, 25)
        Me.保存しないボタン.TabIndex = 2
        Me.保存しないボタン.Text = "保存しない"
        Me.保存しないボタン.UseVisualStyleBackColor = True
        '
        'XTR編集
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 242)
        Me.Controls.Add(Me.保存しないボタン)
        Me.Controls.Add(Me.保存するボタン)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "XTR編集"
        Me.Text = "XTR編集"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents 保存するボタン As System.Windows.Forms.Button
    Friend WithEvents 保存しないボタン As System.Windows.Forms.Button
End Class
