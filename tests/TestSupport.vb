Imports System.Reflection
Imports RamCassetteWriter

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'テストの補助: プログラムの起動経路でメイン画面を開き、メッセージボックスには自動で答える
Public Module TestSupport

    '表示されたメッセージボックスの本文（新しいものが最後）
    Public ReadOnly メッセージ As New List(Of String)
    '次に出るメッセージボックスへの答え（空なら OK / Yes）
    Public ReadOnly 応答 As New Queue(Of DialogResult)

    ''' <summary>
    ''' Declared WithEvents so 監視_Tick can handle its Tick.
    ''' </summary>
    Private WithEvents 監視 As Timer

    '音の出ない機械では Mono の SoundPlayer が終わらないため、書込の終わりの音を ALSA の null 出力へ流す
    Sub New()
        ' Runs once, the first time the module is used. It writes an ALSA config whose default
        ' output is null and points ALSA_CONFIG_PATH at that file.
        Environment.SetEnvironmentVariable("ALSA_CONFIG_PATH", 一時ファイル("null.asoundrc", System.Text.Encoding.ASCII.GetBytes("pcm.!default { type null }" & vbLf)))
    End Sub

    'My.Forms の既定インスタンス（プログラムの起動と同じ Form1）を開いて Load を終える
    Public Function メイン画面() As Form1
        Dim f As Form1 = RamCassetteWriter.My.MyProject.Forms.Form1
        ' Show runs only the first time. Later calls reuse the open form so that state shared
        ' between tests stays in one instance.
        If Not f.Visible Then
            f.Show()
        End If
        'Mono は例外で抜けたモーダルループの間に無効にした画面を戻さない（前のテストの失敗が後のテストに残らないように）
        f.Enabled = True
        Application.DoEvents()
        自動応答開始()
        Return f
    End Function

    Public Sub 自動応答開始()
        ' Creates the timer only once, so each message box is answered by a single handler.
        If 監視 Is Nothing Then
            監視 = New Timer With {.Interval = 50}
            監視.Start()
        End If
    End Sub

    Private Sub 監視_Tick(sender As Object, e As EventArgs) Handles 監視.Tick
        ' Works on a copy, because setting DialogResult closes the form while the loop is still
        ' running.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' Matched by type name because the message box form type is internal to Mono's
            ' WinForms.
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                メッセージ.Add(本文(f))
                ' Queued answers are used first, in order. Setting DialogResult ends the modal
                ' message box.
                f.DialogResult = If(応答.Count > 0, 応答.Dequeue(), 既定の答え(f))
            End If
        Next
    End Sub

    Private Function 本文(f As Form) As String
        ' The body text is read from the first private String field whose name contains "text". If
        ' none exists, the caption is used instead.
        For Each fi In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
            If fi.FieldType Is GetType(String) AndAlso fi.Name.Contains("text") Then
                Return CStr(fi.GetValue(f))
            End If
        Next
        Return f.Text
    End Function

    Private Function 既定の答え(f As Form) As DialogResult
        For Each c As Control In f.Controls
            ' A box that has a Yes or はい button is answered Yes; any other box gets OK.
            If c.Text.Contains("Yes") OrElse c.Text.Contains("はい") Then Return DialogResult.Yes
        Next
        Return DialogResult.OK
    End Function

    '１面の .fds（ヘッダ付き）: ディスク情報 1..55、ファイル１個（４バイト AA BB CC DD）
    Public Function FDSイメージ() As Byte()
        ' A 16-byte fwNES header followed by one disk side of 65500 bytes; header byte 4 is the
        ' side count.
        Dim d(16 + 65500 - 1) As Byte
        d(0) = &H46 : d(1) = &H44 : d(2) = &H53 : d(3) = &H1A : d(4) = 1
        For i = 0 To 55
            d(16 + i) = CByte(i)
        Next
        d(16) = 1
        System.Text.Encoding.ASCII.GetBytes("*NINTENDO-HVC*").CopyTo(d, 17)
        ' Block 2 declares one file.
        d(16 + 56) = 2 : d(16 + 57) = 1
        ' Block 3 is the file header, with load address $6000 (high byte &H60 at 70, low byte 0)
        ' and size 4 starting at 71.
        d(16 + 58) = 3 : d(16 + 70) = &H60 : d(16 + 71) = 4
        ' Block 4 carries the four data bytes.
        d(16 + 74) = 4 : d(16 + 75) = &HAA : d(16 + 76) = &HBB : d(16 + 77) = &HCC : d(16 + 78) = &HDD
        Return d
    End Function

    '行のファイル名欄で右クリックしたのと同じにする（メニューの元の欄と、行を決めるマウスの位置）
    Public Sub 右クリック(w As マルチカート選択, 行 As Integer, 基準 As Integer)
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(w.ContextMenuStrip1, {w.選択ファイル名(行)})
        ' The y position is 4, plus the base scaled by 比率Ｙサイズ percent, plus 20 per row, plus 10.
        ' For example, row 0 with base 160 at 100 percent gives 174.
        Cursor.Position = w.PointToScreen(New Drawing.Point(400, 4 + 基準 * 比率Ｙサイズ \ 100 + 行 * 20 + 10))
    End Sub

    '一時フォルダに書いたファイルのパス
    Public Function 一時ファイル(名前 As String, データ() As Byte) As String
        Dim d = Path.Combine(Path.GetTempPath(), "rcw_test")
        Directory.CreateDirectory(d)
        Dim p = Path.Combine(d, 名前)
        File.WriteAllBytes(p, データ)
        Return p
    End Function

    'iNES イメージ（PRG 16KiB 単位、CHR 8KiB 単位）
    Public Function NESイメージ(マッパー As Integer, PRG16K As Integer, CHR8K As Integer) As Byte()
        ' Arrays are sized by upper bound. Mapper 1 with 2 PRG and 1 CHR banks gives 16 + &H8000 +
        ' &H2000 = 40976 bytes.
        Dim d(16 + PRG16K * &H4000 + CHR8K * &H2000 - 1) As Byte
        d(0) = &H4E : d(1) = &H45 : d(2) = &H53 : d(3) = &H1A
        d(4) = CByte(PRG16K) : d(5) = CByte(CHR8K)
        ' The low nibble of the mapper number goes in the high nibble of byte 6; the high nibble
        ' stays in byte 7.
        d(6) = CByte((マッパー And &HF) << 4) : d(7) = CByte(マッパー And &HF0)
        For i = 16 To d.Length - 1
            ' The filler depends on position, so copied and moved bytes can be told apart in
            ' comparisons.
            d(i) = CByte((i * 7 + (i >> 8)) And &HFF)
        Next
        Return d
    End Function

End Module
