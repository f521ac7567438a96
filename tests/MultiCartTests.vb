Imports System.Reflection
Imports RamCassetteWriter

'Ｎｉｎ１作成（マルチカート選択）の各ジョブ。メイン画面の Ｎｉｎ１作成 からマッパー１のカセットで開く
Public Class MultiCartTests

    ''' <summary>
    ''' Both reflection helpers below use these flags to reach the protected On… methods of Control
    ''' and ListView, so a test can fire an event without real mouse or keyboard input.
    ''' </summary>
    Private Shared ReadOnly 非公開 As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>
    ''' Opens the N in 1 screen from the main screen with the chosen cassette type. NES出力フラグ is set
    ''' before the click so the screen sees it when it opens. The new window is taken from the
    ''' shared マルチカート_HDL handle, not from a return value.
    ''' </summary>
    Private Function Ｎｉｎ１画面(Optional 種類 As String = "マッパー１【２Ｍ＋１Ｍ】", Optional NES出力 As Integer = 0) As マルチカート選択
        Dim f = メイン画面()
        NES出力フラグ = NES出力
        f.RAMカセット選択入力.SelectedItem = 種類
        f.マルチカート作成.PerformClick()
        ' Lets the click and the screen's Load run to the end before the handle is read.
        Application.DoEvents()
        Dim w = マルチカート_HDL
        '開かなかった時（Load が途中で止まった時も）は、ボタンと種類と作成中の状態を出す
        Assert.True(w IsNot Nothing AndAlso Not w.IsDisposed AndAlso w.選択ファイル名 IsNot Nothing AndAlso w.選択ファイル名(0) IsNot Nothing, String.Join(" / ", f.マルチカート作成.Enabled, f.マルチカート作成.CanSelect, f.Visible, f.Enabled,
                    f.RAMカセット選択入力.SelectedIndex, f.RAMカセット選択入力.Text, マルチカート作成中, String.Join("|", メッセージ.Skip(メッセージ.Count - 2))))
        ' Blanks file name, title and both page counts on all 64 rows, indices 0 to 63. This stops
        ' rows that a previous test or a reopened screen left behind from leaking in. マッパ表示 and
        ' 選択番号 are not cleared here.
        For i = 0 To 63
            w.選択ファイル名(i).Text = "" : w.表示タイトル名(i).Text = ""
            w.PRGページ数表示(i).Text = "" : w.CHRページ数表示(i).Text = ""
        Next
        Return w
    End Function

    Private Sub 閉じる(w As マルチカート選択)
        w.Close()
        Application.DoEvents()
    End Sub

    '行のテキストボックスに、その行のイベントを起こす（AddHandler で付いたハンドラが走る）
    Private Sub イベント(c As Control, 名前 As String, e As EventArgs)
        ' The event name becomes the protected method name, for example "DragDrop" becomes
        ' OnDragDrop. Invoking it raises the event, so handlers attached with AddHandler run as
        ' they would for real input.
        GetType(Control).GetMethod("On" & 名前, 非公開).Invoke(c, {e})
    End Sub

    Private Sub ドロップ(c As Control, パス As String)
        ' A FileDrop payload holding one path. DragEnter is raised before DragDrop, the same order
        ' a real drag produces.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {パス}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        イベント(c, "DragEnter", e)
        イベント(c, "DragDrop", e)
    End Sub

    Private Function ゲーム(名前 As String, Optional PRG16K As Integer = 2) As String
        ' A mapper 1 iNES file with one 8KiB CHR bank. The default of two 16KiB PRG banks shows as
        ' "2" in the PRG column, and the file name without ".nes" becomes the row title.
        Return 一時ファイル(名前 & ".nes", NESイメージ(1, PRG16K, 1))
    End Function

    '次に開く型 T の画面（モーダル）が見えたら 操作 を行う
    Private Sub 画面操作予約(Of T As Form)(操作 As Action(Of T), Optional 題 As String = Nothing)
        ' A modal ShowDialog blocks the test, so the action must run from a timer tick inside that
        ' dialog's message loop. The timer polls every 50 ms and is stopped before the action, so
        ' the action runs once. 題 narrows the match to one caption.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' The open forms are copied first because the action may close
                                ' forms while the loop is still walking them.
                                For Each f In Application.OpenForms.OfType(Of T)().ToArray()
                                    If f.Visible AndAlso (題 Is Nothing OrElse f.Text = 題) Then
                                        tm.Stop()
                                        操作(f)
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    <Fact>
    Public Sub ファイルを行にドロップすると行に読み込む()
        Dim w = Ｎｉｎ１画面()
        Try
            'タイトル欄に落としても、名前の _12 の行に入る
            ドロップ(w.表示タイトル名(12), ゲーム("drop1"))
            Assert.EndsWith("drop1.nes", w.選択ファイル名(12).Text)
            Assert.Equal("drop1", w.表示タイトル名(12).Text)
            Assert.Equal({"2", "1", "1", "0"}, {w.PRGページ数表示(12).Text, w.CHRページ数表示(12).Text, w.マッパ表示(12).Text, w.選択番号(12).Text})
            ' With one 32KiB game loaded, the running total shows its 2 pages before the slash.
            Assert.Equal("2 / 15", w.PRGページ数計表示.Text)

            ドロップ(w.選択ファイル名(13), 一時ファイル("memo.txt", {1, 2, 3}))
            ' A non-.nes file is refused with a message box, and the row stays empty.
            Assert.Equal("拡張子はNESしか読めません", メッセージ.Last())
            Assert.Equal("", w.選択ファイル名(13).Text)
            ' NSF mode changes which extension is accepted. It is switched off again straight
            ' after the drop. The check uses Contains so it does not depend on any message shown
            ' later.
            w.NsfModeInput.Checked = True
            ドロップ(w.選択ファイル名(14), 一時ファイル("memo.txt", {1, 2, 3}))
            w.NsfModeInput.Checked = False
            Assert.Contains("拡張子はNSFしか読めません", メッセージ)
            Assert.Equal("", w.選択ファイル名(14).Text)
        Finally
            閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub ＣＨＲの無い型は受けないマッパーの行を断る()
        Dim w = Ｎｉｎ１画面("マッパー５【４Ｍ＋０Ｍ】")
        Try
            ドロップ(w.選択ファイル名(3), 一時ファイル("m3.nes", NESイメージ(3, 2, 1)))
            ' The message counts rows from 1, so index 3 is reported as row 4.
            Assert.StartsWith("4行目のファイルのマッパー番号は「3」なので対応していません。", メッセージ.Last())
            Assert.Equal("", w.選択ファイル名(3).Text)
        Finally
            閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub 上下移動は入力中の行を動かす()
        Dim w = Ｎｉｎ１画面()
        Try
            ドロップ(w.選択ファイル名(9), ゲーム("up9"))
            ドロップ(w.選択ファイル名(10), ゲーム("up10", 1))
            イベント(w.表示タイトル名(10), "Enter", EventArgs.Empty)
            ' Raising Enter on row 10 makes it the current row. 上移動 then swaps it with row 9, and
            ' 選択番号 follows the new positions, giving 0 then 1.
            w.上移動.PerformClick()
            Assert.Equal("up10", w.表示タイトル名(9).Text)
            Assert.Equal({"0", "1"}, {w.選択番号(9).Text, w.選択番号(10).Text})

            イベント(w.選択ファイル名(9), "Enter", EventArgs.Empty)
            w.下移動.PerformClick()
            Assert.Equal({"up9", "up10"}, {w.表示タイトル名(9).Text, w.表示タイトル名(10).Text})
        Finally
            閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub 行挿入と行削除で下の行がずれる()
        Dim w = Ｎｉｎ１画面()
        Try
            ドロップ(w.選択ファイル名(0), ゲーム("ins0"))
            ドロップ(w.選択ファイル名(1), ゲーム("ins1"))
            ' Inserting at row 0 pushes every row down by one. Row 2's number becomes "2", which
            ' shows the numbers are rebuilt after the shift.
            w.行挿入ボタン(0).PerformClick()
            Assert.Equal({"", "ins0", "ins1"}, {w.表示タイトル名(0).Text, w.表示タイトル名(1).Text, w.表示タイトル名(2).Text})
            Assert.Equal("2", w.選択番号(2).Text)
            ドロップ(w.選択ファイル名(63), ゲーム("ins63"))
            ' Deleting row 0 pulls every row up. The last row's content moves from 63 to 62, and
            ' row 63 becomes empty.
            w.行削除ボタン(0).PerformClick()
            Assert.Equal({"ins0", "ins1", ""}, {w.表示タイトル名(0).Text, w.表示タイトル名(1).Text, w.表示タイトル名(2).Text})
            Assert.Equal({"ins63", ""}, {w.表示タイトル名(62).Text, w.表示タイトル名(63).Text})
        Finally
            閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub 全削除で全行が空になる()
        Dim w = Ｎｉｎ１画面()
        Try
            ドロップ(w.選択ファイル名(5), ゲーム("all5"))
            w.全削除ボタン.PerformClick()
            ' 全削除 asks for confirmation first; the automatic Yes lets it go ahead, and the total
            ' drops back to 0.
            Assert.Equal("メニューの全行を削除しますか？", メッセージ.Last())
            Assert.Equal("", w.選択ファイル名(5).Text)
            Assert.Equal("0 / 15", w.PRGページ数計表示.Text)
        Finally
            閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub 閉じた時の行が次に開いた時に出る()
        Dim w = Ｎｉｎ１画面()
        ドロップ(w.選択ファイル名(0), ゲーム("keep0"))
        ' The edited title, not the file name, is what must come back after reopening.
        w.表示タイトル名(0).Text = "のこる"
        閉じる(w)
        ' Closing the screen resets the マルチカート作成中 state to 0.
        Assert.Equal(0, マルチカート作成中)

        メイン画面().マルチカート作成.PerformClick()
        Application.DoEvents()
        w = マルチカート_HDL
        Try
            Assert.EndsWith("keep0.nes", w.選択ファイル名(0).Text)
            Assert.Equal({"のこる", "0", "2"}, {w.表示タイトル名(0).Text, w.選択番号(0).Text, w.PRGページ数表示(0).Text})
        Finally
            閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub NESファイル作成は組んだイメージをiNESで書く()
        Dim w = Ｎｉｎ１画面()
        Dim 出力 = Path.Combine(Path.GetTempPath(), "rcw_test", "nin1.nes")
        Dim 元 = ゲーム("nes0")
        Try
            ' Deleting the output first means the file can only exist if this click wrote it.
            File.Delete(出力)
            ドロップ(w.選択ファイル名(0), 元)
            w.NESファイル名入力.Text = 出力
            '装置が無ければ（Ctrl+Shift の NES 出力でなければ）書かない
            w.NESファイル作成.PerformClick()
            Assert.Equal("ＰＩＣ３２ＵＳＢ装置を使用出来ません", メッセージ.Last())
            Assert.False(File.Exists(出力))
            'Ｎｉｎ１作成中のメッセージは MSG_LST に出る
            Assert.Contains("PRG割り当てページ数:2", RamCassetteWriter.My.MyProject.Forms.MSG_LST.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))

            ' With the flag set, the same click now writes the file.
            NES出力フラグ = 1
            w.NESファイル作成.PerformClick()
            Dim d = File.ReadAllBytes(出力)
            ' The size is a 16-byte header, then 16 PRG banks of 16KiB (&H40000), then 16 CHR
            ' banks of 8KiB (&H20000).
            Assert.Equal(16 + &H40000 + &H20000, d.Length)
            ' These are the iNES magic bytes, then the PRG and CHR bank counts (16 each). Flag
            ' byte &H11 holds mapper 1 in its high nibble and has bit 0 set.
            Assert.Equal(New Byte() {&H4E, &H45, &H53, &H1A, 16, 16, &H11}, d.Take(7).ToArray())
            'ゲームは先頭に（リセットベクタは $6010 へ）、タイトルはメニューバンクの $6000 データ +&H1000 に
            Dim g = File.ReadAllBytes(元)
            ' The game's first 32KiB, except its last four bytes, is copied unchanged to the start
            ' of PRG.
            Assert.Equal(g.Skip(16).Take(&H7FFC), d.Skip(16).Take(&H7FFC))
            ' The 6502 reset vector at PRG offset &H7FFC is rewritten, little-endian, to $6010.
            Assert.Equal(New Byte() {&H10, &H60}, d.Skip(16 + &H7FFC).Take(2).ToArray())
            ' Inside the last 16KiB bank, the title "nes0" is stored as menu codes 2, 3, 4, 5 and
            ' ended by 0. This follows the code numbering shown in the title conversion test.
            Assert.Equal(New Byte() {2, 3, 4, 5, 0}, d.Skip(16 + &H40000 - &H4000 + &H3003).Take(5).ToArray())
        Finally
            ' The flag is cleared in Finally so later tests do not write files.
            NES出力フラグ = 0
            閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub フォント作成ボタンは表示テスト用のNESファイルを書く()
        '元の E:\FSR と D:\画面８ は、MONO_IOMAP では作業フォルダの下の E: と D: になる
        Dim FLD(&HFFF) As Byte
        ' A 4KiB pattern (i And &H7F) whose copy in the output can be checked byte for byte.
        For i = 0 To FLD.Length - 1 : FLD(i) = CByte(i And &H7F) : Next
        Directory.CreateDirectory("E:/FSR")
        File.WriteAllBytes("E:/FSR/G8_MAP69.FLD", FLD)
        Directory.CreateDirectory("D:/画面８")
        File.Delete("D:/画面８/G8_MAP69.nes")
        Dim w = Ｎｉｎ１画面(NES出力:=1)
        Try
            w.フォント作成ボタン.PerformClick()
            Assert.Equal("NESファイルの出力が終わりました", メッセージ.Last())
        Finally
            NES出力フラグ = 0
            閉じる(w)
        End Try
        Dim d = File.ReadAllBytes("D:/画面８/G8_MAP69.nes")
        ' The size is a 16-byte header, then 32KiB of PRG, then 16KiB of CHR.
        Assert.Equal(16 + &H8000 + &H4000, d.Length)
        'アドレス変換テーブルは番号の下位８ビット（959 は &HBF）、FLD は 32K の最後の 4K
        Assert.Equal(&HBF, CInt(d(16 + &H6000 + 959)))
        Assert.Equal(FLD, d.Skip(16 + &H7000).Take(&H1000).ToArray())
    End Sub

    <Fact>
    Public Sub タイトルは全角にしてメニューの文字コードに変える()
        Dim buf(32) As Byte
        Dim 既定 = RamCassetteWriter.My.MyProject.Forms.マルチカート選択
        既定.メニュー新方式初期設定()
        漢字変換_漢字データ(0) = "漢" : 漢字変換_よみデータ(0) = "かん" : 漢字変換データ件数 = 1
        Try
            既定.ファミコン文字変換("Ab ｱ漢", buf, 0)
            ' Codes are written from buf(3). Ａ gets 2 and ｂ gets 3. The space becomes 0. ア gets 4,
            ' かん gets 5 and 6, and a 0 ends the string. The same characters appear in MNU_KNJ_LST
            ' at positions 2 to 6.
            Assert.Equal(New Byte() {0, 0, 0, 2, 3, 0, 4, 5, 6, 0}, buf.Take(10).ToArray())
            Assert.Equal("Ａｂアかん", Mid(MNU_KNJ_LST, 3, 5))
            '同じ文字は同じコード、前の変換の残りは消える
            既定.ファミコン文字変換("ｂＡ", buf, 1)
            ' ｂ and Ａ reuse their earlier codes 3 and 2 rather than taking new ones.
            Assert.Equal(New Byte() {0, 0, 0, 3, 2, 0}, buf.Take(6).ToArray())
        Finally
            漢字変換データ件数 = 0
        End Try
    End Sub

    <Fact>
    Public Sub 既定インスタンスのメニュー登録もCanvasで描いて最後まで進む()
        'SVX選択リストは Load を通らない既定インスタンスで登録する。€ は Shift-JIS に無く Canvas で描く
        Dim 既定 = RamCassetteWriter.My.MyProject.Forms.マルチカート選択
        Dim buf(32) As Byte
        既定.メニュー新方式初期設定()
        既定.ファミコン文字変換("€Ａ", buf, 0)
        メニューコード_漢字データ(0) = "Ａ" : メニューコード_16進データ(0) = 5 : メニューコード_データ件数 = 1
        ' The code table maps Ａ to user-font glyph 5, whose 8 bytes start at 5 × 16 = 80 and are
        ' filled with &H5A.
        MemSet2(ユーザフォント, 80, &H5A, 8)
        Try
            既定.メニュー新方式メニュー登録()
            ' The test expects code 3's glyph in the menu pattern area at &H1000 + 3 × 16 to be
            ' that user-font glyph.
            Assert.Equal(Enumerable.Repeat(CByte(&H5A), 8), FieldDefinitions.メニュー.Skip(&H1000 + 3 * 16).Take(8))
        Finally
            メニューコード_データ件数 = 0
            MemSet2(ユーザフォント, 80, 0, 8)
        End Try
    End Sub

    <Fact>
    Public Sub 保存読込画面の列クリックは数の列を数で並べ二度目は逆順()
        ' Sorted as text these would be 1, 10, 2. A numeric sort must give 1, 2, 10.
        Dim PRG頁数 = {"2", "10", "1"}
        メニュー行内容数 = 3
        For i = 0 To 2
            メニュー行内容(i) = Join({"0", "t" & i, PRG頁数(i), "1", "f" & i, "1", "32KB", "8KB", ""}, vbTab)
        Next
        Dim d As New NIN1画面保存読込
        d.Show()
        Try
            ' Reads the column again on each call, so each assertion sees the order after its own
            ' click.
            Dim 列 = Function() d.ListView2.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(3).Text).ToArray()
            イベント2(d.ListView2, New ColumnClickEventArgs(3))
            Assert.Equal({"1", "2", "10"}, 列())
            イベント2(d.ListView2, New ColumnClickEventArgs(3))
            Assert.Equal({"10", "2", "1"}, 列())
        Finally
            d.Close()
        End Try
    End Sub

    Private Sub イベント2(lv As ListView, e As ColumnClickEventArgs)
        ' OnColumnClick is protected; invoking it raises ColumnClick as a header click would.
        GetType(ListView).GetMethod("OnColumnClick", 非公開).Invoke(lv, {e})
    End Sub

    <Fact>
    Public Sub Nin1画面を名前を付けて保存し読み戻す()
        Dim w = Ｎｉｎ１画面()
        Dim 保存 = 実行フォルダ名 & "/Nin1画面情報/テスト画面.txt"
        Try
            ドロップ(w.選択ファイル名(0), ゲーム("save0"))
            '空の行の後の行も保存される（読み戻すと詰めて並ぶ）
            ドロップ(w.選択ファイル名(2), ゲーム("save2"))
            画面操作予約(Of NIN1画面保存読込)(Sub(d)
                                                 d.Nin1画面名称表示.Text = "テスト画面"
                                                 d.Nin1画面ファイルに保存ボタン.PerformClick()
                                                 d.終了ボタン.PerformClick()
                                             End Sub)
            w.Nin1画面保存読込ボタン.PerformClick()
            Assert.True(File.Exists(保存))

            ' Blanking row 0 makes the reload visible in the assertions.
            w.選択ファイル名(0).Text = "" : w.表示タイトル名(0).Text = ""
            画面操作予約(Of NIN1画面保存読込)(Sub(d)
                                                 d.再表示ボタン.PerformClick()
                                                 ' Selecting an item from code does not raise Click,
                                                 ' so Click is raised by hand for the dialog to pick
                                                 ' up the selection.
                                                 d.ListView1.Items.Cast(Of ListViewItem).First(Function(x) x.SubItems(1).Text = "テスト画面").Selected = True
                                                 イベント(d.ListView1, "Click", EventArgs.Empty)
                                                 d.Nin1画面を変更ボタン.PerformClick()
                                             End Sub)
            w.Nin1画面保存読込ボタン.PerformClick()
            Assert.EndsWith("save0.nes", w.選択ファイル名(0).Text)
            Assert.Equal({"save0", "2"}, {w.表示タイトル名(0).Text, w.PRGページ数表示(0).Text})
            Assert.EndsWith("save2.nes", w.選択ファイル名(1).Text)
        Finally
            File.Delete(保存)
            ' Disposes the default instance so the next use through My.Forms gets a fresh form.
            RamCassetteWriter.My.MyProject.Forms.NIN1画面保存読込.Dispose()
            閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub XTRファイルの編集は右クリックした行のXTRを開く()
        Dim w = Ｎｉｎ１画面()
        Dim g = ゲーム("xtr0")
        Try
            ' The XTR path is the game path with its last three characters, "nes", replaced.
            ' Deleting it forces the "no XTR file" branch.
            File.Delete(Left(g, g.Length - 3) & "XTR")
            ドロップ(w.選択ファイル名(0), g)
            '右クリックで開いた時と同じく、メニューの SourceControl を行のファイル名欄にする（Mono の内部メソッド）
            GetType(ContextMenuStrip).GetMethod("SetSourceControl", 非公開).Invoke(w.ContextMenuStrip1, {w.選択ファイル名(0)})
            Cursor.Position = w.PointToScreen(New Drawing.Point(400, 125))
            w.ＸＴＲファイルの編集ToolStripMenuItem.PerformClick()
            Assert.StartsWith("「" & g & "」のXTRファイルがありません。", メッセージ.Last())
            ' Even though the file is missing, its path is stored in XTMファイル名 and the editor is
            ' opened.
            Assert.Equal(Left(g, g.Length - 3) & "XTR", XTMファイル名)
            Assert.True(RamCassetteWriter.My.MyProject.Forms.XTR編集.Visible)
        Finally
            RamCassetteWriter.My.MyProject.Forms.XTR編集.Close()
            閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub 履歴表示ボタンで履歴の画面が開く()
        Dim w = Ｎｉｎ１画面()
        Try
            w.Button1.PerformClick()
            ' Single also checks that exactly one history window was opened.
            Application.OpenForms.OfType(Of 履歴表示)().Single().Close()
        Finally
            閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub ユーザ設定の色番号は画面を閉じても残る()
        Dim w = Ｎｉｎ１画面()
        Dim 設定 = RamCassetteWriter.My.MyProject.Forms.ユーザ設定
        Try
            画面操作予約(Of ユーザ設定)(Sub(u)
                                       u.文字色番号.Text = "30"
                                       u.Close()
                                   End Sub)
            w.ユーザ設定ボタン.PerformClick()
            ' Clicking the button again must reuse the same default instance, which is why the
            ' typed colour number is still there after Close.
            Assert.Same(設定, RamCassetteWriter.My.MyProject.Forms.ユーザ設定)
            Assert.Equal("30", 設定.文字色番号.Text)
        Finally
            設定.Dispose()
            閉じる(w)
        End Try
    End Sub

    'SVX の保存が１件（スロット0、オフセット &H100）あるときの読取り状態を作る
    Private Sub SVX準備()
        ' Creates a zero-filled SVX file of &H5001 bytes, since the array bound is inclusive. The
        ' stream is left open in the shared handle for the lists to read.
        Dim s = 一時ファイル("game.SVX", New Byte(&H5000) {})
        SVX_HDL = New FileStream(s, FileMode.Open, FileAccess.ReadWrite)
        SVX_HDL.Seek(&H100 + &H3100 + &HC00 + &H3F8, SeekOrigin.Begin)
        SVX_HDL.Write({&H34, &H92}, 0, 2)
        Array.Clear(SVX_HDR, 0, SVX_HDR.Length) : Array.Clear(SVX_CMT_REC, 0, SVX_CMT_REC.Length)
        SVX_HDR(1) = 1
        ' The date and time are written as 16 ASCII bytes at header offset 8.
        MemCopy2(Text.Encoding.ASCII.GetBytes("20240101" & "12:34:56"), 0, SVX_HDR, 8, 16)
        ' "セーブ" is 6 bytes in code page 932 (Shift-JIS).
        MemCopy2(Text.Encoding.GetEncoding(932).GetBytes("セーブ"), 0, SVX_CMT_REC, 0, 6)
        'カセットのメニュー（$6000 データ）: 登録 0 のエントリとタイトル「タイトル」
        MNU_KNJ_LST = "　♥タイトル" & StrDup(250, "↑")
        ' An identity code table, so each code is its own index in MNU_KNJ_LST.
        For i = 0 To 255 : MNU_COD_LST(i) = i : Next
        Array.Clear(NES_PRG, 0, NES_PRG.Length)
        NES_PRG(&HE00) = &H34 : NES_PRG(&HE01) = &H12
        ' Codes 2 to 5 are the positions of タイトル in MNU_KNJ_LST, so the list reads the title back
        ' as タイトル.
        MemCopy2({2, 3, 4, 5}, 0, NES_PRG, &H1003, 4)
        FROM_CHRサイズ = &H20000
        メイン画面().SelectedSvxFlags(0) = 0
    End Sub

    <Fact>
    Public Sub SVX選択リストは保存の一覧とメニュー文字を作る()
        Dim 行() As String = Nothing
        SVX準備()
        FDS_GET_SW = 0
        Try
            画面操作予約(Of SVX選択リスト)(Sub(d)
                                         行 = d.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text).ToArray()
                                         d.完了ボタン.PerformClick()
                                     End Sub)
            RamCassetteWriter.My.MyProject.Forms.SVX選択リスト.ShowDialog()
            RamCassetteWriter.My.MyProject.Forms.SVX選択リスト.Dispose()
            ' Date and time each appear with one trailing NUL character.
            Assert.Equal({"1", "タイトル", "20240101" & vbNullChar, "12:34:56" & vbNullChar, "セーブ"}, 行)
            Assert.Equal(1, メイン画面().SelectedSvxFlags(0))
            '識別文字列「1234567890*SVX 選択メニュー*」は全角にして空きコードへ（空白は 0）
            Assert.Equal(New Byte() {6, 7, 8}, SVX_MNU_ID.Take(3).ToArray())
            ' Index 14 of the ID string is the space after "*SVX", which becomes 0.
            Assert.Equal(0, SVX_MNU_ID(14))
            ' The second 32-byte line of SVX_TOP holds the comment, so セ appears at offset 13 of
            ' that line.
            Assert.Equal(MNU_KNJ_LST.IndexOf("セ"), SVX_TOP(32 + 13))
        Finally
            ' Closes the stream opened in SVX準備 even if an assertion fails.
            SVX_HDL.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SVX選択リスト４は保存の一覧とメニュー文字を作る()
        Dim 行() As String = Nothing
        SVX準備()
        Try
            画面操作予約(Of SVX選択リスト４)(Sub(d)
                                          行 = d.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text).ToArray()
                                          d.完了ボタン.PerformClick()
                                      End Sub)
            RamCassetteWriter.My.MyProject.Forms.SVX選択リスト４.ShowDialog()
            RamCassetteWriter.My.MyProject.Forms.SVX選択リスト４.Dispose()
            ' This list variant has no title column.
            Assert.Equal({"1", "20240101" & vbNullChar, "12:34:56" & vbNullChar, "セーブ"}, 行)
            Assert.Equal(1, メイン画面().SelectedSvxFlags(0))
            'コメントは 1 段目、日付と時刻は 2 段目に
            Assert.Equal(MNU_KNJ_LST.IndexOf("セ"), SVX_TOP(4))
            Assert.Equal(MNU_KNJ_LST.IndexOf("２"), SVX_TOP(32 + 13))
        Finally
            SVX_HDL.Close()
        End Try
    End Sub

    '書込装置（stubs の代用品）につないだ N in 1 画面
    Private Function 装置付きＮｉｎ１画面() As マルチカート選択
        Dim f = メイン画面()
        ' Connects only when not already open; オープンＳＷ becomes 1 once connected.
        If オープンＳＷ = 0 Then f.カメレオンＵＳＢ接続.PerformClick()
        Assert.Equal(1, オープンＳＷ)
        Return Ｎｉｎ１画面()
    End Function

    Private Sub 装置を外して閉じる(w As マルチカート選択)
        閉じる(w)
        メイン画面().カメレオンＵＳＢ切断.PerformClick()
        Assert.Equal(0, オープンＳＷ)
    End Sub

    Private Function 一覧() As String()
        Return RamCassetteWriter.My.MyProject.Forms.MSG_LST.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).ToArray()
    End Function

    <Fact>
    Public Sub Nin1書込はカセットに書いて照合し作成日時をRAMに入れる()
        Dim w = 装置付きＮｉｎ１画面()
        Try
            ドロップ(w.選択ファイル名(0), ゲーム("wr0"))
            ドロップ(w.選択ファイル名(1), ゲーム("wr1", 1))
            ' Clearing the display means a date shown afterwards can only come from this write.
            w.ＲＡＭ作成日時表示.Text = ""
            w.マルチカート書込.PerformClick()
            ' Only the first 20 characters are compared because the confirmation text goes on
            ' after them.
            Assert.Equal("ＲＡＭカセットの書き込みを開始しますか？", Left(メッセージ.Last(), 20))
            Assert.Contains(一覧(), Function(x) x.StartsWith("●●● 書込が完了しました"))
            Assert.DoesNotContain(一覧(), Function(x) x.Contains("一致しません"))
            Assert.StartsWith(Format(Now, "yyyy/MM/dd"), w.ＲＡＭ作成日時表示.Text)
        Finally
            装置を外して閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub RAM取得はカセットのRAMの作成日時を出す()
        Dim w = 装置付きＮｉｎ１画面()
        Try
            ' The 8 bytes are written at &H1FF0 of the 8KiB $6000 image. Their hex digits read as
            ' decimal: &H20 and &H24 give 2024, then 01, 02, 03, 04, 05.
            MemCopy2({&H20, &H24, &H1, &H2, &H3, &H4, &H5, 0}, 0, Address6000Data, &H1FF0, 8)
            ' Puts that image into the cassette RAM at $6000 for 取得 to read back.
            rom_ram_put_string(Address6000Data, &H6000, &H2000)
            w.ＲＡＭ取得.PerformClick()
            Assert.Equal("2024/01/02 03:04:05", w.ＲＡＭ作成日時表示.Text)
        Finally
            装置を外して閉じる(w)
        End Try
    End Sub

    'InputBox に番号を入れて OK
    Private Sub 番号入力(題 As String, 番号 As String)
        画面操作予約(Of Form)(Sub(f)
                                ' Fills the first TextBox of the InputBox form and presses the
                                ' button whose text is OK.
                                f.Controls.OfType(Of TextBox)().First().Text = 番号
                                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                            End Sub, 題)
    End Sub

    <Fact>
    Public Sub BBUをRAMに書込みRAMからBBUを作る()
        Dim w = 装置付きＮｉｎ１画面()
        Dim g = ゲーム("bbu0")
        Dim bbu = Left(g, g.Length - 3) & "BBU"
        ' An 8KiB pattern ((i × 3) And &HFF) used to check the round trip byte for byte.
        Dim 保存 = Enumerable.Range(0, &H2000).Select(Function(i) CByte(i * 3 And &HFF)).ToArray()
        Try
            File.WriteAllBytes(bbu, 保存)
            ドロップ(w.選択ファイル名(0), g)
            右クリック(w, 0, 160)
            番号入力("ＲＡＭへ書き込む番号の選択", "7")
            w.バックアップデータBBUをＲＡＭに書込ToolStripMenuItem.PerformClick()
            Assert.Equal("ファイルの内容とカセットの内容が一致しました", メッセージ.Last())

            ' Deleting the BBU makes the next step prove the file was rebuilt from RAM.
            File.Delete(bbu)
            右クリック(w, 0, 180)
            番号入力("ＲＡＭから取り出す番号の選択", "7")
            w.ＲＡＭからＢＢＵの作成ToolStripMenuItem.PerformClick()
            Assert.Equal(保存, File.ReadAllBytes(bbu))
        Finally
            装置を外して閉じる(w)
        End Try
    End Sub

    <Fact>
    Public Sub CRCSETはexeの横のファイルから名前とCRCを読み無ければ空()
        Dim w = Ｎｉｎ１画面()
        Dim 設定 = 実行フォルダ名 & "/CRCSET.TXT"
        Try
            ' The path itself contains a comma, yet it is read whole; the line with no comma is
            ' skipped, so the count is 1.
            File.WriteAllText(設定, "/tmp/a,b/game.nes,8000ABCD" & vbLf & "区切りの無い行" & vbLf)
            w.CRCSET_ファイル読取()
            Assert.Equal(1, CRCSET_CTR)
            Assert.Equal("/tmp/a,b/game.nes", CRCSET_NAM(0))
            Assert.Equal(&H8000ABCD, CRCSET_CRC(0))
            File.Delete(設定)
            ' Once the file is gone, reading leaves no entries.
            w.CRCSET_ファイル読取()
            Assert.Equal(0, CRCSET_CTR)
        Finally
            File.Delete(設定)
            閉じる(w)
        End Try
    End Sub

End Class
