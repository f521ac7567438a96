Imports System.Drawing
Imports RamCassetteWriter

'書込装置（stubs/dll_pic32usb.c の代用品、exe.config の dllmap で読む）を使う仕事のテスト
Public Class DeviceTests

    ''' <summary>
    ''' Polls every 100 ms while a modal file dialog blocks the test thread; each dialog it finds
    ''' uses up one answer from ダイアログの答え, so answers must be queued in the order the dialogs appear.
    ''' </summary>
    Private WithEvents ダイアログ係 As New Timer With {.Interval = 100}
    Private ReadOnly ダイアログの答え As New Queue(Of String)

    'ファイルダイアログ（モーダル）にファイル名を打って既定のボタン（開く／保存）を押す
    Private Sub ダイアログ係_Tick(sender As Object, e As EventArgs) Handles ダイアログ係.Tick
        ' ToArray takes a snapshot first because clicking the accept button closes the dialog and
        ' changes OpenForms during the loop; the dialog is found by its type name and by the
        ' ComboBox whose text ends in .bbu.
        For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm").ToArray()
            d.Controls.OfType(Of ComboBox)().First(Function(c) c.Text.EndsWith(".bbu")).Text = ダイアログの答え.Dequeue()
            CType(d.AcceptButton, Button).PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Returns the row texts in display order so that assertions can compare messages as a plain
    ''' list of strings.
    ''' </summary>
    Private Function 一覧(l As ListView) As List(Of String)
        Return l.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToList()
    End Function

    ''' <summary>
    ''' Takes the last matching entry in OpenForms, so a form opened by the preceding click is
    ''' picked over older forms of the same type.
    ''' </summary>
    Private Function 開いた画面(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    '接続して、カセットの種類を選び、.nes を読込んで ＲＡＭカセット書込開始 を押す
    Private Function 書込(種類 As String, イメージ() As Byte, Optional 途中 As Action(Of List(Of String)) = Nothing) As List(Of String)
        ' Connects only when オープンＳＷ is 0, so tests that run one after another reuse the device
        ' that is already open.
        Dim f = メイン画面()
        If オープンＳＷ = 0 Then f.カメレオンＵＳＢ接続.PerformClick()
        f.RAMカセット選択入力.Text = 種類
        Dim p = 一時ファイル("test.nes", イメージ)
        'マッパー 2/3/66/87 はタイトル表の代わりに .ADR（バンク切替命令 STA abs の位置）で書込める
        File.WriteAllText(Path.ChangeExtension(p, "ADR"), "10" & vbLf)
        f.NES読込ファイル名入力.Text = p
        f.NESファイル読込開始.PerformClick()
        ' Clearing after the load means the returned list holds only the messages of the write
        ' run.
        f.ListView1.Items.Clear()
        ' The write click runs to the end on this thread, so this 10 ms timer ticks only when the
        ' write code lets messages through; each tick passes 途中 a snapshot of the list so far.
        Dim 係 As New Timer With {.Interval = 10}
        If 途中 IsNot Nothing Then AddHandler 係.Tick, Sub() 途中(一覧(f.ListView1))
        係.Start()
        f.WriteStartButton.PerformClick()
        係.Dispose()
        Return 一覧(f.ListView1)
    End Function

    '.ADR が指す PRG の $10 に STA abs（&H8D）を置いた .nes
    Private Function NES(マッパー As Integer, PRG16K As Integer, CHR8K As Integer) As Byte()
        ' The iNES image has a 16-byte header before PRG, so PRG offset $10 is array index 16 +
        ' $10 = 32.
        Dim d = NESイメージ(マッパー, PRG16K, CHR8K)
        d(16 + &H10) = &H8D
        Return d
    End Function

    <Fact>
    Public Sub 接続と切断()
        ' Starts disconnected so that the first connect click produces the success message.
        Dim f = メイン画面()
        If オープンＳＷ = 1 Then f.カメレオンＵＳＢ切断.PerformClick()
        f.NES読込ファイル名入力.Text = 一時ファイル("test.nes", NES(0, 1, 1))
        f.NESファイル読込開始.PerformClick()
        ' Clearing after the load leaves only the three connection messages for the comparison
        ' below.
        f.ListView1.Items.Clear()
        f.カメレオンＵＳＢ接続.PerformClick()
        Assert.Equal("接続中", f.接続状態表示.Text)
        Assert.Equal(Color.Green, f.接続状態表示.BackColor)
        ' A second connect while the device is open must report that it is already in use.
        f.カメレオンＵＳＢ接続.PerformClick()
        f.カメレオンＵＳＢ切断.PerformClick()
        Assert.Equal("切断中", f.接続状態表示.Text)
        Assert.Equal(Color.Red, f.接続状態表示.BackColor)
        Assert.Equal({"ＰＩＣ３２ＵＳＢ装置使用出来ます", "ＰＩＣ３２ＵＳＢ装置を既に使用中です", "ＰＩＣ３２ＵＳＢ装置使用を終了しました"}, 一覧(f.ListView1))
        メッセージ.Clear()
        ' After the disconnect, pressing write must refuse with exactly one message and write
        ' nothing.
        f.WriteStartButton.PerformClick()
        Assert.Equal({"ＰＩＣ３２ＵＳＢ装置を使用出来ません"}, メッセージ)
    End Sub

    '種類毎に、書込ルーチンが受けるマッパー毎（.nes は各マッパーに合う大きさ）
    <Theory>
    <InlineData("マッパー１【２Ｍ＋０Ｍ】", 0, 2, 1)>
    <InlineData("マッパー１【２Ｍ＋０Ｍ】", 1, 2, 0)>
    <InlineData("マッパー１【２Ｍ＋０Ｍ】", 2, 8, 0)>
    <InlineData("マッパー１【４Ｍ＋０Ｍ】", 1, 2, 0)>
    <InlineData("マッパー１【４Ｍ＋０Ｍ】", 2, 8, 0)>
    <InlineData("マッパー１【２Ｍ＋１Ｍ】", 0, 1, 1)>
    <InlineData("マッパー１【２Ｍ＋１Ｍ】", 1, 2, 1)>
    <InlineData("マッパー１【２Ｍ＋１Ｍ】", 3, 2, 2)>
    <InlineData("マッパー１【２Ｍ＋１Ｍ】", 66, 8, 2)>
    <InlineData("マッパー１【２Ｍ＋１Ｍ】", 66, 2, 2)>
    <InlineData("マッパー４【４Ｍ＋２Ｍ】", 0, 2, 1)>
    <InlineData("マッパー４【４Ｍ＋２Ｍ】", 3, 2, 2)>
    <InlineData("マッパー４【４Ｍ＋２Ｍ】", 4, 2, 2)>
    <InlineData("マッパー４【４Ｍ＋０Ｍ】", 0, 2, 1)>
    <InlineData("マッパー４【４Ｍ＋０Ｍ】", 2, 8, 0)>
    <InlineData("マッパー４【４Ｍ＋０Ｍ】", 4, 2, 0)>
    <InlineData("マッパー５【４Ｍ＋０Ｍ】", 5, 2, 0)>
    <InlineData("マッパー５【４Ｍ＋４Ｍ】", 5, 2, 1)>
    <InlineData("マッパー５【８Ｍ＋０Ｍ】", 5, 2, 0)>
    <InlineData("マッパー５【８Ｍ＋４Ｍ】", 5, 2, 1)>
    <InlineData("マッパー５【８Ｍ＋８Ｍ】", 5, 2, 1)>
    Public Sub 書込開始で消去と書込と照合が通る(種類 As String, マッパー As Integer, PRG16K As Integer, CHR8K As Integer)
        ' Each row writes an image shaped for its mapper and expects a PRG erase-write, no verify
        ' mismatch and completion.
        Dim l = 書込(種類, NES(マッパー, PRG16K, CHR8K))
        Assert.Contains("PRGのイレーズ書込みが完了しました", l)
        ' CHR erase-write is expected only when the image has CHR and the type name lacks ＋０Ｍ; for
        ' example, マッパー１【２Ｍ＋０Ｍ】 with CHR8K 1 gives True And False, so False.
        Assert.Equal(CHR8K <> 0 And InStr(種類, "＋０Ｍ") = 0, l.Contains("CHRのイレーズ書込みが完了しました"))
        Assert.DoesNotContain(l, Function(s) s.Contains("一致しません"))
        Assert.Contains("全ての書込み完了", l)
    End Sub

    <Fact>
    Public Sub 照合は書込後に変わったデータを一致しないと言う()
        Dim 変えた = False
        Dim l = 書込("マッパー１【２Ｍ＋１Ｍ】", NES(1, 2, 1),
                   Sub(途中)
                       ' The callback flips one PRG byte once, when CHR writing starts; PRG is
                       ' already written by then, so the PRG verify must count exactly one
                       ' mismatch and CHR must report none.
                       If 途中.Contains("CHR-書込み開始  全回数:16") And Not 変えた Then PRGデータ(5) = PRGデータ(5) Xor &HFF : 変えた = True
                   End Sub)
        Assert.Contains("PRG 書込内容と読取内容が一致しません : 1", l)
        Assert.DoesNotContain("PRG 書込内容と読取内容が一致しません : 2", l)
        Assert.DoesNotContain(l, Function(s) s.StartsWith("CHR 書込内容"))
    End Sub

    <Fact>
    Public Sub 書込中止で書込が止まる()
        Dim 押した = False
        Dim l = 書込("マッパー１【２Ｍ＋０Ｍ】", NES(1, 2, 0),
                   Sub(途中)
                       ' Presses 書込中止 once, when PRG round 2 of 16 is shown; the run must then end
                       ' as aborted before round 16.
                       If 途中.Contains("PRG-書込回数 : 2/16") And Not 押した Then メイン画面().書込中止.PerformClick() : 押した = True
                   End Sub)
        Assert.Contains("中断、又はエラーで終了しました", l)
        Assert.DoesNotContain("PRG-書込回数 : 16/16", l)
        Assert.DoesNotContain("全ての書込み完了", l)
    End Sub

    <Fact>
    Public Sub 消去中の書込中止で書込が止まる()
        Dim 押した = False
        '消去の間は画面が止まり、押したボタンは消去の完了の表示で受け付けられる（係が毎回動くように少し待つ）
        Dim l = 書込("マッパー１【２Ｍ＋０Ｍ】", NES(1, 2, 0),
                   Sub(途中)
                       Threading.Thread.Sleep(20)
                       If 途中.Contains("PRGのイレーズ書込みが完了しました") And Not 押した Then メイン画面().書込中止.PerformClick() : 押した = True
                   End Sub)
        ' Confirms that a tick saw the erase-complete message, so the abort was pressed after
        ' erasing and not before it.
        Assert.True(押した)
        Assert.Contains("中断、又はエラーで終了しました", l)
        Assert.DoesNotContain("全ての書込み完了", l)
    End Sub

    <Fact>
    Public Sub カセット読取のデータダンプ表示と保存()
        Dim イメージ = NES(1, 2, 0)
        書込("マッパー１【２Ｍ＋０Ｍ】", イメージ)
        メイン画面().ＲＡＭカセット読取_PRG.PerformClick()
        Dim d = 開いた画面(Of データダンプ)()
        d.表示.PerformClick()
        '全書込モード: 32KiB の PRG が 2M（16 バンク）に繰返し書かれている
        Dim 期待(&H40000 - 1) As Byte
        ' Builds the expected 2M ($40000 bytes): each byte is the image's PRG at i Mod $8000; for
        ' example, i = $8005 maps to image index 16 + 5.
        For i = 0 To 期待.Length - 1 : 期待(i) = イメージ(16 + (i Mod &H8000)) : Next
        Dim 行 As String = ""
        サム表示(期待, &H1000, &H1000, 行)
        Assert.Equal(行, d.ListView1.Items(2).Text)
        ' 16 * 4 + 4 + 2 = 70 rows are expected for the 2M read.
        Assert.Equal(16 * 4 + 4 + 2, d.ListView1.Items.Count)
        d.保存ファイル名入力.Text = Path.Combine(Path.GetTempPath(), "rcw_test", "dump.bin")
        d.保存.PerformClick()
        ' The saved file must be the full 256 KiB read, equal byte for byte to 期待.
        Assert.Equal(期待, File.ReadAllBytes(d.保存ファイル名入力.Text))
        '32K 毎に 8M（64 バンク）読むと、４バンク毎に 16 個のサムが出る
        d.マッパー番号選択.Text = "マッパー１(32K)"
        d.サイズ８Ｍ.Checked = True
        d.ListView1.Items.Clear()
        d.表示.PerformClick()
        ' Reading 64 banks and getting one sum line per 4 banks gives 64 / 4 = 16 lines that
        ' contain ": ** ".
        Assert.Equal(16, 一覧(d.ListView1).Where(Function(s) s.Contains(": ** ")).Count())
        d.Close()
    End Sub

    'マッパー１は $6000 の窓、マッパー５は FROM の終わりの方のページに書いて読む
    <Theory>
    <InlineData("マッパー１【２Ｍ＋０Ｍ】")>
    <InlineData("マッパー５【４Ｍ＋０Ｍ】")>
    Public Sub バックアップ処理の書込と読取(種類 As String)
        Dim f = メイン画面()
        If オープンＳＷ = 0 Then f.カメレオンＵＳＢ接続.PerformClick()
        f.RAMカセット選択入力.SelectedItem = 種類
        f.カセットからバックアップデータの読取書込.PerformClick()
        Dim b = 開いた画面(Of バックアップ処理)()
        ' The radio button matches the backup location described in the comment above the test for
        ' each cassette type.
        If 種類.StartsWith("マッパー５") Then b.RadioButton3.Checked = True Else b.RadioButton1.Checked = True
        Dim bbu(&H2000 - 1) As Byte
        ' Uses the pattern (i * 13) And $FF; for example, index 20 gives 260 And 255 = 4.
        For i = 0 To bbu.Length - 1 : bbu(i) = CByte((i * 13) And &HFF) : Next
        Dim 出力 = Path.Combine(Path.GetTempPath(), "rcw_test", "out.bbu")
        ' Deleting the old output means the final comparison reads only a file made by this run.
        File.Delete(出力)
        ダイアログの答え.Enqueue(一時ファイル("in.bbu", bbu))
        ダイアログの答え.Enqueue(出力)
        ダイアログ係.Start()
        メッセージ.Clear()
        ' Queued answers follow dialog order: the input .bbu for the write's open dialog, then the
        ' output path for the read's save dialog.
        Try
            b.バックアップデータの書込.PerformClick()
            Assert.Equal("ファイルの内容とカセットの内容が一致しました", メッセージ.Last())
            b.バックアップデータ読取.PerformClick()
        Finally
            ダイアログ係.Stop()
            ' Finally stops the dialog timer and closes the window even when an assertion fails,
            ' so no stale dialog handling reaches later tests.
            b.Close()
        End Try
        Assert.Equal(bbu, File.ReadAllBytes(出力))
    End Sub

    <Fact>
    Public Sub FDS作成でディスク面を読込みfdsに結合する()
        'PRG の 64KiB から 1 面（結合実行が読む形: ディスク情報 41 バイト、$3F にファイル数、$40 から 16 バイトの見出し、$1000 からデータ）
        Dim イメージ = NES(5, 8, 0)
        ' Fills the first 64 KiB of PRG with $FF, so only the disk side at 64 KiB has content.
        For i = 16 To 16 + &HFFFF : イメージ(i) = &HFF : Next
        Dim 面 = 16 + &H10000
        ' These are the disk info bytes; the list row below must show them both as a name and as
        ' dotted hex.
        Dim 情報 = {&H1, &H54, &H53, &H54, &H20, 0, 0}
        For i = 0 To 6 : イメージ(面 + i) = CByte(情報(i)) : Next
        イメージ(面 + &H3F) = 1
        イメージ(面 + &H40 + 13) = &H10 : イメージ(面 + &H40 + 14) = 0
        書込("マッパー５【４Ｍ＋０Ｍ】", イメージ)
        メイン画面().ＲＡＭカセット読取_PRG.PerformClick()
        Dim d = 開いた画面(Of データダンプ)()
        d.FDS作成ボタン.PerformClick()
        Dim g = 開いた画面(Of DSkGetLst)()
        ' Single fails unless the dump yields exactly one side; its row holds the side number,
        ' name, info bytes and two further fields.
        Assert.Equal({"1", "TST", "01.54.53.54.20.00.", "A", "1"}, g.ListView1.Items.Cast(Of ListViewItem)().Single().SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))
        g.ListView1.Items(0).Checked = True
        g.結合ファイル名入力.Text = Path.Combine(Path.GetTempPath(), "rcw_test", "disk")
        g.結合実行ボタン.PerformClick()
        Dim fds = File.ReadAllBytes(g.結合ファイル名入力.Text)
        Assert.EndsWith(".fds", g.結合ファイル名入力.Text)
        ' A 16-byte header plus one side of $FFDC bytes makes 16 + 65500 = 65516 bytes.
        Assert.Equal(16 + &HFFDC, fds.Length)
        Assert.Equal({&H46, &H44, &H53, &H1A, 1}, fds.Take(5).Select(Function(x) CInt(x)))
        '署名 15 バイト + 情報 41 バイト + 2 + ファイル数 + 見出し 16 バイト + 4 + データ 16 バイト、後は &HFF
        Dim 期待 As New List(Of Byte)({1, 42, &H4E, &H49, &H4E, &H54, 69, 78, 68, &H4F, 45, &H48, &H56, 67, 42})
        期待.AddRange(イメージ.Skip(面).Take(&H29)) : 期待.Add(2) : 期待.Add(1)
        期待.AddRange(イメージ.Skip(面 + &H40).Take(16)) : 期待.Add(4)
        期待.AddRange(イメージ.Skip(面 + &H1000).Take(16))
        期待.AddRange(Enumerable.Repeat(CByte(&HFF), &HFFDC - 期待.Count))
        ' Skips the 16-byte header and compares the whole side with the blocks built above,
        ' including the block codes 2 and 4 placed between them.
        Assert.Equal(期待.ToArray(), fds.Skip(16).ToArray())
        '別の名前（大文字の拡張子）でもう一度結合しても同じ中身になる
        g.結合ファイル名入力.Text = Path.Combine(Path.GetTempPath(), "rcw_test", "disk2.FDS")
        ' A name that already ends in .FDS keeps its case and gets no second extension.
        g.結合実行ボタン.PerformClick()
        Assert.EndsWith("disk2.FDS", g.結合ファイル名入力.Text)
        Assert.Equal(fds, File.ReadAllBytes(g.結合ファイル名入力.Text))
        g.Close()
        d.Close()
    End Sub

    '＋０Ｍ の型で読込を断られた CHR の有るタイトルは、書込開始を押しても書かない
    <Fact>
    Public Sub 断られたタイトルは書込開始でも書かない()
        メッセージ.Clear()
        ' CHR8K 1 on a ＋０Ｍ type makes the load refused, and pressing write afterwards must not
        ' reach completion.
        Dim l = 書込("マッパー５【４Ｍ＋０Ｍ】", NES(5, 2, 1))
        Assert.Contains("このＲＡＭカセットタイプでは選択したタイトルは対応できません", メッセージ)
        Assert.DoesNotContain("全ての書込み完了", l)
    End Sub

    'マッパー２の 64KiB は、奇数バンク毎に最後の 16KiB（固定バンク）が入る
    <Fact>
    Public Sub マッパー２の奇数バンクには最後の16Kが入る()
        書込("マッパー１【２Ｍ＋０Ｍ】", NES(2, 4, 0))
        メイン画面().ＲＡＭカセット読取_PRG.PerformClick()
        Dim d = 開いた画面(Of データダンプ)()
        d.表示.PerformClick()
        d.保存ファイル名入力.Text = Path.Combine(Path.GetTempPath(), "rcw_test", "m2.bin")
        d.保存.PerformClick()
        d.Close()
        Dim 読取 = File.ReadAllBytes(Path.Combine(Path.GetTempPath(), "rcw_test", "m2.bin"))
        ' Uses the 16 KiB block at offset 6 * $4000 as the reference and requires blocks 1, 3,
        ' ..., 15 to match it byte for byte.
        Dim 最後 = 読取.Skip(6 * &H4000).Take(&H4000).ToArray()
        For バンク = 1 To 15 Step 2
            Assert.Equal(最後, 読取.Skip(バンク * &H4000).Take(&H4000).ToArray())
        Next
    End Sub

End Class
