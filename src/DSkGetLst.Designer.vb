<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DSkGetLst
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.結合実行ボタン = New System.Windows.Forms.Button()
        Me.結合ファイル名入力 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader5, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(3, 33)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(337, 237)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "No."
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ID"
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "HEX(ID)"
        Me.ColumnHeader5.Width = 110
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "面"
        Me.ColumnHeader3.Width = 30
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "グロック数"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(42, 281)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(262, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "出力するFDS結合ファイル名(.FDSは省略可能)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '結合実行ボタン
        '
        Me.結合実行ボタン.Location = New System.Drawing.Point(106, 327)
        Me.結合実行ボタン.Name = "結合実行ボタン"
        Me.結合実行ボタン.Size = New System.Drawing.Size(108, 32)
        Me.結合実行ボタン.TabIndex = 2
        Me.結合実行ボタン.Text = "結合実行"
        Me.結合実行ボタン.UseVisualStyleBackColor = True
        '
        '結合ファイル名入力
        '
        Me.結合ファイル名入力.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "結合ファイル名入力", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.結合ファイル名入力.Location = New System.Drawing.Point(40, 302)
        Me.結合ファイル名入力.Name = "結合ファイル名入力"
        Me.結合ファイル名入力.Size = New System.Drawing.Size(262, 19)
        Me.結合ファイル名入力.TabIndex = 3
        Me.結合ファイル名入力.Text = My.MySettings.Default.結合ファイル名入力
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(12, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(315, 21)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "A面とB面は２つチェックしてまとめて保存して下さい。"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DSkGetLst
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 368)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.結合ファイル名入力)
        Me.Controls.Add(Me.結合実行ボタン)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListView1)
        Me.Name = "DSkGetLst"
        Me.Text = "読み取りデータのFDS保存指定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 結合実行ボタン As System.Windows.Forms.Button
    Friend WithEvents 結合ファイル名入力 As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
