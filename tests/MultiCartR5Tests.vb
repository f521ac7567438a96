Imports RamCassetteWriter

'マッパー５カセットの Ｎｉｎ１（マルチカート書込実行_R5・nsf_cvt）
Public Class MultiCartR5Tests

    'カセットの種類を選び、Ｎｉｎ１画面を開いて行を埋める（files が空ならＮＳＦモード）
    Private Function Ｎｉｎ１画面(種類 As String, files() As String, Optional ＮＳＦ As Boolean = False) As マルチカート選択
        Dim m = メイン画面()
        m.RAMカセット選択入力.SelectedItem = 種類
        ' Opens the multi-cart window from the main form; DoEvents lets it appear in OpenForms.
        m.マルチカート作成.PerformClick()
        Application.DoEvents()
        Dim f = Application.OpenForms.OfType(Of マルチカート選択)().Last()
        f.NsfModeInput.Checked = ＮＳＦ
        ' Every one of the 最大作成テーブル数 rows is written: rows past the given files are blanked, and
        ' page counts are cleared on all rows.
        For i = 0 To 最大作成テーブル数 - 1
            f.選択ファイル名(i).Text = If(i < files.Length, files(i), "")
            f.表示タイトル名(i).Text = If(i < files.Length, "GAME" & i, "")
            f.PRGページ数表示(i).Text = ""
            f.CHRページ数表示(i).Text = ""
        Next
        ' Clears LIST1 so that 記録 returns only this run's log.
        LIST1.Items.Clear()
        Return f
    End Function

    '書込装置（stubs の代用品）につなぐ
    Private Sub 装置接続()
        If オープンＳＷ = 0 Then メイン画面().カメレオンＵＳＢ接続.PerformClick()
        ' Stops the test at once if the device could not be opened.
        Assert.Equal(1, オープンＳＷ)
    End Sub

    Private Function 記録() As String
        Return String.Join(vbLf, LIST1.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text))
    End Function

    Private Function ＣＨＲ付き(種類 As String) As Boolean
        Return Not 種類.Contains("＋０Ｍ")
    End Function

    Private Function ゲーム(種類 As String) As String()
        ' CHR banks are 0 for ＋０Ｍ types; for example, 【４Ｍ＋４Ｍ】 gives the mapper 4 game 2 * 1 = 2
        ' CHR banks.
        Dim c = If(ＣＨＲ付き(種類), 1, 0)
        Return {一時ファイル("r5_m0.nes", NESイメージ(0, 2, 1)),
                一時ファイル("r5_m1.nes", NESイメージ(1, 2, c)),
                一時ファイル("r5_m4.nes", NESイメージ(4, 4, 2 * c))}
    End Function

    'NSF（ロード $8000、バンク切替無し）の中に $5FF8 への STA を置く
    Private Function ＮＳＦ() As Byte()
        ' A 128-byte header plus 256 code bytes; with a load address of $8000, data offset $10 is
        ' address $8010, where 8D F8 5F is placed.
        Dim d(&H80 + &H100 - 1) As Byte
        d(0) = &H4E : d(1) = &H45 : d(2) = &H53 : d(3) = &H4D : d(4) = &H1A : d(5) = 1 : d(6) = 2 : d(7) = 1
        d(8) = &H0 : d(9) = &H80 : d(10) = &H10 : d(11) = &H80 : d(12) = &H20 : d(13) = &H80
        d(&H80 + &H10) = &H8D : d(&H81 + &H10) = &HF8 : d(&H82 + &H10) = &H5F
        Return d
    End Function

    <Fact>
    Public Sub Ｎｉｎ１書込はマッパー５の各型で書込と確認を終える()
        Dim 種類一覧 = {"マッパー５【４Ｍ＋０Ｍ】", "マッパー５【４Ｍ＋４Ｍ】", "マッパー５【８Ｍ＋０Ｍ】", "マッパー５【８Ｍ＋４Ｍ】", "マッパー５【８Ｍ＋８Ｍ】"}
        装置接続()
        Try
            For Each 種類 In 種類一覧
                Dim f = Ｎｉｎ１画面(種類, ゲーム(種類))
                f.マルチカート書込.PerformClick()
                Dim log = 記録()
                f.Close()
                Assert.True(log.Contains("書込が完了しました"), 種類 & vbLf & log)
                Assert.DoesNotContain("一致しません", log)
                ' Byte 2 of the $6000 data holds the entry count, here 3 games.
                Assert.Equal(3, CInt(Address6000Data(2)))
            Next
        Finally
            メイン画面().カメレオンＵＳＢ切断.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Ｎｉｎ１書込はＮＳＦも書ける()
        装置接続()
        ' One NSF file with ＮＳＦ set True switches the window into NSF mode.
        Dim f = Ｎｉｎ１画面("マッパー５【４Ｍ＋４Ｍ】", {一時ファイル("r5.nsf", ＮＳＦ())}, True)
        Dim log As String
        Try
            f.マルチカート書込.PerformClick()
            log = 記録()
        Finally
            f.NsfModeInput.Checked = False
            f.Close()
            メイン画面().カメレオンＵＳＢ切断.PerformClick()
        End Try
        Assert.True(log.Contains("書込が完了しました"), log)
        Assert.DoesNotContain("一致しません", log)
        'STA $5FF8 はプレーヤの切替ルーチン（$5D70）の呼出になって 0 ページ目に詰められる
        Assert.Equal({&H20, &H70, &H5D}, {PRG2データ(&H10), PRG2データ(&H11), PRG2データ(&H12)}.Select(Function(b) CInt(b)))
    End Sub

    <Fact>
    Public Sub ディスクの保存をRAMからFDSファイルに反映する()
        Dim fds = 一時ファイル("r5_disk.fds", FDSイメージ())
        装置接続()
        Dim f = Ｎｉｎ１画面("マッパー５【４Ｍ＋０Ｍ】", {fds})
        Try
            f.マルチカート書込.PerformClick()
            Assert.Contains("書込が完了しました", 記録())
            'ゲームがディスクに保存したのと同じく、カセットの１本目（ページ 0）のファイルデータ($50)を変える
            Dim 頁(8191) As Byte
            ' Copies page 0 of the written PRG, changes offset $50 and writes it back through a
            ' bank switch and an address set.
            MemCopy2(PRG2データ, 0, 頁, 0, 8192)
            頁(&H50) = &H5A
            ＲＯＭバンク切替(&H5114, 0, 3)
            アドレス設定(&H8000)
            カセット書込(頁, 0, 8192, 3, 15)

            右クリック(f, 0, 200)
            ' The change must land at byte 16 + 75 of the .fds, with every other byte equal to the
            ' original image.
            f.RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem.PerformClick()
            Dim 期待 = FDSイメージ()
            期待(16 + 75) = &H5A
            Assert.Equal(期待, File.ReadAllBytes(fds))
        Finally
            f.Close()
            メイン画面().カメレオンＵＳＢ切断.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub NESファイル作成はマッパー５のiNESファイルを書く()
        Dim 出力 = Path.Combine(Path.GetTempPath(), "rcw_test", "r5_out.nes")
        File.Delete(出力)
        Dim f = Ｎｉｎ１画面("マッパー５【８Ｍ＋４Ｍ】", ゲーム("マッパー５【８Ｍ＋４Ｍ】"))
        NES出力フラグ = 1
        f.NESファイル名入力.Text = 出力
        f.NESファイル作成.PerformClick()
        NES出力フラグ = 0
        f.Close()
        Dim d = File.ReadAllBytes(出力)
        ' The PRG count is in 16K units, $100000 \ $4000 = 64; the CHR count is in 8K units,
        ' $80000 \ $2000 = 64.
        Assert.Equal(&H100000 \ &H4000, CInt(d(4)))
        Assert.Equal(&H80000 \ &H2000, CInt(d(5)))
        ' The mapper number is joined from the high nibbles of bytes 6 and 7.
        Assert.Equal(5, (d(6) >> 4) Or (d(7) And &HF0))
        Assert.Equal(16 + &H100000 + &H80000, d.Length)
        'マッパー２１の２つ目の版（&H3C74D が 8D 00 80）の書換では、並んだ呼出が重ならない
        Dim m21 = NESイメージ(21, 16, 1)
        ' Places 8D 00 80 at $3C74D, the bytes that the comment above names.
        m21(16 + &H3C74D) = &H8D : m21(16 + &H3C74E) = 0 : m21(16 + &H3C74F) = &H80
        File.Delete(出力)
        f = Ｎｉｎ１画面("マッパー５【８Ｍ＋４Ｍ】", {一時ファイル("r5_m21.nes", m21)})
        NES出力フラグ = 1
        f.NESファイル名入力.Text = 出力
        f.NESファイル作成.PerformClick()
        NES出力フラグ = 0
        f.Close()
        d = File.ReadAllBytes(出力)
        ' Each site must become JSR (20), to $5CAE at the first address and to $5CB1 at the other
        ' two.
        For Each 番地 In {&H3F956, &H3F95B, &H3FB23}
            Assert.Equal({&H20, If(番地 = &H3F956, &HAE, &HB1), &H5C}, d.Skip(16 + 番地).Take(3).Select(Function(b) CInt(b)))
        Next
    End Sub

    <Fact>
    Public Sub ページがちょうど上限なら作れて超えると止まる()
        Dim 出力 = Path.Combine(Path.GetTempPath(), "rcw_test", "r5_full.nes")
        ' 16 + 14 PRG banks of 16K are 32 + 28 pages of 8K.
        Dim 満杯 = {一時ファイル("r5_256k.nes", NESイメージ(4, 16, 0)), 一時ファイル("r5_224k.nes", NESイメージ(4, 14, 0))}
        NES出力フラグ = 1
        '【４Ｍ＋０Ｍ】は 64 - 4 = 60 ページ：32 + 28 ページはちょうど入る
        File.Delete(出力)
        Dim f = Ｎｉｎ１画面("マッパー５【４Ｍ＋０Ｍ】", 満杯)
        f.NESファイル名入力.Text = 出力
        f.NESファイル作成.PerformClick()
        f.Close()
        Dim d = File.ReadAllBytes(出力)
        '２本目の最後のバイトは 59 ページの末尾、その後の NSF 情報ページ(60)は空、$6000 データ(63)の登録数は 2
        Assert.Equal(NESイメージ(4, 14, 0)(16 + 14 * &H4000 - 1), d(16 + 60 * &H2000 - 1))
        Assert.Equal(&HFF, CInt(d(16 + 60 * &H2000)))
        Assert.Equal(2, CInt(d(16 + 63 * &H2000 + 2)))

        'もう１本足すと上限を超えて止まり、ファイルは作らない
        File.Delete(出力)
        ' A third game of 16K adds 2 pages, making 62, which is over 60.
        f = Ｎｉｎ１画面("マッパー５【４Ｍ＋０Ｍ】", 満杯.Concat({一時ファイル("r5_16k.nes", NESイメージ(0, 1, 0))}).ToArray())
        f.NESファイル名入力.Text = 出力
        f.NESファイル作成.PerformClick()
        Dim log = 記録()
        f.Close()
        NES出力フラグ = 0
        Assert.Contains("ＲＡＭのサイズを超えました", log)
        Assert.False(File.Exists(出力))
    End Sub

    <Fact>
    Public Sub nsf_cvtはバンク切替の書込をプレーヤの呼出に変える()
        メイン画面()
        Dim d As Byte() = {&H8D, &HFA, &H5F, &H99, &HF8, &H5F, &H8D, &H0, &H20}
        Using f As New マルチカート選択
            ' Returns 2, the count of bank-switch stores rewritten among the 9 bytes.
            Assert.Equal(2, f.nsf_cvt(0, &H8000, d, d.Length, &H8010, &H8020, 0, &H5D70))
        End Using
        'STA $5FFA → JSR $5D70+(0*8+2)*3、STA $5FF8,Y → JSR $5D70+(4*8+0)*3、STA $2000 はそのまま
        Assert.Equal(New Byte() {&H20, &H76, &H5D, &H20, &HD0, &H5D, &H8D, &H0, &H20}, d)
    End Sub

End Class
