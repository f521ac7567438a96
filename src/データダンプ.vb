' A Windows Forms dialog that drives cartridge reads and writes through mapper-specific routines
' defined elsewhere, lists their output, shows hex dumps, and saves or reloads a shared data
' buffer. The Load handler fills the mapper list and picks defaults from global state, and the
' radio-button handlers store the PRG/CHR choice and a size factor in fields. The display button
' later uses those fields to choose a routine and its bank count. The save, detailed-dump and
' checksum actions all work on the module-level 読取データ buffer and its length 出力サイズ, which the
' file-load button refills.
Imports System.IO

Public Class データダンプ
    ''' <summary>
    ''' Copy of Module1.ダンプ区分 taken at load; it decides whether the PRG or the CHR data is listed
    ''' when the form opens.
    ''' </summary>
    Dim 保存ダンプ区分 As Integer
    ''' <summary>
    ''' Scratch buffer of 8,388,608 bytes (indices 0 to 8388607) handed to most read routines in the
    ''' display handler.
    ''' </summary>
    Dim TMPデータ(8388607) As Byte
    ''' <summary>
    ''' 0 for PRG reads and 1 for CHR reads; the display handler picks its branch by this value.
    ''' </summary>
    Dim PRG_CHR区分 As Integer
    ''' <summary>
    ''' Size factor of 1, 2, 4 or 8, set by the size radio buttons; it stays 0 if none of them is
    ''' ever checked, and the bank counts derived from it are then 0.
    ''' </summary>
    Dim ＲＯＭサイズ As Integer
    ''' <summary>
    ''' Reset to 0 by the display handler before any action except the two write-protect entries.
    ''' </summary>
    Dim RAM_GET_CVT_SW As Integer = 0

    '****************************************************************************************************
    '*	処理名	:ロード処理
    '*	機能	:ロード時処理
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub データダンプ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        保存ダンプ区分 = Module1.ダンプ区分

        マッパー番号選択.Items.Add("マッパー０")
        マッパー番号選択.Items.Add("マッパー１")
        マッパー番号選択.Items.Add("マッパー１(16K)")
        マッパー番号選択.Items.Add("マッパー１(32K)")
        マッパー番号選択.Items.Add("マッパー２")
        マッパー番号選択.Items.Add("マッパー３")
        マッパー番号選択.Items.Add("マッパー４")
        マッパー番号選択.Items.Add("マッパー５")
        マッパー番号選択.Items.Add("マッパー２５")
        マッパー番号選択.Items.Add("マッパー６６")
        マッパー番号選択.Items.Add("マッパー８７")
        マッパー番号選択.Items.Add("ＲＡＭ６０００")
        マッパー番号選択.Items.Add("ＲＡＭ６０００(マッパー１)")
        マッパー番号選択.Items.Add("ＲＡＭ６０００(マッパー４)")
        マッパー番号選択.Items.Add("ＲＡＭ６０００(マッパー５)")
        マッパー番号選択.Items.Add("４Ｍ設定")
        マッパー番号選択.Items.Add("テスト")
        マッパー番号選択.Items.Add("PRG書込禁止")
        マッパー番号選択.Items.Add("CHR書込禁止")
        マッパー番号選択.Items.Add("書込み(マッパー５)")
        マッパー番号選択.SelectedIndex = 0

        ' These checks run in order, so when the RAM cassette text holds more than one mapper
        ' name, the last match wins. Text such as "ＲＡＭ６０００(マッパー１)" also matches here because InStr
        ' looks for a substring.
        If InStr(メイン_HDL.RAMカセット選択入力.Text, "マッパー１") <> 0 Then
            マッパー番号選択.Text = "マッパー１"
        End If

        If InStr(メイン_HDL.RAMカセット選択入力.Text, "マッパー４") <> 0 Then
            マッパー番号選択.Text = "マッパー４"
        End If

        If InStr(メイン_HDL.RAMカセット選択入力.Text, "マッパー５") <> 0 Then
            マッパー番号選択.Text = "マッパー５"
        End If

        ' Checking a size button raises its CheckedChanged handler, which sets ＲＯＭサイズ. For
        ' example, FROM_PRGサイズ = 262144 (1024 * 256) checks サイズ２Ｍ, so ＲＯＭサイズ becomes 2. A size
        ' outside these four leaves every button as it was.
        If FROM_PRGサイズ = 1024 * 128 Then
            サイズ１Ｍ.Checked = True
        End If

        If FROM_PRGサイズ = 1024 * 256 Then
            サイズ２Ｍ.Checked = True
        End If

        If FROM_PRGサイズ = 1024 * 512 Then
            サイズ４Ｍ.Checked = True
        End If

        If FROM_PRGサイズ = 1024 * 1024 Then
            サイズ８Ｍ.Checked = True
        End If

        ' A value other than 0 or 1 opens the form with an empty list.
        If 保存ダンプ区分 = 0 Then
            NESファイルダンプ(PRGデータ, PRGサイズ, ListView1)
        ElseIf 保存ダンプ区分 = 1 Then
            NESファイルダンプ(CHRデータ, CHRサイズ, ListView1)
        Else
        End If

    End Sub

    '****************************************************************************************************
    '*	処理名	:表示ボタンの処理
    '*	機能	:指定ROM書込内容を表示
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub 表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 表示.Click
        ' Holds the same 3 that the other calls pass as a literal; it is used only by the RAM6000
        ' mapper-1 sequence.
        Dim ROMマッパー設定SW As Integer = 3

        ' The two write-protect entries only set the global PrgSkip or ChrSkip flag and return.
        ' Nothing in this form sets either flag back to 0.
        If マッパー番号選択.Text = "PRG書込禁止" Then
            PrgSkip = 1
            MsgBox("PRG書込禁止状態設定完了")
            Exit Sub
        End If
        If マッパー番号選択.Text = "CHR書込禁止" Then
            ChrSkip = 1
            MsgBox("CHR書込禁止状態設定完了")
            Exit Sub
        End If
        RAM_GET_CVT_SW = 0
        ' A step-by-step test: each group of bank writes is followed by a read of 8192 bytes
        ' starting at offset 24576 (1024 * 24), and then a message box. Each read therefore shows
        ' the effect of the writes that came before it, and each message box pauses until it is
        ' dismissed.
        If マッパー番号選択.Text = "テスト" Then
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            MsgBox("何もしない")

            ＲＯＭバンク切替(&HFFFF, &H0, 3)
            ＲＯＭバンク切替(&HFFFF, &H0, 3)
            ＲＯＭバンク切替(&HFFFF, &H0, 3)
            ＲＯＭバンク切替(&HFFFF, &H0, 3)
            ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, 3)
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            MsgBox("FFFF 00 書込み後")


            ＲＯＭバンク切替(&H9FFF, &H80, 3)
            ＲＯＭバンク切替(&HBFFF, &H80, 3)
            ＲＯＭバンク切替(&HDFFF, &H80, 3)
            ＲＯＭバンク切替(&HFFFF, &H80, 3)
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            MsgBox("クリア後")


            ＲＯＭマッパー１_バンク切替(&H9FFF, &HC, 3)
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            MsgBox("モード書込み後")

            ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            MsgBox("BFFF 00 書込み後")

            ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            MsgBox("DFFF 00 書込み後")

            ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, 3)
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            MsgBox("FFFF 00 書込み後")


            ＲＯＭマッパー１_バンク切替(&HBFFF, &H10, 3)
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            MsgBox("BFFF 10 書込み後")

            ＲＯＭマッパー１_バンク切替(&HDFFF, &H10, 3)
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            MsgBox("DFFF 10 書込み後")

            ＲＯＭマッパー１_バンク切替(&HFFFF, &H1, 3)
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            MsgBox("FFFF 01 書込み後")

            Exit Sub
        End If
        ' Reads only the 8K window at offset 24576 into TMPデータ, with no bank writes first.
        If マッパー番号選択.Text = "ＲＡＭ６０００" Then
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, 15, ListView1)
            Exit Sub
        End If
        ' Runs a fixed register sequence and then picks its last three writes by FROM_PRGサイズ.
        ' 524288 (1024 * 512) takes the first set of values, and any other size takes the second
        ' set.
        If マッパー番号選択.Text = "４Ｍ設定" Then
            ＲＯＭバンク切替(&H9FFF, &H80, 3)
            ＲＯＭバンク切替(&HBFFF, &H80, 3)
            ＲＯＭバンク切替(&HDFFF, &H80, 3)
            ＲＯＭバンク切替(&HFFFF, &H80, 3)

            ＲＯＭマッパー１_バンク切替(&H9FFF, &H1D, 3)
            ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
            ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
            ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, 3)

            If FROM_PRGサイズ = 1024 * 512 Then
                ＲＯＭマッパー１_バンク切替(&HBFFF, &H10, 3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, &H10, 3)
                ＲＯＭマッパー１_バンク切替(&HFFFF, &HE, 3)
            Else
                ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
                ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, 3)

            End If

            MsgBox("終了しました")

            Exit Sub
        End If
        ' Writes a fixed sequence of values through the two bank-switch routines, then reads the
        ' 8K window into WRKデータ instead of TMPデータ.
        If マッパー番号選択.Text = "ＲＡＭ６０００(マッパー１)" Then
            ＲＯＭバンク切替(&HBFFF, &H80, ROMマッパー設定SW)      'モード設定
            ＲＯＭバンク切替(&HDFFF, &H80, ROMマッパー設定SW)      'モード設定
            ＲＯＭバンク切替(&HFFFF, &H80, ROMマッパー設定SW)      'モード設定
            ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, ROMマッパー設定SW)     'CHR書込バンク
            ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, ROMマッパー設定SW)     'CHR書込バンク
            ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, ROMマッパー設定SW)    'PRG書込バンク
            ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, ROMマッパー設定SW)     'CHR書込バンク
            ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, ROMマッパー設定SW)     'CHR書込バンク
            ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, ROMマッパー設定SW)     'PRG書込バンク
            マッパー番号_000_読取(WRKデータ, 1024 * 24, 1024 * 8, 1, 0, 3, &HF, ListView1)
            Exit Sub
        End If
        ' One write to &HA001, then the same 8K window read into TMPデータ.
        If マッパー番号選択.Text = "ＲＡＭ６０００(マッパー４)" Then
            ＲＯＭバンク切替(&HA001, &H80, 3)
            マッパー番号_000_読取(TMPデータ, 1024 * 24, 1024 * 8, 1, 0, 3, &HF, ListView1)
            Exit Sub
        End If
        ' PRG reads. The arguments are buffer, start offset, bank size, bank count, the PRG/CHR
        ' flag 0, 3, and 11. The bank count grows with ＲＯＭサイズ: for mapper 1 with ＲＯＭサイズ = 2, that
        ' gives 8 * 2 = 16 banks of 16K, which is 256K. This matches the FROM_PRGサイズ of 1024 * 256
        ' that checks サイズ２Ｍ at load.
        If PRG_CHR区分 = 0 Then
            ' Mapper 0 reads a single 32K bank starting at offset 32768.
            If マッパー番号選択.Text = "マッパー０" Then
                マッパー番号_000_読取(TMPデータ, 1024 * 32, 1024 * 32, 1, 0, 3, 11, ListView1)
                Exit Sub
            End If
            If マッパー番号選択.Text = "マッパー１" Then
                マッパー番号_001_16_読取(TMPデータ, 1024 * 32, 1024 * 16, 8 * ＲＯＭサイズ, 0, 3, 11, ListView1)
                Exit Sub
            End If
            If マッパー番号選択.Text = "マッパー１(16K)" Then
                マッパー番号_001_16_読取(TMPデータ, 1024 * 32, 1024 * 16, 8 * ＲＯＭサイズ, 0, 3, 11, ListView1)
                Exit Sub
            End If
            If マッパー番号選択.Text = "マッパー１(32K)" Then
                マッパー番号_001_32_読取(TMPデータ, 1024 * 32, 1024 * 32, 8 * ＲＯＭサイズ, 0, 3, 11, ListView1)
                Exit Sub
            End If
            ' Mapper 4 starts at offset 40960 (1024 * 40) with 8K banks. With ＲＯＭサイズ = 4, that
            ' gives 64 banks, which is 512K.
            If マッパー番号選択.Text = "マッパー４" Then
                マッパー番号_004_読取(TMPデータ, 1024 * 40, 1024 * 8, 16 * ＲＯＭサイズ, 0, 3, 11, ListView1)
                Exit Sub
            End If
            If マッパー番号選択.Text = "マッパー５" Then
                マッパー番号_005_読取(TMPデータ, 1024 * 32, 1024 * 8, 16 * ＲＯＭサイズ, 0, 3, 11, ListView1)
                Exit Sub
            End If
            If マッパー番号選択.Text = "マッパー２５" Then
                マッパー番号_025_読取(TMPデータ, 1024 * 32, 1024 * 8, 16 * ＲＯＭサイズ, 0, 3, 11, ListView1)
                Exit Sub
            End If
        End If
        ' CHR reads pass flag 1, start offset 0 and 13 as the last number. Bank size and count
        ' differ by mapper. Mapper 1 reads 32 * ＲＯＭサイズ banks of 4K, so ＲＯＭサイズ = 1 gives 128K.
        ' Mapper 25 reads 128 * ＲＯＭサイズ banks of 1K, so ＲＯＭサイズ = 1 also gives 128K.
        If PRG_CHR区分 = 1 Then
            If マッパー番号選択.Text = "マッパー０" Then
                マッパー番号_000_読取(TMPデータ, 0, 1024 * 8, 1, 1, 3, 13, ListView1)
                Exit Sub
            End If
            If マッパー番号選択.Text = "マッパー１" Then
                マッパー番号_001_16_読取(TMPデータ, 0, 1024 * 4, 32 * ＲＯＭサイズ, 1, 3, 13, ListView1)
                Exit Sub
            End If
            If マッパー番号選択.Text = "マッパー１(16K)" Then
                マッパー番号_001_16_読取(TMPデータ, 0, 1024 * 4, 32 * ＲＯＭサイズ, 1, 3, 13, ListView1)
                Exit Sub
            End If
            ' All three mapper-1 entries use the same 4K-bank routine for CHR.
            If マッパー番号選択.Text = "マッパー１(32K)" Then
                マッパー番号_001_16_読取(TMPデータ, 0, 1024 * 4, 32 * ＲＯＭサイズ, 1, 3, 13, ListView1)
                Exit Sub
            End If
            If マッパー番号選択.Text = "マッパー４" Then
                マッパー番号_004_読取(TMPデータ, 0, 1024 * 4, 128 * ＲＯＭサイズ, 1, 3, 13, ListView1)
                Exit Sub
            End If
            If マッパー番号選択.Text = "マッパー５" Then
                マッパー番号_005_読取(TMPデータ, 0, 1024 * 8, 16 * ＲＯＭサイズ, 1, 3, 13, ListView1)
                Exit Sub
            End If
            If マッパー番号選択.Text = "マッパー２５" Then
                マッパー番号_025_読取(TMPデータ, 0, 1024 * 1, 128 * ＲＯＭサイズ, 1, 3, 13, ListView1)
                Exit Sub
            End If
        End If
        ' The PRG and CHR branches return only for their own mapper names, so this entry always
        ' reaches this point. After the register writes and the WRK read, it also sets the address
        ' to 24576 and reads 8192 bytes into 読取データ.
        If マッパー番号選択.Text = "ＲＡＭ６０００(マッパー５)" Then
            ＲＯＭバンク切替(&H5203, &H0, 3)
            ＲＯＭバンク切替(&H5204, &H0, 3)
            ＲＯＭバンク切替(&H5205, &H0, 3)
            ＲＯＭバンク切替(&H5206, &H0, 3)
            ＲＯＭバンク切替(&H5113, &H40, 3)
            ＲＯＭバンク切替(&H5102, &H2, 3)
            ＲＯＭバンク切替(&H5103, &H1, 3)

            ＲＯＭバンク切替(&H5116, &HFE, 3)
            ＲＯＭバンク切替(&H5114, &HE0, 3)
            ＲＯＭバンク切替(&H5115, &HE1, 3)

            マッパー番号_000_読取(WRKデータ, 1024 * 24, 1024 * 8, 1, 0, 3, &HF, ListView1)

            アドレス設定(1024 * 24)
            データ読取(読取データ, 1024 * 8)
        End If
        ' DT has indices 0 to 8192. Only the first two bytes are set and the rest stay zero, and
        ' 8192 bytes from index 0 are passed to カセット書込.
        If マッパー番号選択.Text = "書込み(マッパー５)" Then
            Dim DT(8192) As Byte
            DT(0) = &HAA
            DT(1) = &HBB

            ＲＯＭバンク切替(&H5203, &H0, 3)
            ＲＯＭバンク切替(&H5204, &H0, 3)
            ＲＯＭバンク切替(&H5205, &H0, 3)
            ＲＯＭバンク切替(&H5206, &H0, 3)
            ＲＯＭバンク切替(&H5113, &H40, 3)
            ＲＯＭバンク切替(&H5102, &H2, 3)
            ＲＯＭバンク切替(&H5103, &H1, 3)

            カセット書込(DT, 0, 1024 * 8, 3, &HF)

        End If
    End Sub

    '****************************************************************************************************
    '*	処理名	:クリアボタンの処理
    '*	機能	:リストをクリア
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles クリア.Click
        ' Clears only the main list; the detail dump list and the data buffers are left as they
        ' are.
        ListView1.Items.Clear()
    End Sub

    '****************************************************************************************************
    '*	処理名	:保存ボタンの処理
    '*	機能	:ファイル保存
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub 保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存.Click
        Dim FSwriter As System.IO.FileStream
        ' A 出力サイズ of 0 means no data has been read or loaded yet, so there is nothing to save.
        If 出力サイズ = 0 Then
            MsgBox("保存するデータが作成されていません")
            Exit Sub
        End If

        If Trim(保存ファイル名入力.Text) = "" Then
            MsgBox("保存ファイル名を指定してください")
            Exit Sub
        End If
        Dim itm As ListViewItem
        itm = New ListViewItem("読取データをファイルに出力します")
        ListView1.Items.Add(itm)
        ListView1.EnsureVisible(ListView1.Items.Count - 1)
        ' Lets the form repaint so the status line appears before the file write, which may take a
        ' moment.
        My.Application.DoEvents()

        Try

            If True Then

                ' FileMode.Create replaces any existing file of that name. The first file holds
                ' only the raw bytes.
                FSwriter = New FileStream(Trim(保存ファイル名入力.Text), FileMode.Create, FileAccess.Write)
                FSwriter.Write(読取データ, 0, 出力サイズ)
                FSwriter.Close()
                FSwriter.Dispose()

                ' The second file has the same name plus ".NES". It holds a fixed 16-byte header
                ' followed by the same 出力サイズ bytes.
                Dim fsrd As System.IO.FileStream = New System.IO.FileStream(Trim(保存ファイル名入力.Text) & ".NES", System.IO.FileMode.Create, System.IO.FileAccess.Write)

                Dim byt() As Byte = {&H4E, &H45, &H53, &H1A, &H40, &H0, &H51, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
                fsrd.Write(byt, 0, 16)
                fsrd.Write(読取データ, 0, 出力サイズ)
                fsrd.Close()
                fsrd.Dispose()

                ' Integer division gives whole kilobytes: an 出力サイズ of 262144 reports 256.
                itm = New ListViewItem("ファイルの出力が完了しました　サイズ:" & CStr(出力サイズ \ 1024) & "Kバイト")
                ListView1.Items.Add(itm)
                ListView1.EnsureVisible(ListView1.Items.Count - 1)

            End If

        Catch
            ' Any exception from either file lands here. If the raw file was written and only the
            ' .NES file fails, the raw file stays on disk.
            Dim itm1 As ListViewItem
            itm1 = New ListViewItem(保存ファイル名入力.Text & " に書き込みできません")
            ListView1.Items.Add(itm1)
            itm1 = New ListViewItem("ドライブ名、フォルダー名が無い場合、" & vbCrLf & "あるいはファイル名に無効な文字が指定されています")
            ListView1.Items.Add(itm1)
            itm1 = New ListViewItem(" あるいはファイル名に無効な文字が指定されています")
            ListView1.Items.Add(itm1)
            ListView1.EnsureVisible(ListView1.Items.Count - 1)

        End Try
    End Sub

    '****************************************************************************************************
    '*	処理名	:詳細表示ボタンの処理
    '*	機能	:ダンプ表示
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub 詳細表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 詳細表示.Click
        ' An empty address becomes 0; the integer is converted to the text "0".
        If ダンプアドレス入力.Text = "" Then
            ダンプアドレス入力.Text = 0
        End If

        Try
            ' Prefixing "&H" makes CInt read the text as hexadecimal, so "1F0" means 496. Text
            ' that is not hex throws and is reported below. The length field is not trimmed, and
            ' an empty length field also throws here.
            Dim ADDRETMP As Integer = CInt("&H" & Trim(ダンプアドレス入力.Text))
            ' The value returned by ダンプ表示 is written back in hex as the new address, so pressing
            ' again continues from that address.
            ADDRETMP = ダンプ表示(読取データ, ADDRETMP, CInt("&H" & ダンプ長入力.Text), ListView2)
            ダンプアドレス入力.Text = Hex(ADDRETMP)
        Catch
            MsgBox("ダンプアドレスが無効です")
        End Try

    End Sub

    '****************************************************************************************************
    '*	処理名	:詳細クリア
    '*	機能	:詳細リストをクリア
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub 詳細クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 詳細クリア.Click
        ListView2.Items.Clear()
    End Sub

    '****************************************************************************************************
    '*	処理名	:リストコピー
    '*	機能	:リストをカーソルで選択されたところまでコピー
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピー.Click
        リストコピー(ListView1)
    End Sub
    '****************************************************************************************************
    '*	処理名	:リストコピー
    '*	機能	:リストをカーソルで選択されたところまでコピー
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub 詳細コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 詳細コピー.Click
        リストコピー(ListView2)
    End Sub

    '****************************************************************************************************
    '*	処理名	:Enter入力
    '*	機能	:ダンプ表示
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub ダンプアドレス入力_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ダンプアドレス入力.KeyDown
        ' Does the same as the detailed-dump button, triggered by Enter in the address box.
        If e.KeyValue = Keys.Enter Then

            Try

                If ダンプアドレス入力.Text = "" Then
                    ダンプアドレス入力.Text = 0
                End If

                Dim ADDRETMP As Integer = CInt("&H" & Trim(ダンプアドレス入力.Text))
                ADDRETMP = ダンプ表示(読取データ, ADDRETMP, CInt("&H" & ダンプ長入力.Text), ListView2)
                ダンプアドレス入力.Text = Hex(ADDRETMP)

            Catch
                MsgBox("ダンプアドレスが無効です")
            End Try

        End If
    End Sub

    '****************************************************************************************************
    '*	処理名	:PRG読取りボタンの処理
    '*	機能	:PRG/CHR区分を設定
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub PRG読取ボタン_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRG読取ボタン.CheckedChanged
        ' Fires whenever the button's checked state changes, whether it turns on or off.
        PRG_CHR区分 = 0
    End Sub

    '****************************************************************************************************
    '*	処理名	:CHR読取りボタンの処理
    '*	機能	:PRG/CHR区分を設定
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub CHR読取ボタン_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHR読取ボタン.CheckedChanged
        PRG_CHR区分 = 1
    End Sub

    '****************************************************************************************************
    '*	処理名	:サイズ１Ｍの処理
    '*	機能	:サイズ区分を設定
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub サイズ１Ｍ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles サイズ１Ｍ.CheckedChanged
        ＲＯＭサイズ = 1
    End Sub

    '****************************************************************************************************
    '*	処理名	:サイズ２Ｍの処理
    '*	機能	:サイズ区分を設定
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub サイズ２Ｍ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles サイズ２Ｍ.CheckedChanged
        ＲＯＭサイズ = 2
    End Sub

    '****************************************************************************************************
    '*	処理名	:サイズ４Ｍの処理
    '*	機能	:サイズ区分を設定
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub サイズ４Ｍ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles サイズ４Ｍ.CheckedChanged
        ＲＯＭサイズ = 4
    End Sub

    '****************************************************************************************************
    '*	処理名	:サイズ８Ｍの処理
    '*	機能	:サイズ区分を設定
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub サイズ８Ｍ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles サイズ８Ｍ.CheckedChanged
        ＲＯＭサイズ = 8
    End Sub

    '****************************************************************************************************
    '*	処理名	:読込ボタンの処理
    '*	機能	:ファイルを読込みサムを表示
    '*	備考	:
    '*	資料	:
    '****************************************************************************************************
    Private Sub 読込ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込ボタン.Click
        ' Holds one row of text for the list.
        Dim out1 As String()

        ' Exits early with a message when the named file does not exist.
        If System.IO.File.Exists(保存ファイル名入力.Text) = False Then
            MsgBox(保存ファイル名入力.Text & " がありません")
            Exit Sub
        End If

        Dim FSreader As System.IO.FileStream

        ' Reads at most 1 MB (1048576 bytes) into 読取データ, which must hold at least that many bytes.
        ' The count actually read becomes 出力サイズ, which the save and dump actions use.
        FSreader = New FileStream(Trim(保存ファイル名入力.Text), FileMode.Open, FileAccess.Read)
        出力サイズ = FSreader.Read(読取データ, 0, 1024 * 1024)
        ' Zeroes the rest of the 1 MB so that bytes from an earlier, longer read do not appear in
        ' the sums.
        Array.Clear(読取データ, 出力サイズ, 1024 * 1024 - 出力サイズ)
        FSreader.Close()
        FSreader.Dispose()

        out1 = New String() {"ADRESS +0 +1 +2 +3 +4 +5 +6 +7  +8 +9 +A +B +C +D +E +F  :SUM"}
        ListView1.Items.Add(New ListViewItem(out1))

        Dim TARGETADDRESS As Integer
        Dim ADDRESS As Integer
        Dim j As Integer
        Dim SUM As Integer

        ' ADDRESS runs from 0 to 1044480 in steps of 4096, which is 256 passes. Each pass lists
        ' the sum line for one 4K block, and TARGETADDRESS advances by the same step.
        For ADDRESS = 0 To 0 + 1024 * 1020 Step 1024 * 4
            サム表示(読取データ, ADDRESS, TARGETADDRESS, 表示内容)
            out1 = New String() {表示内容}
            ListView1.Items.Add(New ListViewItem(out1))
            ' Takes the two hex characters at column 60 of the row just added and adds their value
            ' to SUM; the "&H" text is converted to a number implicitly.
            SUM = SUM + ("&H" & Mid(ListView1.Items(ListView1.Items.Count - 1).SubItems(0).Text, 60, 2))
            TARGETADDRESS = TARGETADDRESS + 1024 * 4
            ' The listed values are exactly the j where j Mod 16 = 15. So after every 16 blocks
            ' (64K), a subtotal line shows the last two hex digits of SUM, and SUM restarts. For
            ' example, a SUM of &H1A3 prints "A3", which gives 16 subtotals over the full 1 MB.
            If j = 15 Or j = 31 Or j = 47 Or j = 63 Or j = 79 Or j = 95 Or j = 111 Or j = 127 Or j = 143 Or j = 159 Or j = 175 Or j = 191 Or j = 207 Or j = 223 Or j = 239 Or j = 255 Then
                ListView1.Items.Add(New ListViewItem("                                                         : ** " & Strings.Right(Hex(SUM), 2)))
                SUM = 0
            End If
            j = j + 1
        Next
    End Sub

    Private Sub 読込ボタン_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles 読込ボタン.ControlRemoved

    End Sub

    ''' <summary>
    ''' Puts the first dropped file path into the file-name box, for both saving and loading.
    ''' </summary>
    Private Sub 保存ファイル名入力_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles 保存ファイル名入力.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
        sender.text = e.Data.GetData(DataFormats.FileDrop)(0)
    End Sub

    ''' <summary>
    ''' Setting the Copy effect here lets the drop happen for file drags.
    ''' </summary>
    Private Sub 保存ファイル名入力_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles 保存ファイル名入力.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Shows the ＳＡＶ表示 form without waiting for it to close.
    ''' </summary>
    Private Sub ＳＡＶ表示ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ＳＡＶ表示.Show()
    End Sub

    ''' <summary>
    ''' Opens a new DSkGetLst window on each click, without waiting for it to close.
    ''' </summary>
    Private Sub FDS作成ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FDS作成ボタン.Click
        Dim byt() As Byte = {&H46, &H44, &H53, &H1A, &H1, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

        Dim D1 As New DSkGetLst
        D1.Show()
    End Sub
End Class
