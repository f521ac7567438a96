' Windows Forms designer partial class for the main window. It holds the form's controls as
' WithEvents fields, so handlers can bind to them with Handles clauses. The constructor builds the
' controls through InitializeComponent. Dispose releases the designer's component container and
' then the base form. The class also keeps byte buffers, two integer offsets and a user32
' SendMessage declaration that takes a COLORREF argument, all for use by the rest of the class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets other code in the assembly reach each control. Each field stays Nothing
    ''' until InitializeComponent assigns it, and only then do its Handles-bound events fire.
    ''' </summary>
    Friend WithEvents NESファイル読込開始 As System.Windows.Forms.Button
    Friend WithEvents WriteStartButton As System.Windows.Forms.Button
    Friend WithEvents RAMカセット選択入力 As System.Windows.Forms.ComboBox
    Friend WithEvents NES読込ファイル名入力 As System.Windows.Forms.TextBox
    Friend WithEvents カメレオンＵＳＢ接続 As System.Windows.Forms.Button
    Friend WithEvents カメレオンＵＳＢ切断 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents マッパー番号表示 As System.Windows.Forms.Label
    Friend WithEvents PRGサイズ表示 As System.Windows.Forms.Label
    Friend WithEvents CHRサイズ表示 As System.Windows.Forms.Label
    Friend WithEvents label999 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ＲＡＭカセット読取_PRG As System.Windows.Forms.Button
    Friend WithEvents NESファイル表示_PRG As System.Windows.Forms.Button
    Friend WithEvents NESファイル表示_CHR As System.Windows.Forms.Button
    Friend WithEvents 接続状態表示 As System.Windows.Forms.Label
    Friend WithEvents クリア As System.Windows.Forms.Button
    Friend WithEvents 書込中止 As System.Windows.Forms.Button
    Friend WithEvents マルチカート作成 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents プログレス As System.Windows.Forms.ProgressBar
    Friend WithEvents 残り時間表示 As System.Windows.Forms.Label
    Friend WithEvents 経過時間表示 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 書込可能マッパー表示 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 履歴表示ボタン As System.Windows.Forms.Button
    Friend WithEvents 書込可能マッパー表示２ As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 対応マッパ一覧表 As System.Windows.Forms.Button
    Friend WithEvents labelx As System.Windows.Forms.Label
    Friend WithEvents 書込予想時間表示 As System.Windows.Forms.Label
    Friend WithEvents フル書込モード As System.Windows.Forms.CheckBox
    Friend WithEvents カセットからバックアップデータの読取書込 As System.Windows.Forms.Button
    Friend WithEvents リストコピー1 As System.Windows.Forms.Button
    Friend WithEvents 拡張コントローラ使用ボタン As System.Windows.Forms.CheckBox
    Friend WithEvents SVXモード As System.Windows.Forms.CheckBox
    Friend WithEvents MBC2保存 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents テスト機能ボタン As System.Windows.Forms.Button

    ''' <summary>
    ''' A class-level Dim is Private. It starts at 0 until some code assigns it.
    ''' </summary>
    Dim 初期設定完了 As Integer

    ''' <summary>
    ''' A VB array bound of 10 gives 11 elements, indexes 0 to 10, and every element starts at 0.
    ''' </summary>
    Public dsp_ptr(10) As Byte
    Public SelectedSvxFlags(10) As Byte

    ''' <summary>
    ''' No size is given, so this stays Nothing until it is assigned a new array or ReDim is used on
    ''' it. Indexing it before then throws.
    ''' </summary>
    Private ReadBuffer() As Byte
    Private WriteData() As Byte
    ''' <summary>
    ''' Both offsets are Private and start at 0.
    ''' </summary>
    Dim _dataOffset, _commandOffset As Integer

    ' カラーパレットの色を変更するために使うやつら・・・
    Private Declare Auto Function SendMessage Lib "user32" _
    (ByVal hWnd As IntPtr, ByVal Msg As Int32, _
    ByVal wParam As Int32, ByVal lParam As COLORREF) As Int32

    ''' <summary>
    ''' InitializeComponent must run before any control field is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is not touched. It is Nothing when the form has no designer components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
