' Drives a USB-attached board through DLL_USB_BULK_WRITE. Commands go to GPFW_CPIPE and data to
' GPFW_WPIPE, and both wrappers refuse to write while オープンＳＷ is 0. Higher-level routines build
' byte-coded command buffers to burst-read memory, switch ROM banks, erase a cartridge and program
' it one byte at a time. Most of them set the I/O port to &HFF or PRG_READ_L before their commands
' and back to &HFE afterwards, and they share module state such as アドレス, 信号線値, 書込中止SW and
' chame_sw. Two lookup strings built by the table initialisers turn bytes into the hex dump and
' checksum lines shown in the ListView, so those initialisers must run before any dump is
' formatted.
Partial Module Module1

    'カメレオンＵＳＢへデータの書き込み
    Public Function カメレオンデータ書込(ByVal buf As Byte(), ByVal len As Integer) As Integer
        ' With no open device, the message goes to the main form's list and the function exits
        ' without touching CUSB_HANDLE.
        If オープンＳＷ = 0 Then 'ＰＩＣ３２ＵＳＢのデバイスが未接続の場合
            メイン_HDL.ListView1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置を使用出来ません"))
            System.Media.SystemSounds.Beep.Play()
            Exit Function
        End If
        ' Data goes to pipe GPFW_WPIPE, while カメレオンコマンド書込 sends commands on GPFW_CPIPE.
        カメレオンデータ書込 = DLL_USB_BULK_WRITE(CUSB_HANDLE, GPFW_WPIPE, buf, len)
    End Function
    'カメレオンＵＳＢへコマンドの書き込み
    Public Function カメレオンコマンド書込(ByVal buf As Byte(), ByVal len As Integer) As Integer
        '**************************************************************
        '** データ名   : カメレオンコマンド書込                      **
        '** 機能  　　 : カメレオンへコマンド転送                    **
        '** 戻り値　　 : 0:完了 1:エラー                             **
        '**************************************************************
        If オープンＳＷ = 0 Then 'ＰＩＣ３２ＵＳＢのデバイスが未接続の場合
            メイン_HDL.ListView1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置を使用出来ません"))
            System.Media.SystemSounds.Beep.Play()
            ' Exit Function leaves the result at the Integer default of 0.
            Exit Function
        End If
        カメレオンコマンド書込 = DLL_USB_BULK_WRITE(CUSB_HANDLE, GPFW_CPIPE, buf, len)

    End Function
    '==========================================================
    ' 機能   : PRGデータリード
    ' 解説　 : 指定のアドレスをＰＲＧ信号でデータ読み込み
    ' 引数   : data_buf   :読み込みバッファーアドレス
    '                     　len:データの長さ
    ' 戻り値 : 0:完了 1:エラー
    '==========================================================
    Public Function データ読取(ByRef data_buf As Byte(), ByVal len As Integer) As Integer

        Dim i As Integer
        ' The array has 65 elements, but only the first 8 are sent here.
        Dim buf(64) As Byte

        カメレオン制御ポート設定(PRG_READ_L)
        カメレオン制御ポート設定(信号線値)
        Dim val1, val2 As Byte
        val1 = 0
        val2 = 0
        ' Header layout: opcode, then the length as its low 6 bits, bits 6-13 and bits 14-21, then
        ' address bits 8-15, two zero bytes and address bits 16-23. For example, len = 4096 gives
        ' 0, &H40, 0.
        buf(0) = GPFW_BREAD
        buf(1) = (len) And 63
        buf(2) = (len >> 6) And &HFF
        buf(3) = (len >> 14) And &HFF
        ' アドレス is read from module state, not passed in, and its low byte is not part of this
        ' header.
        buf(4) = (アドレス >> 8) And &HFF
        buf(5) = val1
        buf(6) = val2
        buf(7) = (アドレス >> 16) And &HFF
        ' The command must go out before the read, because the read collects the burst this
        ' command starts.
        i = カメレオンコマンド書込(buf, 8)             'バースト読み込みの開始

        ' i is overwritten here, so the function returns the read's result and the command write's
        ' result is dropped.
        i = カメレオンデータ読取(data_buf, len)   'USB-GPIO-PC基板からデータ読込

        カメレオン制御ポート設定(PRG_READ_L)
        データ読取 = i

    End Function
    '==========================================================
    ' 機能   : バンク切替
    ' 解説　 : ＲＯＭバンクの切替
    ' 引数   : バンクアドレス
    '                     　BANK:切替え後のバンク番号
    '           　	制御値: 制御ビット
    ' 戻り値 : 0:完了 1:エラー
    '==========================================================
    Public Function ＲＯＭバンク切替(ByVal バンクアドレス As Integer, ByVal バンク値 As Integer, ByVal 制御値 As Integer) As Integer

        Dim i As Integer
        Dim j As Byte
        Dim buf(64) As Byte
        Dim reg_tbl() As Byte
        Dim ll As Integer
        Dim val As Integer
        ' Each of the seven entries is later sent as a pair of &H33 and the entry.
        reg_tbl = New Byte() {&HF6, PRG_WRITE_L, PRG_WRITE_H, &HF2, &HF6, &HFE, &HFF}

        ll = PRG_READ_L

        カメレオン入出力ポート設定(ll)
        カメレオン制御ポート設定(PRG_READ_L)
        アドレス設定(バンクアドレス)
        ' The bank value's low byte is written after the address has been set.
        buf(0) = GPFW_WRITE
        buf(1) = バンク値 And &HFF
        i = カメレオンコマンド書込(buf, 2)
        j = 0
        ' Fills 14 bytes as (&H33, reg_tbl(j)) pairs for j = 0 to 6, which matches the length
        ' passed at the next write.
        While (j <= 6)
            buf(0 + j * 2) = &H33
            buf(1 + j * 2) = reg_tbl(j)
            j = j + 1
        End While

        i = カメレオンコマンド書込(buf, 14)

        ll = &HFE
        カメレオン入出力ポート設定(ll)
        ＲＯＭバンク切替 = val
    End Function

    'BANKデータに合わせ２倍で格納＆アドレスをBANKデータに変換
    Public Function ＲＯＭバンク切替新(ByVal バンクアドレス As Integer, ByVal バンク値 As Integer) As Integer
        Dim buf(64) As Byte
        Dim ram_adr As Byte
        If バンクアドレス < &H8000 Then
            ram_adr = 4
        Else : ram_adr = 0
        End If

        Dim ll As Integer
        Dim val As Integer


        ll = PRG_READ_L
        カメレオン入出力ポート設定(ll)

        ' Nine bytes: &H33 with PRG_READ_L, then &H31, &H32 and &H34 each followed by address bits
        ' 0-7, 8-15 and 16-23, and a closing &H87.
        buf(0) = &H33
        buf(1) = PRG_READ_L

        buf(2) = &H31
        buf(3) = バンクアドレス And &HFF
        buf(4) = &H32
        buf(5) = (バンクアドレス >> 8) And &HFF
        buf(6) = &H34
        buf(7) = (バンクアドレス >> 16) And &HFF
        buf(8) = &H87

        カメレオンコマンド書込(buf, 9)

        ' Sent only after the address sequence, so the bank byte lands at that address.
        buf(0) = GPFW_WRITE
        buf(1) = バンク値 And &HFF
        カメレオンコマンド書込(buf, 2)

        'PRGイネーブル
        buf(0) = &H33
        ' Five &H33 pairs carrying 6, B, E, B, F. The block from index 10 repeats them, and all 20
        ' bytes go in one write.
        buf(1) = &H6
        buf(2) = &H33
        buf(3) = &HB
        buf(4) = &H33
        buf(5) = &HE
        buf(6) = &H33
        buf(7) = &HB
        buf(8) = &H33
        buf(9) = &HF

        '信号線初期化
        buf(10) = &H33
        buf(11) = &H6
        buf(12) = &H33
        buf(13) = &HB
        buf(14) = &H33
        buf(15) = &HE
        buf(16) = &H33
        buf(17) = &HB
        buf(18) = &H33
        buf(19) = &HF

        カメレオンコマンド書込(buf, 20)

        ＲＯＭバンク切替新 = val
    End Function

    '==========================================================
    ' 機能   : バンク切替マッパー1
    ' 解説　 : ＲＯＭバンクの切替マッパー1
    ' 引数   : bank:切替え後のバンク番号
    ' 戻り値 : 0:完了 1:エラー
    '==========================================================
    Public Function ＲＯＭマッパー１_バンク切替(ByVal バンクアドレス As Integer, ByVal バンク値 As Integer, ByVal 制御値 As Integer) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim buf(64) As Byte
        Dim tmp As Byte
        Dim reg_tbl() As Byte
        Dim ll As Integer
        Dim val As Integer
        reg_tbl = New Byte() {&HF6, PRG_WRITE_L, PRG_WRITE_H, &HF2, &HF6, &HFE, &HFF}
        ' With chame_sw = 2, one 6-byte &HC1 command carries address high byte, address low byte,
        ' the bank byte and two zeros. It goes straight to the DLL, bypassing the オープンＳＷ check.
        If (chame_sw = 2) Then          'カメレオン機能２－２
            buf(0) = &HC1
            buf(1) = ((バンクアドレス >> 8) And &HFF)
            buf(2) = (バンクアドレス And &HFF)
            buf(3) = バンク値 And &HFF
            buf(4) = 0
            buf(5) = 0
            DLL_USB_BULK_WRITE(CUSB_HANDLE, GPFW_CPIPE, buf, 6)
        Else
            tmp = バンク値 And &HFF
            ll = PRG_READ_L
            カメレオン入出力ポート設定(ll)
            カメレオン制御ポート設定(PRG_READ_L)  'USB-GPIO-PC基板のM0信号線をON（機能実験では不要の為）
            アドレス設定(バンクアドレス)
            ' Five passes each write the current byte and then the 14-byte control sequence,
            ' shifting right after each pass. For &H13 the byte sent is &H13, 9, 4, 2, 1, so bits
            ' 0-4 take the lowest position in turn.
            For j = 0 To 4
                buf(0) = GPFW_WRITE
                buf(1) = tmp
                カメレオンコマンド書込(buf, 2)
                For i = 0 To 6
                    buf(i * 2) = &H33
                    buf(i * 2 + 1) = reg_tbl(i)
                Next
                カメレオンコマンド書込(buf, 14)
                tmp = tmp >> 1
            Next
            ll = &HFE
            カメレオン入出力ポート設定(ll)
            カメレオン制御ポート設定(PRG_READ_L)  'USB-GPIO-PC基板のM0信号線をOFF（機能実験では不要の為）
        End If
    End Function
    '==========================================================
    ' 機能   : バンク出力
    ' 解説　 : ＲＯＭバンクの出力
    ' 引数   : bank_no:バンク番号
    ' 戻り値 : 0:完了 1:エラー
    '==========================================================
    Public Function カメレオン１バイト出力(ByVal バンク値 As Integer) As Integer
        Dim j As Byte
        Dim buf(2) As Byte

        ' A bare 2-byte write of the value's low byte with no port or address setup.
        buf(0) = GPFW_WRITE
        buf(1) = バンク値 And &HFF
        カメレオンコマンド書込(buf, 2)

    End Function

    '==========================================================
    ' 機能   : メモリーダンプ（１６進）表示サム表示付き（４ｋ　Byte）
    ' 解説　 : 入力した文字列をメモリーダンプ（１６進）で表示する
    ' 引数   : str:表示内容に対する文字列
    ' 戻り値 : 表示内容
    '==========================================================
    Public Function サム表示(ByVal 入力文字列 As Byte(), ByVal 位置 As Integer, ByVal 表示アドレス As Integer, ByRef 出力文字列 As String) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim tmp2 As Byte
        Dim buf(2) As Byte
        Dim val As Integer
        ' Hex() : 表示内容を１６進文字列に置き換える
        '
        出力文字列 = ""                      ' 1行分のバッファークリアー
        ' Each address byte indexes the two-character hex table at byte*2+1. For example, &H012000
        ' prints as "012000 ".
        buf(0) = (表示アドレス >> 16) And &HFF
        buf(1) = (表示アドレス >> 8) And &HFF
        buf(2) = 表示アドレス And &HFF
        出力文字列 = 出力文字列 & Mid(表示１６進文字列テーブル, buf(0) * 2 + 1, 2)       ' アドレスの上位２桁
        出力文字列 = 出力文字列 & Mid(表示１６進文字列テーブル, buf(1) * 2 + 1, 2)       ' アドレスの中位２桁
        出力文字列 = 出力文字列 & Mid(表示１６進文字列テーブル, buf(2) * 2 + 1, 2) & " "       ' アドレスの下位２桁
        Dim tmp As Integer
        tmp = 0
        ' Sixteen blocks of 256 bytes (j = 0, 256 … 3840), so 入力文字列 must hold at least 位置+4096
        ' bytes.
        For j = 0 To 3840 Step 256
            Dim 総和 As Integer
            Dim tmp3 As Integer
            総和 = 0
            For i = 0 To 255 Step 1
                'データの１６進変換２桁表示
                tmp2 = 入力文字列(位置 + j + i)
                総和 += tmp2
            Next i
            総和 = 総和 And &HFF
            ' tmp adds the masked block sums. After the final mask it equals the low byte of the
            ' whole 4096-byte sum.
            tmp += 総和
            出力文字列 = 出力文字列 & Mid(表示１６進文字列テーブル, 総和 * 2 + 1, 2) & " "
            ' 1792 is the eighth block, so the extra space splits the row into two groups of
            ' eight.
            If j = 1792 Then
                出力文字列 = 出力文字列 & " "
            End If
        Next j
        ' The row is 7 address characters, 48 for the blocks, 1 extra space and " : ", which
        ' places this total at characters 60-61.
        tmp = tmp And &HFF
        出力文字列 = 出力文字列 & " : " & Mid(表示１６進文字列テーブル, tmp * 2 + 1, 2)
    End Function

    '==========================================================
    ' 機能   : １６進表示ダンプリスト
    ' 解説　 : データを１６進表示でダンプリストに表示する
    ' 引数   : str:表示内容に対する文字列
    ' 戻り値 : 表示内容
    '==========================================================
    Public Function バイトの１６進表示(ByVal 入力文字列 As Byte(), ByVal 位置 As Integer, ByVal 表示アドレス As Integer, ByRef 出力文字列 As String) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim val As Integer
        Dim tmp2 As Byte
        Dim buf(2) As Byte

        ' Hex() : 表示内容を１６進文字列に置き換える
        '
        出力文字列 = ""                      ' 1行分のバッファークリアー
        buf(0) = (表示アドレス >> 16) And &HFF
        buf(1) = (表示アドレス >> 8) And &HFF
        buf(2) = 表示アドレス And &HFF
        出力文字列 = 出力文字列 & Mid(表示１６進文字列テーブル, buf(0) * 2 + 1, 2)       ' アドレスの上位２桁
        出力文字列 = 出力文字列 & Mid(表示１６進文字列テーブル, buf(1) * 2 + 1, 2)       ' アドレスの中位２桁
        出力文字列 = 出力文字列 & Mid(表示１６進文字列テーブル, buf(2) * 2 + 1, 2) & " "       ' アドレスの下位２桁

        ' Sixteen bytes from 位置 are printed, with an extra space after the eighth. The array must
        ' hold 位置+16 bytes.
        For i = 0 To 15
            'データの１６進変換２桁表示
            tmp2 = 入力文字列(位置 + i)
            出力文字列 = 出力文字列 & Mid(表示１６進文字列テーブル, tmp2 * 2 + 1, 2) & " " ' １バイトを２桁の文字列に置き換え、１バイトごとにスペース２つ
            If i = 7 Then                       ' ７桁目の後ろに追加のスペース１つ（４桁ごとにわかりやすいように）
                出力文字列 = 出力文字列 & " "
            End If
        Next i

        出力文字列 = 出力文字列 & "  "
        ' The text column maps byte b to character b+1 of 表示文字列テーブル.
        For i = 0 To 15
            tmp2 = 入力文字列(位置 + i)
            出力文字列 = 出力文字列 & Mid(表示文字列テーブル, tmp2 + 1, 1)         ' 文字列変換表の１６進変換
        Next i
    End Function
    '==========================================================
    ' 機能   : １６進メモリーダンプの１６進変換表作成
    ' 解説　 : 変換表を作成する
    ' 引数   : なし
    ' 戻り値 : なし
    '==========================================================
    Public Function 表示１６進文字列テーブル初期設定() As Integer
        Dim code As String
        Dim tbl1 As Integer
        Dim tbl2 As Integer
        Dim i As Integer

        code = "0123456789ABCDEFG"
        tbl1 = 0
        tbl2 = 0
        表示１６進文字列テーブル = ""
        ' Builds a 512-character string in which value i sits at position 2*i+1. tbl1 and tbl2 act
        ' as the high and low digit counters.
        For i = 0 To 255
            表示１６進文字列テーブル = 表示１６進文字列テーブル & Mid(code, tbl1 + 1, 1)       ' 上位２桁（テーブル１と２の計算でつくる）
            表示１６進文字列テーブル = 表示１６進文字列テーブル & Mid(code, tbl2 + 1, 1)       ' 下位２桁
            tbl2 = tbl2 + 1
            ' This carries into the high digit. For example, at i = &H3C the counters are 3 and
            ' 12, giving "3C".
            If tbl2 = 16 Then
                tbl2 = 0
                tbl1 = tbl1 + 1
            End If
        Next i
    End Function

    '==========================================================
    ' 機能   : メモリーダンプの文字変換表作成
    ' 解説　 : 制御コードを "." にした文字の変換表を作成する
    ' 引数   : なし
    ' 戻り値 : なし
    '==========================================================
    Public Function 表示文字列テーブル初期設定() As Integer
        Dim code As String
        Dim tbl1 As Integer
        Dim tbl2 As Integer
        Dim i As Integer

        code = "0123456789ABCDEFG"
        tbl1 = 0
        tbl2 = 0
        表示文字列テーブル = ""
        ' Control codes 0-31 show as "." and 32-255 as ChrW(i), giving 256 characters indexed by
        ' byte+1.
        For i = 0 To 31                             ' 制御コードの場合
            表示文字列テーブル = 表示文字列テーブル & "."
        Next i
        For i = 32 To 255                           ' 文字コード以降の場合は、コードから
            表示文字列テーブル = 表示文字列テーブル & ChrW(i)
        Next i
    End Function
    '==========================================================
    ' 機能   : ＰＩＣ３２カセットコマンドバッファー作成
    ' 解説　 : ＰＩＣ３２カセットのレジスタ書込みコマンドを作成
    ' 引数   : buf:コマンドバッファー
    '                     　 adr:レジスタアドレス
    '           　	 data:書き込み値
    ' 戻り値 :なし
    '==========================================================
    Public Function コマンドバッファー作成(ByVal buf As Byte(), ByVal 開始位置 As Integer, ByVal ポートアドレス As String, ByVal ポートデータ As String, ByVal 制御ビット１ As String, ByVal 制御ビット２ As String) As Integer
        ' Writes at 開始位置 and returns the next free index, so calls can be chained into one buffer.
        Dim add As Integer
        add = 0
        ' An address above &HFFFF or longer than four characters gets a leading &H34 pair for bits
        ' 16-23. add = 2 then shifts everything after it. For example, "1A000" yields 13 bytes in
        ' total.
        If CDbl("&H" & Trim(ポートアドレス)) > &HFFFF Or ポートアドレス.Length > 4 Then
            add = 2
            buf(開始位置 + 0) = &H34
            buf(開始位置 + 1) = (CLng("&H" & Trim(ポートアドレス)) >> 16) And &HFF
        End If
        ' Pairs &H32 with bits 8-15 and &H31 with bits 0-7, then closes the address with &H87.
        buf(開始位置 + add + 0) = &H32
        buf(開始位置 + add + 1) = (CLng("&H" & Trim(ポートアドレス)) >> 8) And &HFF

        buf(開始位置 + add + 2) = &H31
        buf(開始位置 + add + 3) = CLng("&H" & Trim(ポートアドレス)) And &HFF
        buf(開始位置 + add + 4) = &H87

        ' An empty ポートデータ stops after the address, five bytes past add.
        If ポートデータ = "" Then
            Return 開始位置 + add + 5
        End If
        ' &H33 with control bits 1, GPFW_WRITE with the data byte, and &H33 with control bits 2.
        ' For example, "555"/"AA" from index 0 returns 11.
        buf(開始位置 + add + 5) = &H33
        buf(開始位置 + add + 6) = CByte("&H" & Trim(制御ビット１))
        buf(開始位置 + add + 7) = GPFW_WRITE
        buf(開始位置 + add + 8) = CByte("&H" & Trim(ポートデータ))
        buf(開始位置 + add + 9) = &H33
        buf(開始位置 + add + 10) = CByte("&H" & Trim(制御ビット２))
        Return 開始位置 + add + 11
    End Function
    'カメレオンＵＳＢへデータの書き込み
    Function rom_ram_put_string(ByVal 出力データ() As Byte, ByVal ram_adr As Integer, ByVal put_len As Integer)
        Dim flag1 As Byte
        ' Addresses below &H8000 use flag 7 and the rest use 3. The second flag is always &HF.
        If (ram_adr < &H8000) Then
            flag1 = &H7
        Else
            flag1 = &H3
        End If
        put_string(出力データ, ram_adr, put_len, flag1, &HF)
        rom_ram_put_string = 0
    End Function
    'カメレオンＵＳＢへデータの書き込み
    Function vrm_ram_put_string(ByVal 出力データ() As Byte, ByVal ram_adr As Integer, ByVal put_len As Integer)
        ' Same transfer as the ROM variant, with IndexC supplied as the first flag.
        put_string(出力データ, ram_adr, put_len, IndexC, &HF)
        vrm_ram_put_string = 0
    End Function
    Function put_string(ByVal 出力データ() As Byte, ByVal ram_adr As Integer, ByVal put_len As Integer, ByVal flag1 As Byte, ByVal flag2 As Byte)
        Dim buf(64) As Byte
        Dim tmp_buf(64) As Byte
        Dim i, j, num, ll As Integer
        ll = &HFF
        カメレオン入出力ポート設定(ll)
        カメレオン制御ポート設定(PRG_READ_L)
        アドレス設定(ram_adr)
        ' num counts whole multiples of GPFW_READ in put_len, so a remainder adds no block.
        num = put_len \ GPFW_READ
        ' The block count goes high byte first.
        buf(0) = GPFW_WRITEX
        ' Five-byte header: opcode, block count high and low byte, flag1, flag2. For example, num
        ' = 300 gives 1 and 44.
        buf(1) = (num \ 256)
        buf(2) = (num Mod 256)
        buf(3) = flag1
        buf(4) = flag2
        DLL_USB_BULK_WRITE(CUSB_HANDLE, GPFW_CPIPE, buf, 5)
        For j = 0 To num - 1
            For i = 0 To 63
                ' Block j sends 64 bytes taken from offset j*GPFW_READ.
                tmp_buf(i) = 出力データ(i + j * GPFW_READ)
            Next i
            DLL_USB_BULK_WRITE(CUSB_HANDLE, GPFW_CPIPE, tmp_buf, 64)
        Next j
        ' Restores the &HFE port setting after every block has gone out.
        ll = &HFE
        カメレオン入出力ポート設定(ll)
        put_string = put_len
    End Function

    '==========================================================
    ' 機能   : カセットイレーズ書込
    ' 解説　 : カセットの全領域のイレーズ
    '        : 本ライタでは（ＧＰ型ではない）、PRG側でイレーズを行う
    '        : PRG側でイレーズ後、CHR側のイレーズを行う
    '        :
    ' 引数   : 種類   :消去対象の種類 0:データ１:文字
    ' 戻り値 : 1:中断
    '          0.正常終了
    '==========================================================
    Public Function イレイズ書込(ByVal フラグ１ As Byte, ByVal フラグ２ As Integer, ByVal listview1 As ListView) As Integer
        Dim cmd_buf(64) As Byte
        Dim i As Integer
        Dim j As Integer
        Dim buf(1024) As Byte
        Dim cnt As Integer
        Dim ll As Integer
        Dim チップ As String

        i = 0
        ' フラグ１ = &HC only chooses the CHR or PRG label used in the messages.
        If (フラグ１ = &HC) Then
            チップ = "CHR"
        Else
            チップ = "PRG"
        End If
        LIST_MSG(チップ & "のイレーズ書込みを開始しました")
        LIST_MSG("全消去中・・・")
        ' Six-byte &HC2 command: three zero bytes, then both flags.
        cmd_buf(0) = &HC2
        cmd_buf(1) = &H0
        cmd_buf(2) = &H0
        cmd_buf(3) = &H0
        cmd_buf(4) = フラグ１
        cmd_buf(5) = フラグ２
        カメレオンコマンド書込(cmd_buf, 6)  'ページごとの開始

        タイマー表示()
        System.Windows.Forms.Application.DoEvents()
        ll = &HFE
        カメレオン入出力ポート設定(ll)
        カメレオン制御ポート設定(フラグ１ + 1)
        ' Polls up to 11 times: it sets address 0, requests one byte and reads it back. Bit 7 set
        ' ends the wait. Otherwise it sleeps 3 s and checks the abort flag, so the wait can reach
        ' about 33 s.
        For cnt = 0 To 10
            アドレス = &H0
            アドレス設定(アドレス)

            cmd_buf(0) = GPFW_READ 'USB-GPIO3基板から１バイトデータ読込み
            カメレオンコマンド書込(cmd_buf, 1)
            カメレオンデータ読取(cmd_buf, 1)
            If ((cmd_buf(0) And &H80) = &H80) Then
                Exit For
            End If
            System.Threading.Thread.Sleep(3000)  '3秒遅延
            If 書込中止SW = 1 Then
                Dim ua As System.Drawing.Color
                書込中止SW = 0
                書込中止オブジェクト.BackColor = 書込中止オブジェクト色
                ' Aborting clears the flag, restores the button colour and returns 1.
                Return 1
            End If
        Next cnt
        ' If bit 7 is still clear, all 11 polls missed and the result is 1.
        If ((cmd_buf(0) And &H80) <> &H80) Then
            LIST_MSG("イレーズ書込みに失敗しました。再度、書き込んでください")
            LIST_MSG("ＲＡＭカセットの種類をを間違えているか、アダプターに刺さっていません")
            i = 1
        Else
            ' On success the result is LIST_MSG's return values ORed together.
            i = LIST_MSG(チップ & "のイレーズ書込みが完了しました")
            i = i Or LIST_MSG("")
        End If

        System.Threading.Thread.Sleep(7000)
        タイマー表示()
        System.Windows.Forms.Application.DoEvents()

        ll = &HFF
        カメレオン入出力ポート設定(ll)
        カメレオン制御ポート設定(フラグ２) 'PRG側を読み込み用にイニシャライズ
        'PRGイネーブル
        j = 0
        ' Three chained 11-byte writes to 555, AAA and 555 with AA, 55 and F0. They make 33 bytes
        ' in cmd_buf's 65 elements and are sent as one command.
        j = コマンドバッファー作成(cmd_buf, j, "555", "AA", Hex(フラグ１), Hex(フラグ２))
        j = コマンドバッファー作成(cmd_buf, j, "AAA", "55", Hex(フラグ１), Hex(フラグ２))
        j = コマンドバッファー作成(cmd_buf, j, "555", "F0", Hex(フラグ１), Hex(フラグ２))

        'PRG側のリセット
        カメレオンコマンド書込(cmd_buf, j)
        ll = &HFE
        カメレオン入出力ポート設定(ll)

        タイマー表示()
        System.Windows.Forms.Application.DoEvents()
        Return i
    End Function
    '==========================================================
    ' 機能   : カセット書込
    ' 解説　 :
    ' 引数   : データ：書込み対象のデータ
    '        : 　変位：書込み対象の開始変位
    '        : レングス:書込むデータ数
    '        : 　フラグ１：フラグ種類
    '        : 　フラグ２:SA1020をＯＮ/OFF
    ' 戻り値 : 0:終了１：中断
    '==========================================================
    Public Function カセット書込(ByVal データ() As Byte, ByVal 変位 As Integer, ByVal レングス As Integer, ByVal フラグ１ As Byte, ByVal フラグ２ As Integer) As Integer
        Dim cmd_buf(32768) As Byte
        Dim i As Integer
        Dim j As Integer
        Dim b1 As Byte
        Dim ll As Integer
        ' With chame_sw = 2, the header carries the block count and flags, then レングス bytes from 変位
        ' go in one write. cmd_buf holds 32769 bytes, and this path returns 0 without checking the
        ' abort flag.
        If (chame_sw = 2) Then          'カメレオン機能２－２
            i = レングス \ GPFW_READ
            cmd_buf(0) = &HB1
            cmd_buf(1) = i \ 256
            cmd_buf(2) = i Mod 256
            cmd_buf(3) = フラグ１
            cmd_buf(4) = フラグ２
            カメレオンコマンド書込(cmd_buf, 5)  'ページごとの開始
            MemCopy2(データ, 変位, cmd_buf, 0, レングス)
            カメレオンコマンド書込(cmd_buf, レングス)
            System.Threading.Thread.Sleep(10)
            タイマー表示()
            System.Windows.Forms.Application.DoEvents()
            Return 0
        End If
        ' The per-byte path sets the port to &HFF and sends the (&H37, &HFF) and (&H34, 0)
        ' commands around the control settings.
        ll = &HFF
        カメレオン入出力ポート設定(ll)
        cmd_buf(0) = &H37
        cmd_buf(1) = &HFF
        カメレオンコマンド書込(cmd_buf, 2)
        カメレオン制御ポート設定(PRG_READ_L)   'M0信号線をON（機能実験では不要の為）MMCのM0/M1信号線を初期化
        cmd_buf(0) = &H34
        cmd_buf(1) = &H0
        カメレオンコマンド書込(cmd_buf, 2)
        カメレオン制御ポート設定(フラグ１)   'M0信号線をON（機能実験では不要の為）MMCのM0/M1信号線を初期化
        カメレオン制御ポート設定(フラグ２)
        ' Each byte gets its own command buffer, and the abort flag is checked before each one.
        For i = 0 To (レングス - 1)
            If (書込中止SW = 1) Then
                Dim ua As System.Drawing.Color
                書込中止SW = 0
                書込中止オブジェクト.BackColor = 書込中止オブジェクト色
                Return 1
            End If
            j = 0
            j = コマンドバッファー作成(cmd_buf, j, "555", "AA", Hex(フラグ１), Hex(フラグ２))
            j = コマンドバッファー作成(cmd_buf, j, "AAA", "55", Hex(フラグ１), Hex(フラグ２))
            j = コマンドバッファー作成(cmd_buf, j, "555", "A0", Hex(フラグ１), Hex(フラグ２))
            b1 = データ(i + 変位)
            ' The target address is i, not i+変位, so writes start at 0 whatever the source offset.
            ' From i = &H10000, Hex(i) has five digits, so this call adds the &H34 prefix.
            j = コマンドバッファー作成(cmd_buf, j, Hex(i), Hex(b1), Hex(フラグ１), Hex(フラグ２))
            カメレオンコマンド書込(cmd_buf, j)   'ページごとの開始
            ' DoEvents runs once per 512 bytes, at i = 256, 768 and so on.
            If (((i) And (&H1FF)) = 256) Then
                System.Windows.Forms.Application.DoEvents()
            End If
            System.Threading.Thread.Sleep(0)
        Next i
        System.Threading.Thread.Sleep(10)
        ll = &HFF
        カメレオン入出力ポート設定(ll)
        カメレオン制御ポート設定(フラグ１)   'M0信号線をON（機能実験では不要の為）MMCのM0/M1信号線を初期化
        カメレオン制御ポート設定(フラグ２) 'PRG側を読み込み用にイニシャライズ
        'PRGイネーブル
        j = 0
        ' After programming, the same three-write F0 sequence used in erase is sent.
        j = コマンドバッファー作成(cmd_buf, j, "555", "AA", Hex(フラグ１), Hex(フラグ２))
        j = コマンドバッファー作成(cmd_buf, j, "AAA", "55", Hex(フラグ１), Hex(フラグ２))
        j = コマンドバッファー作成(cmd_buf, j, "555", "F0", Hex(フラグ１), Hex(フラグ２))

        'PRG側のリセット
        カメレオンコマンド書込(cmd_buf, j)

        ll = &HFE
        カメレオン入出力ポート設定(ll)


        タイマー表示()
        System.Windows.Forms.Application.DoEvents()
        Return 0
    End Function
    '==========================================================
    ' 機能   : マッパー番号_000_読取
    ' 解説　 :
    ' 引数   : データ:読取り対象のデータ
    '　　   : アドレス:読取り開始アドレス
    '                     　種類   :読取り対象の種類 0:データ１:文字
    ' 戻り値 :
    '==========================================================
    Public Sub マッパー番号_000_読取(ByVal データ() As Byte, ByVal アドレス As Integer, ByVal 読取サイズ As Integer, ByVal 回数 As Integer, ByVal 区分 As Integer, ByVal フラグ１ As Integer, ByVal フラグ２ As Integer, ByVal listview1 As ListView)
        Dim cmd_buf(64) As Byte
        Dim seg_num As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ll As Integer
        Dim string_buf As String
        Dim 行数, 総和 As Integer
        Dim 文字列() As String
        Dim 文字列2() As String
        Dim cnt As Integer
        Dim ll1 As Integer
        Dim add1 As Integer
        Dim tmp_buf() As String

        ' This routine shows a MsgBox instead of adding a list row when the device is closed.
        If オープンＳＷ = 0 Then 'ＰＩＣ３２ＵＳＢのデバイスが未接続の場合
            MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
            Exit Sub
        End If
        ReDim 文字列(0)
        文字列(0) = "ADRESS +0 +1 +2 +3 +4 +5 +6 +7  +8 +9 +A +B +C +D +E +F  :SUM"
        tmp_buf = 文字列
        listview1.Items.Add(New ListViewItem(tmp_buf))
        出力サイズ = 0
        行数 = 0
        総和 = 0
        If (区分 = 0) Then
            add1 = &H1
        Else
            add1 = &H1
        End If
        ' Each pass resets the ports and address. 信号線値 must be set before データ読取, which passes it
        ' to the control port.
        For k = 0 To (回数 - 1) Step add1
            ll = &HFE
            カメレオン入出力ポート設定(ll)
            カメレオン制御ポート設定(PRG_READ_L)   'M0信号線をON（機能実験では不要の為）MMCのM0/M1信号線を初期化
            アドレス設定(アドレス)
            信号線値 = フラグ２
            データ読取(データ, 読取サイズ)
            ' One dump row per 4096 bytes. 行数 labels the rows and keeps rising by &H1000 across
            ' all passes.
            For i = 0 To 読取サイズ - 4096 Step 4096
                サム表示(データ, i, 行数, 表示内容)
                ReDim 文字列2(0)
                文字列2(0) = 表示内容

                tmp_buf = 文字列2
                listview1.Items.Add(New ListViewItem(tmp_buf))
                総和 = 総和 + (CType("&H" & Mid(listview1.Items(listview1.Items.Count - 1).SubItems(0).Text, 60, 2), Integer))
                行数 = 行数 + &H1000
                If (読取サイズ <= &H1000) Then
                    Exit For
                End If
            Next i
            ' 区分 0 adds a subtotal row after passes 3, 7, 11, 15 and 19, and 区分 1 after 15, 31, 47
            ' and 63. Each subtotal then restarts from 0.
            If (区分 = 0) Then
                If (k = 3) Or (k = 7) Or (k = 11) Or (k = 15) Or (k = 19) Then
                    ' Right(Hex(総和), 2) keeps the low two hex digits. For example, &H1A3 shows as
                    ' "A3".
                    listview1.Items.Add(New ListViewItem("                                                         : ** " & Microsoft.VisualBasic.Right(Hex(総和), 2)))
                    総和 = 0
                End If
            End If
            If (区分 = 1) Then
                If (k = 15) Or (k = 31) Or (k = 47) Or (k = 63) Then
                    listview1.Items.Add(New ListViewItem("                                                         : ** " & Microsoft.VisualBasic.Right(Hex(総和), 2)))
                    総和 = 0
                End If
            End If
            ' 読取データ must have room for 回数 × 読取サイズ bytes, and 出力サイズ is the running offset.
            For j = 0 To 読取サイズ - 1
                読取データ(出力サイズ + j) = データ(j)
            Next j

            出力サイズ = 出力サイズ + 読取サイズ

        Next k

        ReDim 文字列(0)
        文字列(0) = ""
        tmp_buf = 文字列
        listview1.Items.Add(New ListViewItem(tmp_buf))
        ' Scrolls so the last row added is visible.
        If (listview1.Items.Count > 0) Then
            listview1.EnsureVisible((listview1.Items.Count - 1))
        End If
    End Sub

End Module
