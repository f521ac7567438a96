' Reads cartridge contents bank by bank through the USB device for several bank-switching schemes,
' lists each block as a checksum row in a ListView, and copies the raw bytes into the shared
' buffer 読取データ, with 出力サイズ counting the bytes held. Each reader resets 出力サイズ to zero, so a new
' read replaces the previous one. Every reader keeps the same order: check オープンＳＷ, add the header
' row, write the initial bank registers, then for each bank select it, set 信号線値, set the address,
' read, list rows, add a subtotal row at fixed bank numbers, and copy the bytes out. NESファイルダンプ
' lists an already loaded buffer the same way, ダンプ表示 writes a plain hex dump, サウンド出力 plays an
' embedded wave resource, and リストコピー puts the list text on the clipboard.
Partial Module Module1



    ''' <summary>
    ''' Reads 回数 banks of 読取サイズ bytes each, one bank per pass. 区分 0 switches the bank through
    ''' register &amp;HFFFF, and 区分 1 switches it through &amp;HBFFF. Bytes land in 読取データ back to
    ''' back, so 読取データ must hold 回数 × 読取サイズ bytes.
    ''' </summary>
    Public Sub マッパー番号_001_16_読取(ByVal データ() As Byte, ByVal アドレス As Integer, ByVal 読取サイズ As Integer, ByVal 回数 As Integer, ByVal 区分 As Integer, ByVal フラグ１ As Integer, ByVal フラグ２ As Integer, ByVal listview1 As ListView)
        Dim 送信データ(64) As Byte
        Dim ROMデータ(4096) As Byte
        Dim リスト1 As ListViewItem
        Dim サムセグメント As Integer
        Dim サム値 As Integer
        Dim 出力フラグ As Integer
        Dim 増分 As Integer
        Dim バンク As Integer
        Dim セグメント As Integer

        ' The check comes before any list output, so an unopened device leaves the ListView
        ' unchanged.
        If オープンＳＷ = 0 Then
            MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
            Exit Sub
        End If
        'ヘッダ部
        リスト1 = New ListViewItem(New String() {"ADRESS +0 +1 +2 +3 +4 +5 +6 +7  +8 +9 +A +B +C +D +E +F  :SUM"})
        listview1.Items.Add(リスト1)
        'カートリッジ初期化
        ＲＯＭバンク切替(&H9FFF, &H80, フラグ１)
        ＲＯＭバンク切替(&HBFFF, &H80, フラグ１)
        ＲＯＭバンク切替(&HDFFF, &H80, フラグ１)
        ＲＯＭバンク切替(&HFFFF, &H80, フラグ１)
        ＲＯＭマッパー１_バンク切替(&H9FFF, &HF, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, フラグ１)
        ＲＯＭマッパー１_バンク切替(&H9FFF, &H1C, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, フラグ１)
        出力サイズ = 0
        セグメント = 0
        サム値 = 0
        ' Both branches set 1, so every bank number from 0 to 回数 - 1 is visited.
        If 区分 = 0 Then
            増分 = 1
        Else
            増分 = 1
        End If
        ' 出力サイズ, セグメント and サム値 carry over between passes, so the display address and the subtotal
        ' keep running across banks.
        For バンク = 0 To 回数 - 1 Step 増分
            '待機フラグクリア
            カメレオン入出力ポート設定(&HFE)
            カメレオン制御ポート設定(PRG_READ_L)
            If 区分 = 0 Then
                ' With 16 or more banks, the upper registers get the group of 16. For example,
                ' bank 35 gives 35 \ 16 = 2 and 2 × &H10 = &H20.
                If 回数 >= 16 Then
                    ＲＯＭマッパー１_バンク切替(&HBFFF, (バンク \ 16) * &H10, フラグ１)
                    ＲＯＭマッパー１_バンク切替(&HDFFF, (バンク \ 16) * &H10, フラグ１)
                End If
                ＲＯＭマッパー１_バンク切替(&HFFFF, バンク, フラグ１)
                信号線値 = IndexB
            Else
                ＲＯＭマッパー１_バンク切替(&HBFFF, バンク, フラグ１)
                信号線値 = SFC_RAM_W_LO
            End If
            アドレス設定(アドレス)
            データ読取(データ, 読取サイズ)
            ' Makes one row per 4096 bytes at offsets 0, 4096, 8192 and 12288, which is four rows
            ' for a 16384-byte read. The Exit For below stops after the first row when 読取サイズ is
            ' 4096 or less.
            For サムセグメント = 0 To 3 * 4096 Step 4096
                サム表示(データ, サムセグメント, セグメント, 表示内容)
                リスト1 = New ListViewItem(New String() {表示内容})
                ' サム表示 fills the shared 表示内容, which becomes the new row, and セグメント is the address
                ' shown on that row.
                listview1.Items.Add(リスト1)
                サム値 = サム値 + ("&H" & Mid(listview1.Items(listview1.Items.Count - 1).SubItems(0).Text, 60, 2))
                セグメント = セグメント + 4096
                If 読取サイズ <= 1 * 4096 Then
                    Exit For
                End If
            Next サムセグメント
            If 区分 = 0 Then
                ' For 区分 0, a subtotal row follows every fourth bank (3, 7, … 63). Right(Hex(サム値),
                ' 2) keeps only the low byte, so a sum of &H1A3 prints as "A3", and the sum then
                ' restarts from zero.
                If バンク = 3 Or バンク = 7 Or バンク = 11 Or バンク = 15 Or バンク = 19 Or バンク = 23 Or バンク = 27 Or バンク = 31 Or バンク = 35 Or バンク = 39 Or バンク = 43 Or バンク = 47 Or バンク = 51 Or バンク = 55 Or バンク = 59 Or バンク = 63 Then
                    listview1.Items.Add(New ListViewItem("                                                         : ** " & Right(Hex(サム値), 2)))
                    サム値 = 0
                End If
            End If
            If 区分 = 1 Then
                ' For 区分 1, subtotals come every 16 banks instead.
                If バンク = 15 Or バンク = 31 Or バンク = 47 Or バンク = 63 Then
                    listview1.Items.Add(New ListViewItem("                                                         : ** " & Right(Hex(サム値), 2)))
                    サム値 = 0
                End If
            End If
            'ファイル出力フラグの設定
            For 出力フラグ = 0 To 読取サイズ - 1
                読取データ(出力サイズ + 出力フラグ) = データ(出力フラグ)
            Next 出力フラグ
            出力サイズ = 出力サイズ + 読取サイズ
        Next バンク
        'フッダ部
        リスト1 = New ListViewItem(New String() {""})
        ' An empty row closes the dump, and the list then scrolls to the last row so the newest
        ' output is visible.
        listview1.Items.Add(リスト1)
        If listview1.Items.Count > 0 Then
            listview1.EnsureVisible(listview1.Items.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the 16 variant, but up to eight 4096-byte rows are listed per bank. For 区分 0 it
    ''' also records the upper and lower register values it wrote, so they can be listed next to
    ''' each subtotal.
    ''' </summary>
    Public Sub マッパー番号_001_32_読取(ByVal データ() As Byte, ByVal アドレス As Integer, ByVal 読取サイズ As Integer, ByVal 回数 As Integer, ByVal 区分 As Integer, ByVal フラグ１ As Integer, ByVal フラグ２ As Integer, ByVal listview1 As ListView)
        Dim 上位バンク
        Dim 送信データ(64) As Byte
        Dim 下位バンク
        Dim ROMデータ(4096) As Byte
        Dim リスト1 As ListViewItem
        Dim サムセグメント As Integer
        Dim サム値 As Integer
        Dim 出力フラグ As Integer
        Dim 増分 As Integer
        Dim バンク As Integer
        Dim セグメント As Integer

        If オープンＳＷ = 0 Then
            MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
            Exit Sub
        End If
        'ヘッダ部
        リスト1 = New ListViewItem(New String() {"ADRESS +0 +1 +2 +3 +4 +5 +6 +7  +8 +9 +A +B +C +D +E +F  :SUM"})
        listview1.Items.Add(リスト1)
        'カートリッジ初期化
        ＲＯＭバンク切替(&H9FFF, &H80, フラグ１)
        ＲＯＭバンク切替(&HBFFF, &H80, フラグ１)
        ＲＯＭバンク切替(&HDFFF, &H80, フラグ１)
        ＲＯＭバンク切替(&HFFFF, &H80, フラグ１)
        ＲＯＭマッパー１_バンク切替(&H9FFF, &HF, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, フラグ１)
        ＲＯＭマッパー１_バンク切替(&H9FFF, &H2, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, フラグ１)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, フラグ１)
        出力サイズ = 0
        セグメント = 0
        サム値 = 0
        ' The second assignment wins, so 区分 0 visits banks 0, 2, 4, … and 区分 1 visits every bank.
        If 区分 = 0 Then
            増分 = 1
            増分 = 2
        Else
            増分 = 1
        End If
        上位バンク = 0
        下位バンク = 0
        For バンク = 0 To 回数 - 1 Step 増分
            '待機フラグクリア
            カメレオン入出力ポート設定(&HFE)
            カメレオン制御ポート設定(PRG_READ_L)
            If 区分 = 0 Then
                If 回数 >= 16 Then
                    ＲＯＭマッパー１_バンク切替(&HBFFF, (バンク \ 16) * &H10, フラグ１)
                    ＲＯＭマッパー１_バンク切替(&HDFFF, (バンク \ 16) * &H10, フラグ１)
                    上位バンク = (バンク \ 16) * &H10
                End If
                ＲＯＭマッパー１_バンク切替(&HFFFF, バンク, フラグ１)
                下位バンク = バンク
                信号線値 = IndexB
            Else
                ＲＯＭマッパー１_バンク切替(&HBFFF, バンク, フラグ１)
                信号線値 = SFC_RAM_W_LO
            End If
            アドレス設定(アドレス)
            データ読取(データ, 読取サイズ)
            ' Offsets 0 to 28672 in steps of 4096 give eight rows for a 32768-byte read, or one
            ' row when 読取サイズ is 4096 or less.
            For サムセグメント = 0 To 7 * 4096 Step 4096
                サム表示(データ, サムセグメント, セグメント, 表示内容)
                リスト1 = New ListViewItem(New String() {表示内容})
                listview1.Items.Add(リスト1)
                サム値 = サム値 + ("&H" & Mid(listview1.Items(listview1.Items.Count - 1).SubItems(0).Text, 60, 2))
                セグメント = セグメント + 4096
                If 読取サイズ <= 1 * 4096 Then
                    Exit For
                End If
            Next サムセグメント
            If 区分 = 0 Then
                ' Because 区分 0 steps by 2, these marks fall on every second visited bank (2, 6, 10
                ' …). Each mark prints the subtotal and then the register pair in hex, for example
                ' "10,12" for bank 18.
                If バンク = 2 Or バンク = 6 Or バンク = 10 Or バンク = 14 Or バンク = 18 Or バンク = 22 Or バンク = 26 Or バンク = 30 Or バンク = 34 Or バンク = 38 Or バンク = 42 Or バンク = 46 Or バンク = 50 Or バンク = 54 Or バンク = 58 Or バンク = 62 Then
                    listview1.Items.Add(New ListViewItem("                                                         : ** " & Right(Hex(サム値), 2)))
                    サム値 = 0
                    listview1.Items.Add(New ListViewItem(Hex(上位バンク) & "," & Hex(下位バンク)))
                End If
            End If
            If 区分 = 1 Then
                If バンク = 15 Or バンク = 31 Or バンク = 47 Or バンク = 63 Then
                    listview1.Items.Add(New ListViewItem("                                                         : ** " & Right(Hex(サム値), 2)))
                    サム値 = 0
                End If
            End If
            'ファイル出力フラグの設定
            For 出力フラグ = 0 To 読取サイズ - 1
                読取データ(出力サイズ + 出力フラグ) = データ(出力フラグ)
            Next 出力フラグ
            出力サイズ = 出力サイズ + 読取サイズ
        Next バンク
        'フッダ部
        リスト1 = New ListViewItem(New String() {""})
        listview1.Items.Add(リスト1)
        If listview1.Items.Count > 0 Then
            listview1.EnsureVisible(listview1.Items.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' 区分 0 writes register &amp;H8000 with 7 and puts the bank in &amp;H8001, reading every bank.
    ''' 区分 1 steps by 4 and builds each 4096-byte block from two reads.
    ''' </summary>
    Public Sub マッパー番号_004_読取(ByVal データ() As Byte, ByVal アドレス As Integer, ByVal 読取サイズ As Integer, ByVal 回数 As Integer, ByVal 区分 As Integer, ByVal フラグ１ As Integer, ByVal フラグ２ As Integer, ByVal listview1 As ListView)
        Dim 送信データ(64) As Byte
        Dim ROMデータ(4096) As Byte
        Dim リスト1 As ListViewItem
        Dim サムセグメント As Integer
        Dim サム値 As Integer
        Dim サムページ As Integer
        Dim 出力フラグ As Integer
        Dim 増分 As Integer
        Dim バンク As Integer
        Dim セグメント As Integer

        If オープンＳＷ = 0 Then
            MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
            Exit Sub
        End If
        'ヘッダ部
        リスト1 = New ListViewItem(New String() {"ADRESS +0 +1 +2 +3 +4 +5 +6 +7  +8 +9 +A +B +C +D +E +F  :SUM"})
        listview1.Items.Add(リスト1)
        'カートリッジ初期化
        ＲＯＭバンク切替(&HA000, &H0, フラグ１)
        ＲＯＭバンク切替(&HA001, &H80, フラグ１)
        出力サイズ = 0
        セグメント = 0
        サム値 = 0
        If 区分 = 0 Then
            増分 = 1
        Else
            増分 = 4
        End If
        For バンク = 0 To 回数 - 1 Step 増分

            '通常サウンド　停止
            送信データ(0) = &H3F
            送信データ(1) = &HDE
            カメレオンコマンド書込(送信データ, 2)
            If 区分 = 0 Then
                ＲＯＭバンク切替(&H8000, &H7, フラグ１)
                ＲＯＭバンク切替(&H8001, バンク, フラグ１)
                信号線値 = IndexB
            Else
                ＲＯＭバンク切替(&H8000, &H0, フラグ１)
                ＲＯＭバンク切替(&H8001, バンク, フラグ１)
                信号線値 = SFC_RAM_W_LO
            End If
            アドレス設定(アドレス)
            データ読取(データ, 読取サイズ)
            ' The second read uses bank + 2 and overwrites データ(2048) to データ(4095) with the first
            ' 2048 bytes read. For example, bank 8 fills the lower half from bank 8 and the upper
            ' half from bank 10.
            If 区分 = 1 Then
                ＲＯＭバンク切替(&H8000, &H0, フラグ１)
                ＲＯＭバンク切替(&H8001, バンク + 2, フラグ１)
                信号線値 = フラグ２
                アドレス設定(アドレス)
                データ読取(ROMデータ, 読取サイズ)
                For サムページ = 0 To 1 * 2048 - 1
                    データ(2048 + サムページ) = ROMデータ(サムページ)
                Next サムページ
            End If
            ' Offsets 0 and 4096 allow at most two rows, and the Exit For cuts this to one when
            ' 読取サイズ is 4096 or less.
            For サムセグメント = 0 To 1 * 4096 Step 4096
                サム表示(データ, サムセグメント, セグメント, 表示内容)
                リスト1 = New ListViewItem(New String() {表示内容})
                listview1.Items.Add(リスト1)
                サム値 = サム値 + ("&H" & Mid(listview1.Items(listview1.Items.Count - 1).SubItems(0).Text, 60, 2))
                セグメント = セグメント + 4096
                If 読取サイズ <= 1 * 4096 Then
                    Exit For
                End If
            Next サムセグメント
            If 区分 = 0 Then
                ' For 区分 0, a subtotal row follows every eighth bank (7, 15, … 127).
                If バンク = 7 Or バンク = 15 Or バンク = 23 Or バンク = 31 Or バンク = 39 Or バンク = 47 Or バンク = 55 Or バンク = 63 Or バンク = 71 Or バンク = 79 Or バンク = 87 Or バンク = 95 Or バンク = 103 Or バンク = 111 Or バンク = 119 Or バンク = 127 Then
                    listview1.Items.Add(New ListViewItem("                                                         : ** " & Right(Hex(サム値), 2)))
                    サム値 = 0
                End If
            End If
            If 区分 = 1 Then
                ' 区分 1 visits only multiples of 4, so these marks hit the values with バンク Mod 64 =
                ' 60, which is once every 16 passes.
                If バンク = 60 Or バンク = 124 Or バンク = 188 Or バンク = 252 Or バンク = 316 Or バンク = 380 Or バンク = 444 Or バンク = 508 Then
                    listview1.Items.Add(New ListViewItem("                                                         : ** " & Right(Hex(サム値), 2)))
                    サム値 = 0
                End If
            End If
            'ファイル出力フラグの設定
            For 出力フラグ = 0 To 読取サイズ - 1
                読取データ(出力サイズ + 出力フラグ) = データ(出力フラグ)
            Next 出力フラグ
            出力サイズ = 出力サイズ + 読取サイズ
        Next バンク
        'フッダ部
        リスト1 = New ListViewItem(New String() {""})
        listview1.Items.Add(リスト1)
        If listview1.Items.Count > 0 Then
            listview1.EnsureVisible(listview1.Items.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Uses register &amp;H5114 for 区分 0 and &amp;H5127 for 区分 1, and visits every bank in either
    ''' mode.
    ''' </summary>
    Public Sub マッパー番号_005_読取(ByVal データ() As Byte, ByVal アドレス As Integer, ByVal 読取サイズ As Integer, ByVal 回数 As Integer, ByVal 区分 As Integer, ByVal フラグ１ As Integer, ByVal フラグ２ As Integer, ByVal listview1 As ListView)
        Dim 送信データ(64) As Byte
        Dim ROMデータ(4096) As Byte
        Dim リスト1 As ListViewItem
        Dim サムセグメント As Integer
        Dim サム値 As Integer
        Dim 出力フラグ As Integer
        Dim 増分 As Integer
        Dim バンク As Integer
        Dim セグメント As Integer

        If オープンＳＷ = 0 Then
            MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
            Exit Sub
        End If
        'ヘッダ部
        リスト1 = New ListViewItem(New String() {"ADRESS +0 +1 +2 +3 +4 +5 +6 +7  +8 +9 +A +B +C +D +E +F  :SUM"})
        listview1.Items.Add(リスト1)
        'カートリッジ初期化
        ＲＯＭバンク切替(&H5100, &H2, フラグ１)
        ＲＯＭバンク切替(&H5101, &H0, フラグ１)
        ＲＯＭバンク切替(&H5104, &H0, フラグ１)
        ＲＯＭバンク切替(&H5204, &H0, フラグ１)
        出力サイズ = 0
        セグメント = 0
        サム値 = 0
        増分 = 1
        For バンク = 0 To 回数 - 1 Step 増分
            '通常サウンド　停止
            送信データ(0) = &H3F
            送信データ(1) = &HDE
            カメレオンコマンド書込(送信データ, 2)
            If 区分 = 0 Then
                ＲＯＭバンク切替(&H5114, バンク Or &H80, フラグ１)
                信号線値 = IndexB
            Else
                ＲＯＭバンク切替(&H5127, バンク Or &H80, フラグ１)
                信号線値 = SFC_RAM_W_LO
            End If
            アドレス設定(アドレス)
            データ読取(データ, 読取サイズ)
            ' This loop has no Exit For, so each bank always gives two rows, at offsets 0 and 4096
            ' of データ.
            For サムセグメント = 0 To 1 * 4096 Step 4096
                サム表示(データ, サムセグメント, セグメント, 表示内容)
                リスト1 = New ListViewItem(New String() {表示内容})
                listview1.Items.Add(リスト1)
                サム値 = サム値 + ("&H" & Mid(listview1.Items(listview1.Items.Count - 1).SubItems(0).Text, 60, 2))
                セグメント = セグメント + 4096
            Next サムセグメント
            ' Subtotals follow every eighth bank, the same for both 区分 values.
            If バンク = 7 Or バンク = 15 Or バンク = 23 Or バンク = 31 Or バンク = 39 Or バンク = 47 Or バンク = 55 Or バンク = 63 Or バンク = 71 Or バンク = 79 Or バンク = 87 Or バンク = 95 Or バンク = 103 Or バンク = 111 Or バンク = 119 Or バンク = 127 Then
                listview1.Items.Add(New ListViewItem("                                                         : ** " & Right(Hex(サム値), 2)))
                サム値 = 0
            End If
            'ファイル出力フラグの設定
            For 出力フラグ = 0 To 読取サイズ - 1
                読取データ(出力サイズ + 出力フラグ) = データ(出力フラグ)
            Next 出力フラグ
            出力サイズ = 出力サイズ + 読取サイズ
        Next バンク
        'フッダ部
        リスト1 = New ListViewItem(New String() {""})
        listview1.Items.Add(リスト1)
        If listview1.Items.Count > 0 Then
            listview1.EnsureVisible(listview1.Items.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' 区分 0 reads one bank per pass through register &amp;H8000. 区分 1 steps by 4 and puts together
    ''' a 4096-byte block from four 1024-byte pieces.
    ''' </summary>
    Public Sub マッパー番号_025_読取(ByVal データ() As Byte, ByVal アドレス As Integer, ByVal 読取サイズ As Integer, ByVal 回数 As Integer, ByVal 区分 As Integer, ByVal フラグ１ As Integer, ByVal フラグ２ As Integer, ByVal listview1 As ListView)
        Dim 送信データ(64) As Byte
        Dim ROMデータ(4096) As Byte
        Dim リスト1 As ListViewItem
        Dim サムセグメント As Integer
        Dim サム値 As Integer
        Dim サムページ As Integer
        Dim 出力フラグ As Integer
        Dim 増分 As Integer
        Dim バンク As Integer
        Dim セグメント As Integer

        If オープンＳＷ = 0 Then
            MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
            Exit Sub
        End If
        'ヘッダ部
        リスト1 = New ListViewItem(New String() {"ADRESS +0 +1 +2 +3 +4 +5 +6 +7  +8 +9 +A +B +C +D +E +F  :SUM"})
        listview1.Items.Add(リスト1)
        'カートリッジ初期化
        ＲＯＭバンク切替(&HA000, &H0, フラグ１)
        ＲＯＭバンク切替(&HA001, &H80, フラグ１)
        ＲＯＭバンク切替(&H9001, &H0, フラグ１)
        ＲＯＭバンク切替(&H9004, &H0, フラグ１)
        ＲＯＭバンク切替(&H9008, &H0, フラグ１)
        出力サイズ = 0
        セグメント = 0
        サム値 = 0
        If 区分 = 0 Then
            増分 = 1
        Else
            増分 = 4
        End If
        ' Both commands are sent on every pass before the bank is switched.
        For バンク = 0 To 回数 - 1 Step 増分
            '通常サウンド　停止
            送信データ(0) = &H3F
            送信データ(1) = &HDE
            送信データ(2) = &H36
            送信データ(3) = &HFF
            送信データ(4) = &H37
            送信データ(5) = &HFF
            カメレオンコマンド書込(送信データ, 6)
            'PCMサウンド　停止
            送信データ(0) = &H37
            送信データ(1) = &HFF
            カメレオンコマンド書込(送信データ, 2)
            If 区分 = 0 Then
                ＲＯＭバンク切替(&H8000, バンク, フラグ１)
                信号線値 = フラグ２
                アドレス設定(アドレス)
                データ読取(データ, 読取サイズ)
            Else
                ' Each piece k uses bank バンク + k, split into a low part (Mod 16) and a high part
                ' (\ 16). For example, bank 20 with k = 3 gives 23, which writes 7 to &HB000 and 1
                ' to &HB002.
                For サムセグメント = 0 To 3
                    ＲＯＭバンク切替(&HB000, (バンク + サムセグメント) Mod 16, フラグ１)
                    ＲＯＭバンク切替(&HB002, (バンク + サムセグメント) \ 16, フラグ１)
                    信号線値 = フラグ２
                    アドレス設定(アドレス)
                    データ読取(ROMデータ, 読取サイズ)
                    ' Copies the first 1024 bytes of each read into データ at k × 1024, so pieces 0
                    ' to 3 fill データ(0) to データ(4095).
                    For サムページ = 0 To 1 * 1024 - 1
                        データ(サムセグメント * 1024 + サムページ) = ROMデータ(サムページ)
                    Next サムページ
                Next サムセグメント
            End If
            For サムセグメント = 0 To 1 * 4096 Step 4096
                サム表示(データ, サムセグメント, セグメント, 表示内容)
                リスト1 = New ListViewItem(New String() {表示内容})
                listview1.Items.Add(リスト1)
                サム値 = サム値 + ("&H" & Mid(listview1.Items(listview1.Items.Count - 1).SubItems(0).Text, 60, 2))
                セグメント = セグメント + 4096
                If 読取サイズ <= 1 * 4096 Then
                    Exit For
                End If
            Next サムセグメント
            If 区分 = 0 Then
                ' For 区分 0, subtotals stop after bank 31, so banks beyond that add to サム値 without
                ' another subtotal row.
                If バンク = 7 Or バンク = 15 Or バンク = 23 Or バンク = 31 Then
                    listview1.Items.Add(New ListViewItem("                                                         : ** " & Right(Hex(サム値), 2)))
                    サム値 = 0
                End If
            End If
            If 区分 = 1 Then
                ' 区分 1 visits multiples of 4, and a subtotal row follows every 16th pass (60, 124,
                ' 188, 252).
                If バンク = 60 Or バンク = 124 Or バンク = 188 Or バンク = 252 Then
                    listview1.Items.Add(New ListViewItem("                                                         : ** " & Right(Hex(サム値), 2)))
                    サム値 = 0
                End If
            End If
            'ファイル出力フラグの設定
            For 出力フラグ = 0 To 読取サイズ - 1
                読取データ(出力サイズ + 出力フラグ) = データ(出力フラグ)
            Next 出力フラグ
            出力サイズ = 出力サイズ + 読取サイズ
        Next バンク
        'フッダ部
        リスト1 = New ListViewItem(New String() {""})
        listview1.Items.Add(リスト1)
        If listview1.Items.Count > 0 Then
            listview1.EnsureVisible(listview1.Items.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Lists an existing buffer as checksum rows without touching the device, then copies it into
    ''' 読取データ.
    ''' </summary>
    Public Sub NESファイルダンプ(ByVal データ() As Byte, ByVal 読取サイズ As Integer, ByVal listview1 As ListView)
        Dim 送信データ(64) As Byte
        Dim ROMデータ(4096) As Byte
        Dim リスト1 As ListViewItem
        Dim サムセグメント As Integer
        Dim サム値 As Integer
        Dim サムページ As Integer
        Dim 出力フラグ As Integer
        Dim セグメント As Integer
        'ヘッダ部
        リスト1 = New ListViewItem(New String() {"ADRESS +0 +1 +2 +3 +4 +5 +6 +7  +8 +9 +A +B +C +D +E +F  :SUM"})
        listview1.Items.Add(リスト1)
        出力サイズ = 0
        セグメント = 0
        サムページ = 0
        サム値 = 0
        ' Makes one row per full 4096-byte block. For example, 読取サイズ 40960 gives offsets 0 to
        ' 36864, which is 10 rows. A size under 4096 gives no rows, and a trailing partial block
        ' is not listed.
        For サムセグメント = 0 To 読取サイズ - 4096 Step 4096
            サム表示(データ, サムセグメント, セグメント, 表示内容)
            リスト1 = New ListViewItem(New String() {表示内容})
            listview1.Items.Add(リスト1)
            サム値 = サム値 + ("&H" & Mid(listview1.Items(listview1.Items.Count - 1).SubItems(0).Text, 60, 2))
            ' サムページ counts rows, so a subtotal follows every 16th row, up to the 64th.
            If サムページ = 15 Or サムページ = 31 Or サムページ = 47 Or サムページ = 63 Then
                listview1.Items.Add(New ListViewItem("                                                         : ** " & Right(Hex(サム値), 2)))
                サム値 = 0
            End If
            セグメント = セグメント + 4096
            サムページ = サムページ + 1
        Next サムセグメント
        'ファイル出力フラグの設定
        For 出力フラグ = 0 To 読取サイズ - 1
            読取データ(出力サイズ + 出力フラグ) = データ(出力フラグ)
        Next 出力フラグ
        出力サイズ = 読取サイズ
        'フッダ部
        リスト1 = New ListViewItem(New String() {""})
        listview1.Items.Add(リスト1)
        If listview1.Items.Count > 0 Then
            listview1.EnsureVisible(listview1.Items.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Picks an embedded resource named after the assembly: REMINDER.WAV when 区分 is 0 and
    ''' Loopo_d.wav otherwise.
    ''' </summary>
    Public Function サウンド出力(ByVal 区分 As Integer) As Integer
        ' Processes pending window messages first, because WaitToComplete blocks this thread until
        ' playback ends.
        Application.DoEvents()
        Dim アセンブリ As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim 名前空間 As String = ""
        If 区分 = 0 Then
            名前空間 = アセンブリ.GetName().Name + ".REMINDER.WAV"
        End If
        If 区分 <> 0 Then
            名前空間 = アセンブリ.GetName().Name + ".Loopo_d.wav"
        End If
        Dim リソースのストリーム As System.IO.Stream = アセンブリ.GetManifestResourceStream(名前空間)
        ' No return value is assigned, so the function returns 0.
        My.Computer.Audio.Play(リソースのストリーム, AudioPlayMode.WaitToComplete)
    End Function

    ''' <summary>
    ''' Lists ダンプ長 \ 16 hex rows starting at データ(アドレス) and returns アドレス + ダンプ長. For example, アドレス 0
    ''' and ダンプ長 100 give 6 rows covering 96 bytes, and the function returns 100.
    ''' </summary>
    Public Function ダンプ表示(ByVal データ() As Byte, ByVal アドレス As Integer, ByVal ダンプ長 As Integer, ByVal listview1 As ListView) As Integer
        Dim 表示行 As Integer
        Dim 表示アドレス As Integer
        Dim リスト1 As ListViewItem
        Dim リスト2 As ListViewItem
        Dim リスト3 As ListViewItem

        表示アドレス = アドレス
        'ヘッダ部
        リスト1 = New ListViewItem(New String() {"ADRESS +0 +1 +2 +3 +4 +5 +6 +7  +8 +9 +A +B +C +D +E +F   0123456789ABCDEF"})
        listview1.Items.Add(リスト1)
        For 表示行 = 0 To ダンプ長 \ 16 - 1
            バイトの１６進表示(データ, 表示行 * 16 + アドレス, 表示アドレス, 表示内容)
            リスト2 = New ListViewItem(New String() {表示内容})
            listview1.Items.Add(リスト2)
            表示アドレス = 表示アドレス + 16
        Next 表示行
        'フッダ部
        リスト3 = New ListViewItem(New String() {""})
        listview1.Items.Add(リスト3)
        If listview1.Items.Count > 0 Then
            listview1.EnsureVisible(listview1.Items.Count - 1)
        End If
        ダンプ表示 = アドレス + ダンプ長
    End Function
    Public Sub リストコピー(ByVal listview1 As ListView)
        Dim クリップボード As String
        Dim コピー行 As Integer
        Dim コピー内容 As String
        クリップボード = ""
        コピー内容 = ""
        ' Joins the first column of every row, including header, subtotal and blank rows, with a
        ' CRLF after each row.
        For コピー行 = 0 To listview1.Items.Count - 1
            コピー内容 = コピー内容 & listview1.Items(コピー行).SubItems(0).Text & vbCrLf
        Next コピー行
        クリップボード = コピー内容
        ' Clipboard.SetText throws on an empty string, which is what an empty list produces, so
        ' an empty list copies nothing.
        If クリップボード <> "" Then Clipboard.SetText(クリップボード)
        ' Reports the row count even when the list was empty and nothing was copied.
        MsgBox("クリップボードへの書込みが完了しました。　" & listview1.Items.Count & "件")
    End Sub


End Module
