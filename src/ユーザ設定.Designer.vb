<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ユーザ設定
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.背景色番号 = New System.Windows.Forms.TextBox()
        Me.文字色番号 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "背景色番号"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "文字色番号"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(221, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "メニューの色番号(16進2桁　空白は0Cと20)"
        '
        '背景色番号
        '
        Me.背景色番号.Location = New System.Drawing.Point(90, 12)
        Me.背景色番号.MaxLength = 2
        Me.背景色番号.Name = "背景色番号"
        Me.背景色番号.Size = New System.Drawing.Size(30, 19)
        Me.背景色番号.TabIndex = 1
        '
        '文字色番号
        '
        Me.文字色番号.Location = New System.Drawing.Point(90, 39)
        Me.文字色番号.MaxLength = 2
        Me.文字色番号.Name = "文字色番号"
        Me.文字色番号.Size = New System.Drawing.Size(30, 19)
        Me.文字色番号.TabIndex = 3
        '
        'ユーザ設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(250, 92)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.文字色番号)
        Me.Controls.Add(Me.背景色番号)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ユーザ設定"
        Me.Text = "ユーザ設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 背景色番号 As System.Windows.Forms.TextBox
    Friend WithEvents 文字色番号 As System.Windows.Forms.TextBox
End Class
