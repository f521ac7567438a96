' Moves battery-backup and disk-save data between list rows and a RAM cartridge driven through a
' USB device, and builds a test NES image. Each context-menu handler first turns the cursor
' position plus the panel scroll into a row index, takes that row's file name from 選択ファイル名, and
' selects 8K cartridge pages with ＲＯＭバンク切替 before reading or writing. The handlers share the
' form-level buffers 読取データ, WRKデータ and FFデータ. They also share the flags マルチカート作成中 and オープンＳＷ,
' which stop each handler before any device access when zero. A packed creation timestamp kept at
' offset &H1FF0 of the $6000 data is written by one routine and read back and shown by another.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.IO.IsolatedStorage
Imports System.Security.Cryptography

Imports Microsoft.Win32


Partial Public Class マルチカート選択
    Inherits System.Windows.Forms.Form

#Region "クラス内変数宣言"
    ''' <summary>
    ''' Receives the byte count returned by the most recent BBU file read.
    ''' </summary>
    Private readSize As Integer
#End Region

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Shows the cartridge's RAM creation time; clicking it re-reads the time, because ＲＡＭ取得_Click
    ''' also handles its Click event.
    ''' </summary>
    Friend WithEvents ＲＡＭ作成日時表示 As System.Windows.Forms.Label

    ''' <summary>
    ''' Builds a NES image in memory and writes it out with the parts in a fixed order: 16 header
    ''' bytes, 24576 program bytes, a 2048-byte table, 256 sprite bytes, 32 bytes, 1760 BG bytes,
    ''' 4096 field bytes and 16384 CHR bytes, 49168 bytes in all.
    ''' </summary>
    Private Sub フォント作成ボタン_Click(sender As Object, e As EventArgs) Handles フォント作成ボタン.Click
#Region "出力データの作成"
        ' The 16-byte header is the first block written to the output file.
        Dim ヘッダデータ() As Byte = {&H4E, &H45, &H53, &H1A, &H2, &H2, &H40 Or &H10, &H40, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        Dim プログラムデータ(&H6000 - 1) As Byte
        Dim アドレス変換テーブル(1024 * 2 - 1) As Byte
        Dim スプラテーブル(255) As Byte
        Dim 隠しスプライト(32 - 1) As Byte

        隠しスプライト(&H0) = &HF
        隠しスプライト(&H1) = &H3A
        隠しスプライト(&H2) = &H3A
        隠しスプライト(&H3) = &H3A

        隠しスプライト(&H4) = &HF
        隠しスプライト(&H5) = &H20
        隠しスプライト(&H6) = &H20
        隠しスプライト(&H7) = &H20

        隠しスプライト(&H8) = &HF
        隠しスプライト(&H9) = &H20
        隠しスプライト(&HA) = &H20
        隠しスプライト(&HB) = &H20

        隠しスプライト(&HC) = &HF
        隠しスプライト(&HD) = &H20
        隠しスプライト(&HE) = &H20
        隠しスプライト(&HF) = &H20

        隠しスプライト(&H10) = &HF
        隠しスプライト(&H11) = &H26
        隠しスプライト(&H12) = &H26
        隠しスプライト(&H13) = &H26

        隠しスプライト(&H14) = &HF
        隠しスプライト(&H15) = &H26
        隠しスプライト(&H16) = &H26
        隠しスプライト(&H17) = &H26

        隠しスプライト(&H18) = &HF
        隠しスプライト(&H19) = &H26
        隠しスプライト(&H1A) = &H26
        隠しスプライト(&H1B) = &H26

        隠しスプライト(&H1C) = &HF
        隠しスプライト(&H1D) = &H26
        隠しスプライト(&H1E) = &H26
        隠しスプライト(&H1F) = &H26

        Dim ＢＧ画面0(1760 - 1) As Byte
        Dim FLDファイルデータ(4096 - 1) As Byte
        ' 1024 tiles of 16 bytes each; each glyph copy fills only the first 8 bytes of a tile, so
        ' the other 8 stay zero from the MemSet below.
        Dim 模様及び影CHR(1024 * 16 - 1) As Byte

        MemSet(アドレス変換テーブル, 0, アドレス変換テーブル.Length)
        MemSet(プログラムデータ, &HFF, プログラムデータ.Length)
        MemSet(ＢＧ画面0, &HFF, ＢＧ画面0.Length)
        MemSet(模様及び影CHR, &H0, 模様及び影CHR.Length)
        MemSet(スプラテーブル, &HFF, スプラテーブル.Length)

        Dim k As Integer
        Dim j As Integer
        Dim CHRpageCNT As Integer
        Dim CHRcount As Integer

        Dim strs1 As String

        strs1 = "０１２３４５６７８９０１２３４５"
        CHRpageCNT = &H1
        For k = 0 To &HE
            For i = 0 To strs1.Length - 1
                ＵＮＩコードからＳＪＩＳに変換(Mid(strs1, i + 1, 1))
                MemCopy2(フォントビット, 0, 模様及び影CHR, CHRpageCNT * &H10, 8)
                CHRpageCNT += 1
            Next
        Next

        For i = 0 To &HE
            ＵＮＩコードからＳＪＩＳに変換(Mid(strs1, i + 1, 1))
            MemCopy2(フォントビット, 0, 模様及び影CHR, CHRpageCNT * &H10, 8)
            CHRpageCNT += 1
        Next

        strs1 = "ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ"
        CHRpageCNT = &H101
        For k = 0 To 8
            For i = 0 To strs1.Length - 1
                ＵＮＩコードからＳＪＩＳに変換(Mid(strs1, i + 1, 1))
                MemCopy2(フォントビット, 0, 模様及び影CHR, CHRpageCNT * &H10, 8)
                CHRpageCNT += 1
            Next
        Next

        For i = 0 To 20
            ＵＮＩコードからＳＪＩＳに変換(Mid(strs1, i + 1, 1))
            MemCopy2(フォントビット, 0, 模様及び影CHR, CHRpageCNT * &H10, 8)
            CHRpageCNT += 1
        Next

        ' Same fill pattern for the hiragana string, starting at tile &H201.
        strs1 = "あいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほまみむめもやゆよわん"
        CHRpageCNT = &H201
        For k = 0 To 5
            For i = 0 To strs1.Length - 1
                ＵＮＩコードからＳＪＩＳに変換(Mid(strs1, i + 1, 1))
                MemCopy2(フォントビット, 0, 模様及び影CHR, CHRpageCNT * &H10, 8)
                CHRpageCNT += 1
            Next
        Next

        For i = 0 To &HE
            ＵＮＩコードからＳＪＩＳに変換(Mid(strs1, i + 1, 1))
            MemCopy2(フォントビット, 0, 模様及び影CHR, CHRpageCNT * &H10, 8)
            CHRpageCNT += 1
        Next

        ' Same fill pattern for the katakana string, starting at tile &H301.
        strs1 = "アイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤユヨワン"
        CHRpageCNT = &H301
        For k = 0 To 5
            For i = 0 To strs1.Length - 1
                ＵＮＩコードからＳＪＩＳに変換(Mid(strs1, i + 1, 1))
                MemCopy2(フォントビット, 0, 模様及び影CHR, CHRpageCNT * &H10, 8)
                CHRpageCNT += 1
            Next
        Next

        For i = 0 To &HE
            ＵＮＩコードからＳＪＩＳに変換(Mid(strs1, i + 1, 1))
            MemCopy2(フォントビット, 0, 模様及び影CHR, CHRpageCNT * &H10, 8)
            CHRpageCNT += 1
        Next


        For k = 0 To 959
            アドレス変換テーブル(k) = k
        Next
        ' i runs over 0, 32, …, 224, which is 8 rows of 32 entries. In each row it zeroes the 8
        ' entries at offsets &H21 to &H28, clearing an 8×8 block; for example i = 224 clears
        ' entries 257 to 264.
        For i = 0 To 224 Step 32
            アドレス変換テーブル(i + &H21) = &H0
            アドレス変換テーブル(i + &H22) = &H0
            アドレス変換テーブル(i + &H23) = &H0
            アドレス変換テーブル(i + &H24) = &H0
            アドレス変換テーブル(i + &H25) = &H0
            アドレス変換テーブル(i + &H26) = &H0
            アドレス変換テーブル(i + &H27) = &H0
            アドレス変換テーブル(i + &H28) = &H0
        Next

        For k = 0 To 959
            アドレス変換テーブル(k + 1024) = k
        Next

        '' FLDファイルの読み込み
        Dim 読取サイズ As Integer
        ' Takes up to the first &H1000 bytes of the field file into FLDファイルデータ.
        Dim strm As New System.IO.FileStream("E:\FSR\G8_MAP69.FLD", FileMode.Open, FileAccess.Read)
        strm.Read(FLDファイルデータ, 0, &H1000)
        strm.Close()


        Dim ペ As Integer
        Dim 行 As Integer
        Dim 列 As Integer

#Region "スプライト情報の作成"
        ペ = &H0
        行 = &H0
        列 = &H8
        ' Lays out 64 sprites on an 8×8 grid. Byte 1 is the running index, byte 3 is 行*8+8, and
        ' byte 0 starts at 8 and grows by 8 after every 8 entries. For example, entry 9 gets {16,
        ' 9, 0, 16] and entry 63 gets {64, 63, 0, 64}.
        For i = 0 To 252 Step 4
            スプラテーブル(i + 0) = 列
            スプラテーブル(i + 1) = ペ
            スプラテーブル(i + 2) = &H0
            スプラテーブル(i + 3) = 行 * 8 + 8


            ペ += 1
            行 += 1

            If 行 = 8 Then
                行 = 0
                列 = 列 + 8
            End If
        Next
#End Region

        ' The write order here defines the file layout; the total of 49168 bytes comes from the
        ' array sizes above.
        Dim strm3 As New System.IO.FileStream("D:\画面８\G8_MAP69.nes", FileMode.Create, FileAccess.Write)
        strm3.Write(ヘッダデータ, 0, ヘッダデータ.Length)
        strm3.Write(プログラムデータ, 0, プログラムデータ.Length)
        strm3.Write(アドレス変換テーブル, 0, アドレス変換テーブル.Length)
        strm3.Write(スプラテーブル, 0, スプラテーブル.Length)
        strm3.Write(隠しスプライト, 0, 隠しスプライト.Length)
        strm3.Write(ＢＧ画面0, 0, ＢＧ画面0.Length)
        strm3.Write(FLDファイルデータ, 0, FLDファイルデータ.Length)
        strm3.Write(模様及び影CHR, 0, 模様及び影CHR.Length)
        strm3.Close()
#End Region

        MsgBox("NESファイルの出力が終わりました")

    End Sub

    Private Function 内部マッパー番号変換処理(ByVal マッパー番号 As Integer, ByVal ファイル順番番号 As Integer) As Integer

        Select Case マッパー番号
            Case 1
                Crc = get_crc_lst(ファイル順番番号)
                If CheckCrcTable(map223_crc_tbl) = 1 Then
                    Return &HDF
                End If
                If CheckCrcTable(map224_crc_tbl) = 1 Then
                    Return &HE0
                End If
                If CheckCrcTable(map222_crc_tbl) = 1 Then
                    Return &HDE
                End If
                ' Runs only when no CRC table matched. For example, mapper 1 with PRGサイズ = 524288
                ' and no match gives &HDE, and mapper 1 with CHRサイズ = 0 gives &HDD.
                If PRGサイズ = 1024 * 512 Then
                    Return &HDE
                End If
                If CHRサイズ = 0 Then
                    Return &HDD
                End If

            Case 4
                ' For mapper 4 the CHR size is tested before any CRC lookup, so every mapper-4
                ' image with CHRサイズ = 0 gets &HCA, whatever its CRC.
                If CHRサイズ = 0 Then
                    Return &HCA
                End If
                Crc = get_crc_lst(ファイル順番番号)

                If CheckCrcTable(map4X_crc_tbl) = 1 Then
                    Return &HE4
                End If
                If CheckCrcTable(map4y_crc_tbl) = 1 Then
                    Return &HE5
                End If
                If CheckCrcTable(map4S_crc_tbl) = 1 Then
                    Return &HE6
                End If
                If CheckCrcTable(map4D_crc_tbl) = 1 Then
                    Return &HC8
                End If
                If CheckCrcTable(map4N_crc_tbl) = 1 Then
                    Return &HC9
                End If
                If CheckCrcTable(map4w_crc_tbl) = 1 Then
                    Return &HCB
                End If
                If CheckCrcTable(map4S_crc_tbl) = 1 Then
                    Return &HE3
                End If
                If CheckCrcTable(map4h_crc_tbl) = 1 Then
                    Return &HE9
                End If
                If CheckCrcTable(map4t_crc_tbl) = 1 Then
                    Return &HEA
                End If
                If CheckCrcTable(map4b_crc_tbl) = 1 Then
                    Return &HEB
                End If

            Case 19
                Crc = get_crc_lst(ファイル順番番号)
                If CheckCrcTable(map206_crc_tbl) = 1 Then
                    Return &HCE
                End If

            Case 21
                Crc = get_crc_lst(ファイル順番番号)
                If CheckCrcTable(map212_crc_tbl) = 1 Then
                    Return 212
                End If

            Case 23
                Crc = get_crc_lst(ファイル順番番号)
                If CheckCrcTable(map217_crc_tbl) = 1 Then
                    Return 217
                End If
                If CheckCrcTable(map218_crc_tbl) = 1 Then
                    Return 218
                End If
                If CheckCrcTable(map219_crc_tbl) = 1 Then
                    Return 219
                End If
                If CheckCrcTable(map220_crc_tbl) = 1 Then
                    Return 220
                End If
                If CheckCrcTable(map236_crc_tbl) = 1 Then
                    Return 236
                End If

            Case 25
                Crc = get_crc_lst(ファイル順番番号)
                If CheckCrcTable(map213_crc_tbl) = 1 Then
                    Return 213
                End If
                If CheckCrcTable(map214_crc_tbl) = 1 Then
                    Return 214
                End If
                If CheckCrcTable(map215_crc_tbl) = 1 Then
                    Return 215
                End If
                If CheckCrcTable(map216_crc_tbl) = 1 Then
                    Return 216
                End If
                If CheckCrcTable(map236_crc_tbl) = 1 Then
                    Return 236
                End If

            Case 33
                Crc = get_crc_lst(ファイル順番番号)
                If CheckCrcTable(map204_crc_tbl) = 1 Then
                    Return 204
                End If
                If CheckCrcTable(map208_crc_tbl) = 1 Then
                    Return 208
                End If

            Case 69
                Crc = get_crc_lst(ファイル順番番号)
                If CheckCrcTable(map231_crc_tbl) = 1 Then
                    Return &HE7
                End If
                If CheckCrcTable(map232_crc_tbl) = 1 Then
                    Return &HE8
                End If

            Case 80
                Crc = get_crc_lst(ファイル順番番号)
                If CheckCrcTable(map205_crc_tbl) = 1 Then
                    Return &HCD
                End If
                If CheckCrcTable(map207_crc_tbl) = 1 Then
                    Return &HCF
                End If

            Case 88
                Crc = get_crc_lst(ファイル順番番号)
                If CheckCrcTable(map210_crc_tbl) = 1 Then
                    Return &HD2
                End If

            Case 90
                Crc = get_crc_lst(ファイル順番番号)
                If CheckCrcTable(map237_crc_tbl) = 1 Then
                    Return &HED
                End If
        End Select

        ' Reached by mappers that have no case here and by listed mappers whose checks all failed.
        Return マッパー番号
    End Function

    ''' <summary>
    ''' Writes the clicked row's .BBU file into a chosen 8K backup slot on the cartridge, then reads
    ''' the slot back to check it. The steps are: find the row, derive the BBU name, scan the 99
    ''' slots, prompt for a slot, refuse a non-empty slot, write, and verify.
    ''' </summary>
    Private Sub バックアップデータBBUをＲＡＭに書込ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バックアップデータBBUをＲＡＭに書込ToolStripMenuItem.Click
        Dim バックアップファイル名 As String
        Dim 拡張ＷＫ() As Byte
        Dim 引数の値 As Integer
        Dim ファイルstr As IO.FileStream
        Dim 選択登録番号入力 As String
        Dim 登録番号値 As Integer
        Dim FCnt As Integer
        Dim カレントスクロールバーＸ As Integer
        Dim カレントスクロールバーＹ As Integer
        Dim 読取リストオブジェクト As Integer
        Dim 比較ＷＫ As Integer
        Dim tmpstr As String
        Dim テンプ As Integer
        Dim マウスカーソル位置 As Point
        Dim point_s As Point
        Dim point_c As Point

        If マルチカート作成中 = 0 Then
            Exit Sub
        End If

        LIST_MSG("*** ＢＢＵファイルからＲＡＭカセットへの書込み ***")

        '' バックアップファイル名を作成する

        '' ターゲットとなるＮＥＳファイルのバックアップファイルが存在するかを調べる

        '' ＲＡＭカセットの状態を読み込む
        ''   何か書き込まれている場合、それをユーザーに示す
        ''    書き込む番号の選択

        '' 選択番号にバックアップデータを書き込む

        '' BBUファイルの読み込み


        '' 書き込み

        ReDim 拡張ＷＫ(&H2000 - 1)

        point_c = System.Windows.Forms.Control.MousePosition
        point_s = Me.ContextMenuStrip1.SourceControl.PointToClient(point_c)
        マウスカーソル位置 = System.Windows.Forms.Cursor.Position
        ' Converts the screen cursor position to form client coordinates, which the row
        ' calculation below uses.
        point_c = Me.PointToClient(マウスカーソル位置)

        カレントスクロールバーＸ = point_c.X
        カレントスクロールバーＹ = point_c.Y

        テンプ = Panel2.AutoScrollPosition.Y
        ' AutoScrollPosition.Y is zero or negative when the panel is scrolled, so it is made
        ' positive and added to give a Y position in the scrolled content.
        If テンプ < 0 Then
            テンプ = テンプ * -1
        End If
        カレントスクロールバーＹ += テンプ
        カレントスクロールバーＹ -= 4

        読取リストオブジェクト = (カレントスクロールバーＹ - 160 * 比率Ｙサイズ \ 100) \ 20

        ' The row index is (Y − 160·比率Ｙサイズ/100) \ 20, with 20-pixel rows. For example, with 比率Ｙサイズ
        ' = 100, no scroll and a cursor at Y = 300: (300 − 4 − 160) \ 20 = 6. The offset depends
        ' on the menu item's place in the menu: 160 here, 180 and 200 in the other handlers.
        tmpstr = 選択ファイル名(読取リストオブジェクト).Text

        LIST_MSG("*** ＮＥＳファイル名:" + tmpstr)
        If tmpstr = "" Then
            Exit Sub
        End If

        バックアップファイル名 = Mid(tmpstr, 1, tmpstr.Length - 3) + "BBU"

        ' The BBU name replaces the last three characters of the NES name, so "GAME.nes" becomes
        ' "GAME.BBU".
        If System.IO.File.Exists(バックアップファイル名) = False Then
            MsgBox("「" + tmpstr + "」のBBUファイルがありません。書込みは行いません")
            Exit Sub
        End If

        ' Stops before any bank switching when the USB device is not open.
        If オープンＳＷ = 0 Then
            LIST1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置を使用を終了出来ません"))
            System.Media.SystemSounds.Beep.Play()
            Exit Sub
        End If

        信号線値 = 11
        ＲＯＭバンク切替(&H5100, &H3, &H3)

        Dim 管理コードデータ() As Byte = {&H2A, &H53, &H41, &H56, &H5F, &H54, &H4F, &H4F, &H4C, &H2A}

        Dim ワーク２つ As Integer


        Dim ステータス表示 As String = ""
        Dim データ確認退避() As Byte = New Byte(&H2000 - 1) {}
        ' Scans 99 slots. Slot n = ワーク２つ+1 sits in bank 121−ワーク２つ = &H7A−n with bit 7 set, so slot
        ' 1 → &HF9 and slot 99 → &H97. A page equal to FFデータ (all &HFF) counts as empty; any other
        ' page is marked X. Five slots are shown per line.
        For ワーク２つ = 0 To 98
            登録番号値 = 121 - ワーク２つ
            ＲＯＭバンク切替(&H5114, 登録番号値 Or &H80, &H3)
            アドレス設定(&H8000)
            データ読取(データ確認退避, &H2000)

            Dim ret1 As Integer
            ret1 = MemComp(データ確認退避, 0, FFデータ, 0, &H2000)
            If (ret1 = 0) Then
                ステータス表示 = ステータス表示 + Format(ワーク２つ + 1, "0#") + "   "
            Else
                ステータス表示 = ステータス表示 + Format(ワーク２つ + 1, "0#") + " X "
            End If
            If ((ワーク２つ + 1) Mod 5) = 0 Then
                ステータス表示 += vbCrLf
            End If
        Next

        選択登録番号入力 = InputBox(ステータス表示 + vbCrLf + vbCrLf + "X付は何らかの書込があります" + vbCrLf + バックアップファイル名 + vbCrLf + "を書き込む番号を入力して下さい。終りは改行", "ＲＡＭへ書き込む番号の選択", "1")
        If 選択登録番号入力 = "" Then
            Exit Sub
        End If
        ' Only 1 to 99 is accepted. The next line uses the scan's formula, where the subtraction
        ' is evaluated before Or, so input 1 gives (&H7A−1) Or &H80 = &HF9.
        If Not Integer.TryParse(選択登録番号入力, FCnt) OrElse FCnt < 1 OrElse FCnt > 99 Then
            Exit Sub
        End If

        登録番号値 = &H7A - FCnt Or &H80
        ＲＯＭバンク切替(&H5114, 登録番号値, &H3)
        アドレス設定(&H8000)
        データ読取(読取データ, &H2000)
        比較ＷＫ = MemComp(読取データ, 0, FFデータ, 0, &H2000)
        ' A slot that is not all &HFF is never overwritten.
        If (比較ＷＫ <> 0) Then
            LIST_MSG("既にバックアップで書き込む領域は何か書き込まれています")
            Exit Sub
        End If


        '' BBUファイルを読み込む
        ''   カセット上の登録番号に書き込む 

        ''   書込データを読み込み、比較検証も行う


        ファイルstr = New System.IO.FileStream(バックアップファイル名, FileMode.Open, FileAccess.Read)
        ' A file shorter than 8K leaves the rest of the freshly allocated 拡張ＷＫ as zero, and all 8K
        ' are still written.
        readSize = ファイルstr.Read(拡張ＷＫ, 0, &H2000)
        ファイルstr.Close()
        ファイルstr.Dispose()

        LIST1.Items.Add(New ListViewItem("BBUファイルの内容"))
        NESファイルダンプ(拡張ＷＫ, &H2000, LIST1)

        比較ＷＫ = カセット書込(拡張ＷＫ, 0, &H2000, &H3, &HF)


        ' Selects the control register and the same slot bank again, reads the slot into WRKデータ
        ' and compares it with the file data.
        LIST1.Items.Add(New ListViewItem("ＲＡＭに書いたデータ"))

        信号線値 = 11
        ＲＯＭバンク切替(&H5100, &H3, &H3)
        ＲＯＭバンク切替(&H5114, 登録番号値, &H3)

        アドレス設定(&H8000)
        データ読取(WRKデータ, &H2000)
        NESファイルダンプ(WRKデータ, &H2000, LIST1)

        比較ＷＫ = MemComp(拡張ＷＫ, 0, WRKデータ, 0, &H2000)
        If (比較ＷＫ <> 0) Then
            MsgBox("ファイルの内容とカセットの内容が一致しません。原因を調べて下さい")
        Else
            MsgBox("ファイルの内容とカセットの内容が一致しました")
        End If

    End Sub
    ''' <summary>
    ''' Reads a chosen backup slot from the cartridge and saves it as the clicked row's .BBU file.
    ''' It locates the row like the write handler, but uses an offset of 180 and does not require
    ''' the BBU file to exist already.
    ''' </summary>
    Private Sub ＲＡＭからＢＢＵの作成ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ＲＡＭからＢＢＵの作成ToolStripMenuItem.Click


        Dim バックアップファイル名 As String
        Dim ＲＡＭ書込データ(&H2000 - 1) As Byte
        Dim 引数の値 As Integer
        Dim ファイルstr As IO.FileStream
        Dim 選択登録番号入力 As String
        Dim 登録番号値 As Integer
        Dim FCnt As Integer
        Dim カレントスクロールバーＸ As Integer
        Dim カレントスクロールバーＹ As Integer
        Dim 読取リストオブジェクト As Integer
        Dim 比較ＷＫ As Integer
        Dim tmpstr As String
        Dim テンプ As Integer
        Dim マウスカーソル位置 As Point
        Dim point_s As Point
        Dim point_c As Point

        If マルチカート作成中 = 0 Then
            Exit Sub
        End If

        LIST_MSG("*** ＲＡＭカセットからＢＢＵファイルへの書込み ***")

        point_c = System.Windows.Forms.Control.MousePosition
        point_s = Me.ContextMenuStrip1.SourceControl.PointToClient(point_c)
        マウスカーソル位置 = System.Windows.Forms.Cursor.Position
        point_c = Me.PointToClient(マウスカーソル位置)

        カレントスクロールバーＸ = point_c.X
        カレントスクロールバーＹ = point_c.Y

        テンプ = Panel2.AutoScrollPosition.Y
        If テンプ < 0 Then
            テンプ = テンプ * -1
        End If
        カレントスクロールバーＹ += テンプ
        カレントスクロールバーＹ -= 4

        読取リストオブジェクト = (カレントスクロールバーＹ - 180 * 比率Ｙサイズ \ 100) \ 20

        System.Diagnostics.Debug.WriteLine(読取リストオブジェクト)

        tmpstr = 選択ファイル名(読取リストオブジェクト).Text

        LIST_MSG("*** ＮＥＳファイル名:" + tmpstr)
        If tmpstr = "" Then
            Exit Sub
        End If

        バックアップファイル名 = Mid(tmpstr, 1, tmpstr.Length - 3) + "BBU"

        '' ＲＡＭカセットの状態を読み込む
        ''   何か書き込まれている場合、それをユーザーに示す
        ''    取り出す番号の選択

        If オープンＳＷ = 0 Then
            LIST1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置を使用を終了出来ません"))
            System.Media.SystemSounds.Beep.Play()
            Exit Sub
        End If

        ＲＯＭバンク切替(&H5100, &H3, &H3)

        ＲＯＭバンク切替(&H5104, &H3, &H3)

        ＲＯＭバンク切替(&H5204, &H0, &H3)


        ＲＯＭバンク切替(&H5101, &H0, &H3)
        ＲＯＭバンク切替(&H5114, &H0, &H3)
        ＲＯＭバンク切替(&H5127, &H0, &H3)

        信号線値 = 11

        ＲＯＭバンク切替(&H5102, &H2, &H3)
        ＲＯＭバンク切替(&H5103, &H1, &H3)
        ＲＯＭバンク切替(&H5113, &H1, &H3)

        ' Before the slot scan, several bank registers are set with 信号線値 = 11 assigned partway
        ' through, so slot reads use this configuration.
        Dim 管理コードデータ() As Byte = {&H2A, &H53, &H41, &H56, &H5F, &H54, &H4F, &H4F, &H4C, &H2A}

        Dim ワーク２つ As Integer

        Dim ステータス表示 As String = ""
        Dim データ確認退避() As Byte = New Byte(&H2000 - 1) {}
        For ワーク２つ = 0 To 98
            登録番号値 = 121 - ワーク２つ
            ＲＯＭバンク切替(&H5114, 登録番号値 Or &H80, &H3)
            アドレス設定(&H8000)
            データ読取(データ確認退避, &H2000)

            Dim ret1 As Integer
            ret1 = MemComp(データ確認退避, 0, FFデータ, 0, &H2000)
            If (ret1 = 0) Then
                ステータス表示 = ステータス表示 + Format(ワーク２つ + 1, "0#") + "   "
            Else
                ステータス表示 = ステータス表示 + Format(ワーク２つ + 1, "0#") + " X "
            End If
            If ((ワーク２つ + 1) Mod 5) = 0 Then
                ステータス表示 += vbCrLf
            End If
        Next

        選択登録番号入力 = InputBox(ステータス表示 + vbCrLf + vbCrLf + "X付は何らかの書込があります" + vbCrLf + "取り出す番号を入力して下さい。終りは改行", "ＲＡＭから取り出す番号の選択", "1")
        If 選択登録番号入力 = "" Then
            Exit Sub
        End If
        FCnt = Integer.Parse(選択登録番号入力)

        登録番号値 = &H7A - FCnt Or &H80

        ' Clears the shared read buffer; the slot itself is read into WRKデータ.
        For ワーク２つ = 0 To &H2000 - 1
            読取データ(ワーク２つ) = &H0
        Next

        ＲＯＭバンク切替(&H5114, 登録番号値, &H3)
        マッパー番号_000_読取(WRKデータ, &H8000, &H2000, &H1, &H0, &H3, &HB, LIST1)


        比較ＷＫ = MemComp(WRKデータ, 0, FFデータ, 0, &H2000)
        ' An all-&HFF slot produces no file, so any existing BBU file is left as it is.
        If (比較ＷＫ = 0) Then
            LIST_MSG("読み取ったＲＡＭ領域には何も書かれていません")
            Exit Sub
        End If

        ''' ファイルへの書込作業
        ファイルstr = New System.IO.FileStream(バックアップファイル名, FileMode.Create, FileAccess.Write)
        ファイルstr.Write(WRKデータ, 0, &H2000)
        ファイルstr.Close()
        ' FileMode.Create replaced any existing BBU file with the 8K just read.
        LIST_MSG("読み取った電池バックアップデータを「" + バックアップファイル名 + "」に保存しました。")

    End Sub

    '******************************************************
    '   ＲＡＭのディスク保存情報をＦＤＳ，ＮＥＳファイルに反映
    '   （行のディスク各面 64K をカセットのＰＲＧから読み、.fds は面毎に戻し、.nes はＰＲＧに置く）
    '******************************************************
    Private Sub RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RAMのディスク保存情報をＦＤＳＮＥＳファイルに反映ToolStripMenuItem.Click

        Dim 読取リストオブジェクト As Integer
        Dim tmpstr As String
        Dim テンプ As Integer
        Dim point_c As Point
        Dim 登録番号値 As Integer
        Dim 開始ページ As Integer
        Dim 面数 As Integer
        Dim 位置 As Integer
        Dim i As Integer
        Dim ディスク() As Byte
        Dim ファイル() As Byte
        Dim ＦＤＳ As Boolean

        If マルチカート作成中 = 0 Then
            Exit Sub
        End If

        LIST_MSG("*** ＲＡＭのディスク保存情報をＦＤＳ，ＮＥＳファイルに反映 ***")

        ' メニューの５番目の項目なので、右クリックした行から 200 下になる
        point_c = Me.PointToClient(System.Windows.Forms.Cursor.Position)
        テンプ = Panel2.AutoScrollPosition.Y
        If テンプ < 0 Then
            テンプ = テンプ * -1
        End If
        読取リストオブジェクト = (point_c.Y + テンプ - 4 - 200 * 比率Ｙサイズ \ 100) \ 20

        ' Row index uses the 200 offset explained above, and the same scroll correction as the
        ' other handlers.
        tmpstr = 選択ファイル名(読取リストオブジェクト).Text

        LIST_MSG("*** ファイル名:" + tmpstr)
        If tmpstr = "" Then
            Exit Sub
        End If

        ファイル = System.IO.File.ReadAllBytes(tmpstr)
        ＦＤＳ = StrComp(System.IO.Path.GetExtension(tmpstr), ".fds", CompareMethod.Text) = 0
        ' For files not ending in .fds (compared case-insensitively), the mapper number is built
        ' from the iNES header: high nibble from byte 7, low nibble from the top of byte 6. It
        ' must equal 20. For example, byte 6 = &H40 and byte 7 = &H10 give &H10 Or &H4 = 20, which
        ' is accepted.
        If Not ＦＤＳ And ((ファイル(7) And &HF0) Or (ファイル(6) >> 4)) <> 20 Then
            MsgBox("「" + tmpstr + "」はディスクのファイルではありません")
            Exit Sub
        End If
        ' ディスクの面は ＭＭＣ５ の 8K ページで置かれる（マルチカート書込実行_R5）
        If マッパータイプ <> 5 Then
            MsgBox("ディスクの反映はマッパー５のＲＡＭカセットだけです")
            Exit Sub
        End If

        If オープンＳＷ = 0 Then
            LIST1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置を使用を終了出来ません"))
            System.Media.SystemSounds.Beep.Play()
            Exit Sub
        End If

        '' 登録番号は空でない行の順（マルチカート書込実行_R5 と同じ）
        登録番号値 = 0
        ' The registration number counts the non-empty rows above the clicked row. For example, if
        ' rows 0 and 2 are filled and row 1 is empty, clicking row 3 gives 2.
        For i = 0 To 読取リストオブジェクト - 1
            If 選択ファイル名(i).Text <> "" Then 登録番号値 += 1
        Next

        '' 最後のページの $6000 データから、その登録の開始ページとページ数
        Call ＭＭＣ５初期設定()
        信号線値 = 11
        ' Reads the last PRG page (for example, page 127 when FROM_PRGサイズ is 1 MB). Its directory
        ' holds 8 bytes per registration starting at &HE00, so registration 3 is at &HE18. Byte +2
        ' is the first page and byte +3 is the page count. Eight 8K pages make one 64K side, so a
        ' count of 16 means 2 sides.
        Call ＭＭＣ５ページ読取(&H5114, FROM_PRGサイズ \ 8192 - 1, &H8000)
        位置 = &HE00 + 登録番号値 * 8
        開始ページ = 読取データ(位置 + 2)
        面数 = 読取データ(位置 + 3) \ 8
        ' 読取データ(2) holds the number of registrations; the row's number must be below it and must
        ' have at least one side.
        If 登録番号値 >= 読取データ(2) Or 面数 = 0 Then
            MsgBox("ＲＡＭカセットにこの行のディスクがありません")
            Exit Sub
        End If

        ReDim ディスク(面数 * &H10000 - 1)
        ' Copies 面数×8 consecutive 8K pages, so side i ends up at offset i×&H10000 in ディスク.
        For i = 0 To 面数 * 8 - 1
            Call ＭＭＣ５ページ読取(&H5114, 開始ページ + i, &H8000)
            Call MemCopy2(読取データ, 0, ディスク, i * 8192, 8192)
        Next

        ' The cartridge has already been read by this point; answering No discards that data
        ' without changing the file.
        If MsgBox("「" + tmpstr + "」にＲＡＭのディスクの内容を反映しますか？", MsgBoxStyle.YesNo) = vbNo Then
            Exit Sub
        End If

        If ＦＤＳ Then
            ' ヘッダ（FDS 1A）付きならその後ろから面毎に 65500 バイト
            位置 = 0
            If MemComp(ファイル, 0, New Byte() {&H46, &H44, &H53, &H1A}, 0, 4) = 0 Then 位置 = 16
            For i = 0 To 面数 - 1
                ' Each 64K side in RAM is converted into a 65500-byte side in the file. For
                ' example, with a 16-byte header, side 1 starts at file offset 16 + 65500 = 65516.
                Call NES_TO_FDS_CVT(ディスク, i * &H10000, ファイル, 位置 + i * 65500)
            Next
        Else
            ' The .nes file must be at least 16 + 面数×65536 bytes long, because the sides are
            ' placed directly after the 16-byte header.
            Call MemCopy2(ディスク, 0, ファイル, 16, 面数 * &H10000)
        End If
        ' Overwrites the original file in place with the updated bytes.
        System.IO.File.WriteAllBytes(tmpstr, ファイル)
        LIST_MSG("ＲＡＭのディスクの内容を「" + tmpstr + "」に反映しました。")

    End Sub

    ' 行はコントロールが自分で描くので、パネルに描くものは無い
    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
    End Sub

    '******************************************************
    '   ＲＡＭ作成日時表示（カセットの$6000データの &H1FF0 から）
    '******************************************************
    Public Sub ＲＡＭ作成日時表示処理()
        Dim 作成日時(7) As Byte
        Dim 日時表示 As String = ""

        ' Reads the 8K $6000 area into 読取データ; the timestamp sits at offset &H1FF0 inside it.
        Call マッパー番号_000_読取(読取データ, &H6000, &H2000, 1, 0, 3, 15, LIST1)
        If オープンＳＷ = 0 Then Exit Sub
        Call MemCopy2(読取データ, &H1FF0, 作成日時, 0, 8)
        Call ＲＡＭ作成日時表示編集(作成日時, 日時表示)
        ＲＡＭ作成日時表示.Text = 日時表示
    End Sub

    ''' <summary>
    ''' The refresh button and the timestamp label both lead to the same re-read.
    ''' </summary>
    Private Sub ＲＡＭ取得_Click(sender As Object, e As EventArgs) Handles ＲＡＭ取得.Click, ＲＡＭ作成日時表示.Click
        Call ＲＡＭ作成日時表示処理()
    End Sub

    ''' <summary>
    ''' Prints each of bytes 0 to 6 as two nibbles, each nibble as a decimal number, with separators
    ''' giving "YYYY/MM/DD hh:mm:ss". Byte 7 is ignored. For example, &amp;H07 prints "07" and
    ''' &amp;H59 prints "59"; a nibble above 9 would print two digits.
    ''' </summary>
    Private Sub ＲＡＭ作成日時表示編集(ByVal B_REC() As Byte, ByRef S_REC As String)

        Dim 作業 As String

        作業 = B_REC(0) >> 4
        作業 &= B_REC(0) And &HF
        作業 &= B_REC(1) >> 4
        作業 &= B_REC(1) And &HF
        作業 += "/"
        作業 &= B_REC(2) >> 4
        作業 &= B_REC(2) And &HF
        作業 += "/"
        作業 &= B_REC(3) >> 4
        作業 &= B_REC(3) And &HF
        作業 += " "
        作業 &= B_REC(4) >> 4
        作業 &= B_REC(4) And &HF
        作業 += ":"
        作業 &= B_REC(5) >> 4
        作業 &= B_REC(5) And &HF
        作業 += ":"
        作業 &= B_REC(6) >> 4
        作業 &= B_REC(6) And &HF

        S_REC = 作業
    End Sub

    ''' <summary>
    ''' Packs the current time in the inverse form of ＲＡＭ作成日時表示編集, two digits per byte. Each
    ''' character And &amp;HF gives its digit, so "59" becomes (5 &lt;&lt; 4) Or 9 = &amp;H59. The
    ''' separators are skipped by position.
    ''' </summary>
    Private Sub ＲＡＭ作成日時圧縮編集()

        Dim 日時圧縮ワーク(8) As Byte
        Dim 日時編集ワーク As String

        日時編集ワーク = Format(Now(), "yyyy/MM/dd HH:mm:ss")
        ＲＡＭ作成日時表示.Text = 日時編集ワーク
        日時圧縮ワーク(0) = (Mid(日時編集ワーク, 1, 1) And &HF) << 4 Or (Mid(日時編集ワーク, 2, 1) And &HF)
        日時圧縮ワーク(1) = (Mid(日時編集ワーク, 3, 1) And &HF) << 4 Or (Mid(日時編集ワーク, 4, 1) And &HF)
        ' skip /
        日時圧縮ワーク(2) = (Mid(日時編集ワーク, 6, 1) And &HF) << 4 Or (Mid(日時編集ワーク, 7, 1) And &HF)
        ' skip /
        日時圧縮ワーク(3) = (Mid(日時編集ワーク, 9, 1) And &HF) << 4 Or (Mid(日時編集ワーク, 10, 1) And &HF)
        ' skip スペース
        日時圧縮ワーク(4) = (Mid(日時編集ワーク, 12, 1) And &HF) << 4 Or (Mid(日時編集ワーク, 13, 1) And &HF)
        ' skip :
        日時圧縮ワーク(5) = (Mid(日時編集ワーク, 15, 1) And &HF) << 4 Or (Mid(日時編集ワーク, 16, 1) And &HF)
        ' skip :
        日時圧縮ワーク(6) = (Mid(日時編集ワーク, 18, 1) And &HF) << 4 Or (Mid(日時編集ワーク, 19, 1) And &HF)

        ' Copies 8 bytes, so byte 7 stays 0; &H1FF0 is the same offset that ＲＡＭ作成日時表示処理 reads
        ' from.
        MemCopy2(日時圧縮ワーク, 0, Address6000Data, &H1FF0, 8)

    End Sub

End Class
