Imports System.Reflection
Imports RamCassetteWriter

'メイン画面のファイル関係の仕事（読込、表示、一覧、SVX書込）
Public Class MainWindowFileTests

    '--- 補助 ---

    Private Shared Function 開いている(Of T As Form)() As T
        ' DoEvents lets a form shown by the preceding click finish opening before OpenForms is
        ' searched.
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    'ドラッグしたファイルを NES読込ファイル名入力 に重ねて落とす（DragEnter と DragDrop を起こす）
    Private Shared Sub ドロップ(f As Form1, パス As String)
        ' The data object carries one path in FileDrop format, as a real file drag would.
        Dim d As New DataObject(DataFormats.FileDrop, New String() {パス})
        For Each 起こす In {"OnDragEnter", "OnDragDrop"}
            ' OnDragEnter and OnDragDrop are protected, so they are called by reflection on the
            ' text box, raising its DragEnter and then its DragDrop handlers in that order.
            GetType(Control).GetMethod(起こす, BindingFlags.Instance Or BindingFlags.NonPublic) _
                .Invoke(f.NES読込ファイル名入力, {New DragEventArgs(d, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)})
        Next
    End Sub

    Private Shared Function 読込(f As Form1, パス As String) As Form1
        ' Goes through the file-name box and the load button, the same route a user takes.
        f.NES読込ファイル名入力.Text = パス
        f.NESファイル読込開始.PerformClick()
        Return f
    End Function

    Private Shared Function カセット(名前 As String) As Form1
        Dim f = メイン画面()
        ' Clearing SVX mode keeps a setting left by an earlier test from sending writes down the
        ' SVX route.
        f.SVXモード.Checked = False
        f.RAMカセット選択入力.SelectedItem = 名前
        Return f
    End Function

    '--- 仕事毎のテスト ---

    <Fact>
    Public Sub NESファイル読込開始でマッパーとサイズとCRCと履歴が揃う()
        ' Mapper 1 with 2 PRG 16K banks (32K) and 2 CHR 8K banks (16K) matches the labels asserted
        ' below.
        Dim p = 一時ファイル("load.nes", NESイメージ(1, 2, 2))
        Dim f = 読込(カセット("マッパー１【２Ｍ＋１Ｍ】"), p)
        Assert.Equal("１", f.マッパー番号表示.Text)
        Assert.Equal("３２Ｋ", f.PRGサイズ表示.Text)
        Assert.Equal("１６Ｋ", f.CHRサイズ表示.Text)
        ' Crc holds the checksum computed during the load, as a signed 32-bit value for this
        ' image.
        Assert.Equal(-986445583, Crc)
        ' The newest history entry is the first CRLF-separated line, and it ends with a space and
        ' the loaded path.
        Assert.EndsWith(" " & p, Split(RamCassetteWriter.My.MySettings.Default.履歴情報, vbCrLf)(0))
    End Sub

    <Fact>
    Public Sub FDSをドロップすると面毎に64Kへ変換される()
        Dim f = カセット("マッパー５【８Ｍ＋０Ｍ】")
        ドロップ(f, 一時ファイル("drop.fds", FDSイメージ()))
        Assert.Equal("２０", f.マッパー番号表示.Text)
        Assert.Equal("６４Ｋ", f.PRGサイズ表示.Text)
        ' Spot-checks bytes of PRGデータ after the FDS side has been converted into the 64K layout.
        Assert.Equal({CByte(15), CByte(55), CByte(0), CByte(1), CByte(3), CByte(4), CByte(&HAA), CByte(&HDD), CByte(&HFF)},
                     {PRGデータ(0), PRGデータ(40), PRGデータ(41), PRGデータ(63), PRGデータ(64), PRGデータ(77), PRGデータ(80), PRGデータ(83), PRGデータ(84)})
    End Sub

    <Fact>
    Public Sub NSFをドロップするとNSF表示にアドレスが出る()
        Dim d(128 + 16 - 1) As Byte
        ' A minimal NSF: header magic, 3 songs, start song 1, then the load, init and play
        ' addresses low byte first; the 128-byte header plus 16 data bytes gives a last address of
        ' $800F.
        d(0) = &H4E : d(1) = &H45 : d(2) = &H53 : d(3) = &H4D : d(4) = &H1A
        d(6) = 3 : d(7) = 1 : d(9) = &H80 : d(10) = &H10 : d(11) = &H80 : d(12) = &H20 : d(13) = &H80
        ドロップ(メイン画面(), 一時ファイル("drop.nsf", d))
        Dim n = 開いている(Of NSF表示)()
        Assert.Equal({"8000", "8010", "8020", "3", "800F"},
                     {n.LOADアドレス表示.Text, n.INITアドレス表示.Text, n.PLAYアドレス表示.Text, n.総曲数表示.Text, n.ラストアドレス表示.Text})
        n.Close()
    End Sub

    <Fact>
    Public Sub 無いファイルはメッセージで知らせる()
        ' This path in the test folder is never created.
        Dim p = Path.Combine(Path.GetTempPath(), "rcw_test", "nothing.nes")
        読込(メイン画面(), p)
        Assert.Equal("ファイルが見つかりません 「" & p & "」", メッセージ.Last())
    End Sub

    <Fact>
    Public Sub カセットタイプでサイズと書込可能マッパーが変わる()
        Dim f = カセット("マッパー５【８Ｍ＋４Ｍ】")
        ' The 8M+4M type sets the FROM sizes to $100000 (1 MiB) for PRG and $80000 (512 KiB) for
        ' CHR.
        Assert.Equal({&H100000, &H80000}, {FROM_PRGサイズ, FROM_CHRサイズ})
        Assert.Equal("・5（CHR-ROM)" & vbCr & "・Nin1", f.書込可能マッパー表示.Text)
        Assert.Equal("0+3+66+87+184+その他組合せ", f.書込可能マッパー表示２.Text)
    End Sub

    <Fact>
    Public Sub NESファイル表示PRGで詳細表示と保存と読込が出来る()
        Dim f = 読込(カセット("マッパー１【２Ｍ＋１Ｍ】"), 一時ファイル("dump.nes", NESイメージ(1, 2, 2)))
        f.NESファイル表示_PRG.PerformClick()
        Dim d = 開いている(Of データダンプ)()
        ' The row at index 1 is the first data row and starts at offset 0.
        Assert.StartsWith("000000 ", d.ListView1.Items(1).Text)
        d.ダンプアドレス入力.Text = "10"
        d.詳細表示.PerformClick()
        ' The detailed view at $10 shows the 8 bytes of PRGデータ from index 16 as two-digit hex.
        Assert.StartsWith("000010 " & String.Join(" ", PRGデータ.Skip(16).Take(8).Select(Function(b) b.ToString("X2"))), d.ListView2.Items(1).Text)
        Dim 保存先 = Path.Combine(Path.GetTempPath(), "rcw_test", "dump.bin")
        d.保存ファイル名入力.Text = 保存先
        d.保存.PerformClick()
        ' The saved binary is the 32 KiB PRG without a header, and a .NES copy with a 16-byte
        ' header is written beside it.
        Assert.Equal(PRGデータ.Take(&H8000), File.ReadAllBytes(保存先))
        Assert.Equal(16 + &H8000, File.ReadAllBytes(保存先 & ".NES").Length)
        出力サイズ = 0
        ' 出力サイズ is reset first, so the load button must set it to the 32K just saved.
        d.読込ボタン.PerformClick()
        Assert.Equal(&H8000, 出力サイズ)
        d.Close()
    End Sub

    <Fact>
    Public Sub NESファイル表示CHRでCHRの行が並ぶ()
        Dim f = 読込(カセット("マッパー１【２Ｍ＋１Ｍ】"), 一時ファイル("chr.nes", NESイメージ(1, 2, 2)))
        f.NESファイル表示_CHR.PerformClick()
        Dim d = 開いている(Of データダンプ)()
        ' The 16 KiB CHR dump must give six rows and leave that CHR in 読取データ.
        Assert.Equal(1 + 4 + 1, d.ListView1.Items.Count)
        Assert.Equal(CHRデータ.Take(&H4000), 読取データ.Take(&H4000))
        d.Close()
    End Sub

    <Fact>
    Public Sub リストクリアでメッセージ欄が空になる()
        Dim f = メイン画面()
        LIST_MSG("消す行")
        f.クリア.PerformClick()
        Assert.Equal(0, f.ListView1.Items.Count)
    End Sub

    <Fact>
    Public Sub リストコピーでメッセージ欄がクリップボードへ移る()
        Dim f = メイン画面()
        f.ListView1.Items.Clear()
        LIST_MSG("一行目")
        LIST_MSG("二行目")
        f.リストコピー1.PerformClick()
        ' Each row is copied followed by CRLF, the last row included.
        Assert.Equal("一行目" & vbCrLf & "二行目" & vbCrLf, Clipboard.GetText())
        Assert.Equal("クリップボードへの書込みが完了しました。　2件", メッセージ.Last())
        '空の一覧でも終わらずに戻る
        f.ListView1.Items.Clear()
        f.リストコピー1.PerformClick()
        Assert.Equal("クリップボードへの書込みが完了しました。　0件", メッセージ.Last())
    End Sub

    <Fact>
    Public Sub 履歴表示は新しい順に並ぶ()
        Dim f = カセット("マッパー１【２Ｍ＋１Ｍ】")
        Dim a = 一時ファイル("hist_a.nes", NESイメージ(0, 1, 1))
        Dim b = 一時ファイル("hist_b.nes", NESイメージ(0, 1, 1))
        読込(f, a)
        読込(f, b)
        f.履歴表示ボタン.PerformClick()
        Dim h = 開いている(Of 履歴表示)()
        ' Row 0 is the most recent load.
        Assert.EndsWith(" " & b, h.ListView1.Items(0).Text)
        Assert.EndsWith(" " & a, h.ListView1.Items(1).Text)
        h.Close()
    End Sub

    <Fact>
    Public Sub 読み直したファイルは履歴の先頭に一つだけ残る()
        Dim f = カセット("マッパー１【２Ｍ＋１Ｍ】")
        Dim a = 一時ファイル("again_a.nes", NESイメージ(0, 1, 1))
        読込(f, a)
        読込(f, 一時ファイル("again_b.nes", NESイメージ(0, 1, 1)))
        読込(f, a)
        Dim 行 = Split(RamCassetteWriter.My.MySettings.Default.履歴情報, vbCrLf)
        Assert.EndsWith(" " & a, 行(0))
        ' Reloading moves the path to the front and drops its older line, leaving exactly one
        ' entry for it.
        Assert.Equal(1, 行.Count(Function(s) s.EndsWith(" " & a)))
    End Sub

    <Fact>
    Public Sub 対応マッパ一覧表は実行フォルダの一覧を開く()
        Dim f = メイン画面()
        実行フォルダ名 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        Dim 一覧 = Path.Combine(実行フォルダ名, "FamTitleList.htm")
        Assert.Contains("マッパー５【８Ｍ＋８Ｍ】", File.ReadAllText(一覧))
        '文書を開けない Mono では例外になるが、一覧が無い時（2: ファイルが見つからない）とは別の番号になる
        Dim ex = TryCast(Record.Exception(Sub() f.対応マッパ一覧表.PerformClick()), ComponentModel.Win32Exception)
        If ex IsNot Nothing Then Assert.NotEqual(2, ex.NativeErrorCode)
    End Sub

    'プログラム変更表の無いマッパー２・６６と、横に .SVX の無い .fds の SVX 書込は、エラーで終わる
    <Theory>
    <InlineData("マッパー１【２Ｍ＋０Ｍ】", 2, "このファイルは対応していません")>
    <InlineData("マッパー１【２Ｍ＋１Ｍ】", 66, "このファイルは対応していません")>
    <InlineData("マッパー５【８Ｍ＋０Ｍ】", 20, "m20.SVX」がありません")>
    Public Sub 書込めないファイルはエラーで終わる(カセット名 As String, マッパー As Integer, 出る As String)
        Dim f = カセット(カセット名)
        読込(f, If(マッパー = 20, 一時ファイル("m20.fds", FDSイメージ()), 一時ファイル("m" & マッパー & ".nes", NESイメージ(マッパー, 2, If(マッパー = 2, 0, 1)))))
        メッセージ.Clear()
        f.ListView1.Items.Clear()
        f.SVXモード.Checked = True '装置が無くても書込の入口を通る
        f.WriteStartButton.PerformClick()
        f.SVXモード.Checked = False
        ' Matched by suffix, because the message carries the file name or path before the fixed
        ' text.
        Assert.Contains(メッセージ, Function(m) m.EndsWith(出る))
        Assert.Contains("中断、又はエラーで終了しました", f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    'SVX モードで書込を押し、選択画面は完了ボタンで閉じて、出来た GAME.SVX.NES を返す
    '（マッパー４・５は NES出力フラグ＝1 の時だけファイルを書く）
    Private Shared Function SVX書込(カセット名 As String, ゲーム名 As String, ゲーム() As Byte, Optional NES出力 As Integer = 0) As Byte()
        Dim d = Path.Combine(Path.GetTempPath(), "rcw_test", "svx")
        Directory.CreateDirectory(d)
        Dim g = Path.Combine(d, ゲーム名)
        File.WriteAllBytes(g, ゲーム)
        Dim svx(1023) As Byte
        svx(16 + 1) = 2 'スロット０のデータ位置 &H200
        File.WriteAllBytes(Path.Combine(d, "GAME.SVX"), svx)
        ' Deleting the old output makes the final ReadAllBytes fail if the write produced no file.
        File.Delete(Path.Combine(d, "GAME.SVX.NES"))
        Dim f = 読込(カセット(カセット名), g)
        f.SVXモード.Checked = True
        ' Every 50 ms presses 完了 on any open selection list of either kind, closing the modal list
        ' so the write can carry on.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each b In Application.OpenForms.OfType(Of SVX選択リスト).Select(Function(x) x.完了ボタン).Concat(Application.OpenForms.OfType(Of SVX選択リスト４).Select(Function(x) x.完了ボタン)).ToArray()
                                   b.PerformClick()
                               Next
                           End Sub
        t.Start()
        ' Set just before the write and reset in Finally, so other tests see the default of 0.
        NES出力フラグ = NES出力
        Try
            f.WriteStartButton.PerformClick()
        Finally
            t.Stop()
            f.SVXモード.Checked = False
            NES出力フラグ = 0
        End Try
        Return File.ReadAllBytes(Path.Combine(d, "GAME.SVX.NES"))
    End Function

    <Fact>
    Public Sub SVXモードのFDS書込でGAME_SVX_NESが出来る()
        Dim o = SVX書込("マッパー５【８Ｍ＋０Ｍ】", "GAME.fds", FDSイメージ())
        ' A 1 MiB image plus the 16-byte header.
        Assert.Equal(16 + &H100000, o.Length)
        Assert.Equal({CByte(&H4E), CByte(&H45), CByte(&H53), CByte(&H1A), CByte(15), CByte(&HAA)}, {o(0), o(1), o(2), o(3), o(16 + 0), o(16 + 80)})
    End Sub

    <Fact>
    Public Sub SVXモードのマッパー５書込でGAME_SVX_NESが出来る()
        Dim o = SVX書込("マッパー５【８Ｍ＋８Ｍ】", "GAME.NES", NESイメージ(5, 2, 2), 1)
        ' 16 + $8000 + $4000 + $2000 = 57360 bytes.
        Assert.Equal(16 + &H8000 + &H4000 + &H2000, o.Length)
        ' Byte 6 holds the low mapper nibble in its upper four bits: 5 << 4 = $50.
        Assert.Equal(CByte(5 << 4), o(6))
    End Sub

    <Fact>
    Public Sub SVXモードのマッパー４書込でGAME_SVX_NESが出来る()
        Dim o = SVX書込("マッパー４【４Ｍ＋２Ｍ】", "GAME.NES", NESイメージ(4, 2, 2), 1)
        ' 16 + $80000 + $40000 bytes.
        Assert.Equal(16 + &H80000 + &H40000, o.Length)
    End Sub

    '--- 土台の規則 ---

    <Fact>
    Public Sub CRC32は標準値を符号付きで返す()
        ' The CRC-32 of ASCII 123456789 from $FFFFFFFF is the standard check value; in VB the
        ' literal &HCBF43926 is a negative Integer, so Compute must return the signed form.
        Assert.Equal(&HCBF43926, CRC32.Compute(&HFFFFFFFFUI, System.Text.Encoding.ASCII.GetBytes("123456789"), 9))
    End Sub

End Class
