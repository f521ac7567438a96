' Partial Windows Forms class whose constructor builds a drawing surface. It creates a bitmap
' sized to PictureBox1's client area and opens Canvas on that bitmap. It also holds the form's
' controls, button and menu arrays, and byte fields for NSF header values.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class マルチカート選択
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, so that PictureBox1 exists and has its designed size
    ''' before the bitmap is sized from it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' The bitmap matches the PictureBox client area, and Canvas draws into that bitmap.
        ' 既定インスタンス（SVX選択リスト等）は Load を通らずにメニュー登録を呼ぶので、ここで作る
        PictureBox1.Image = New Bitmap(PictureBox1.ClientRectangle.Width,
                                        PictureBox1.ClientRectangle.Height)

        ' Canvas draws into the same bitmap object that PictureBox1 shows. If Image is replaced
        ' later, Canvas keeps drawing into the old bitmap.
        Canvas = Graphics.FromImage(PictureBox1.Image)
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose runs even if components.Dispose throws.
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

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ＸＴＲファイルの編集ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ファイルフォルダの表示ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents バックアップデータBBUをＲＡＭに書込ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ＲＡＭからＢＢＵの作成ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents PRGページ数計表示 As Label
    Friend WithEvents CHRページ数計表示 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents NESファイル名ラベル As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents ＲＡＭカセットタイプ表示 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents 上移動 As Button
    Friend WithEvents 下移動 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Nin1画面保存読込ボタン As Button
    Friend WithEvents ＲＡＭ取得 As Button
    Friend WithEvents ユーザ設定ボタン As Button
    Friend WithEvents 面切替はAボタン As CheckBox
    Friend WithEvents NSFの曲毎の最大プレイ秒入力 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents 旧型RAMフラグ As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents フォント作成ボタン As Button

    Private TestSwitch As Object

    ''' <summary>
    ''' These arrays are only declared here and stay Nothing until something assigns them.
    ''' </summary>
    Public アップボタン As Button()
    Public ダウンボタン As Button()
    Public 行挿入ボタン As Button()
    Public 行削除ボタン As Button()


    Public メニューチップ表示ＳＷ As Integer

    Private コンテキストメニュー As ToolStripMenuItem()
    Private コンテキストメニュー2 As ContextMenuStrip()

    Dim ページデータ As String

    ''' <summary>
    ''' In VB the bound is the upper index, so this array has 129 elements, indexed 0 to 128.
    ''' </summary>
    Dim _lineNumberFlags(128) As Integer

    ''' <summary>
    ''' This array has 20 slots, indexed 0 to 19.
    ''' </summary>
    Public メニュー選択文字(19) As String

    ''' <summary>
    ''' This is a 2048-byte buffer, indexed 0 to 2047.
    ''' </summary>
    Dim NsfHeaderList(2047) As Byte
    Dim NSF_HED_SNG_CTR As Byte
    Dim NSF_HED_FST_CTR As Byte
    Dim NSF_HED_LOD_ADR(2) As Byte
    Dim NSF_HED_INT_ADR As Byte
    Dim NSF_HED_PLY_ADR As Byte
    Dim NSF_HED_BNK_LST As Byte

End Class
