' Reads a menu code table from a text file and patches a working byte image in place. It finds
' unused runs of bytes that are all zero or all PRG_READ_L, rewrites three-byte sequences found by
' scanning, and writes fixed byte runs at given offsets through the map1_* helpers. 拡張コントローラ命令検索
' counts two byte patterns into Found4016Count and Found4016XCount and sets 空必要サイズ, and
' 拡張コントローラ変更２ reads both later to choose its patch layout, so the search must run first.
' バンクアドレス設定処理 loads hexadecimal offsets from an .ADR file named after the input and patches WRKデータ
' at each listed offset. Each map1_* helper copies a short byte array into WRKデータ and returns the
' offset just past what it wrote, so calls can be chained.
Partial Module Module1

    'MMC3のｱﾄﾞﾚｽ表ｾｯﾄ
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'メニュー.COD  読込
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function メニューコード読込() As Integer
        ' Each line of メニュー.COD is split at the first comma, or at the first 、 if there is no
        ' comma. The left part is widened to full-width characters and stored as the label. The
        ' right part is parsed as hexadecimal and masked with 1023, so only its low ten bits are
        ' kept. For example, "A,41F" stores "Ａ" with &H41F And 1023 = &H1F. Lines with neither
        ' separator are skipped and not counted. If the file is absent, the function returns
        ' without reading anything.
        Dim sr As System.IO.StreamReader
        Dim readStr As String
        Dim chkdat As String
        Dim midsiz As Integer
        Dim prgfnam, bufstr As String
        Dim 行番号 As Integer = 0

        prgfnam = 実行フォルダ名 & "\メニュー.COD"
        If Not System.IO.File.Exists(prgfnam) Then
            Exit Function
        End If
        sr = New System.IO.StreamReader(prgfnam, System.Text.Encoding.Default)

        メニューコード_データ件数 = 0
        LIST_MSG(prgfnam & "「メニュー.COD」ファイルを読込ます")
        ' Entries are stored from index zero on every call, because the count is reset just above.
        ' Earlier contents are overwritten, not appended.
        Do While sr.Peek() >= 0
            readStr = sr.ReadLine()
            行番号 += 1
            chkdat = readStr
            ' InStr is 1-based, so midsiz is the separator's character position and zero means it
            ' was not found.
            midsiz = InStr(chkdat, ",")
            If midsiz = 0 Then
                midsiz = InStr(chkdat, "、")
                If midsiz = 0 Then
                    Continue Do
                End If
            End If
            ' A code that is not hex makes CLng throw, and the message gives the 1-based line
            ' number. The count is not advanced, so the label already stored in that slot is
            ' overwritten by the next good line.
            Try
                If midsiz <> 0 Then
                    ' Mid with midsiz - 1 keeps only the characters before the separator.
                    bufstr = Mid(chkdat, 1, midsiz - 1)
                    bufstr = StrConv(bufstr, VbStrConv.Wide, 0)
                    メニューコード_漢字データ(メニューコード_データ件数) = bufstr
                    メニューコード_16進データ(メニューコード_データ件数) = CLng("&H" & Mid(chkdat, midsiz + 1, chkdat.Length - midsiz)) And 1023
                    メニューコード_データ件数 = メニューコード_データ件数 + 1
                End If
            Catch eObj As Exception
                MsgBox("メニュー.COD の" & 行番号 & "行目のレコードのコードが１６進ではありません")
            End Try
        Loop
        sr.Close()
    End Function
    ''' <summary>
    ''' Scans backward from PRGサイズ - &amp;H10 down to PRGサイズ - &amp;H2000 for the highest offset
    ''' where eight bytes are all PRG_READ_L or all zero. At the first hit it stores that offset at
    ''' PRGサイズ - 4 and - 3, low byte then high byte. It then overwrites the eight bytes with a fixed
    ''' sequence and returns the offset. It returns 0 if the window holds no such run. With PRGサイズ =
    ''' &amp;H8000 the scan covers &amp;H7FF0 down to &amp;H6000.
    ''' </summary>
    Public Function ＲＡＭ４_空サーチ(データ() As Byte) As Integer
        Dim f_ad As Integer
        Dim ａｄ As Integer
        Dim ｄｅ_ad As Integer
        Dim ret_adr As Integer
        ｄｅ_ad = PRGサイズ - &H2000
        ａｄ = PRGサイズ - &H10
        f_ad = ｄｅ_ad
        For ｉ As Integer = ａｄ To f_ad Step -1
            ' The empty branch means a match. The run must be uniform, so a mix of PRG_READ_L and
            ' zero bytes is skipped.
            If データ(ｉ + 0) = PRG_READ_L And データ(ｉ + 1) = PRG_READ_L And データ(ｉ + 2) = PRG_READ_L And データ(ｉ + 3) = PRG_READ_L And データ(ｉ + 4) = PRG_READ_L And データ(ｉ + 5) = PRG_READ_L And データ(ｉ + 6) = PRG_READ_L And データ(ｉ + 7) = PRG_READ_L Then

            ElseIf データ(ｉ + 0) = 0 And データ(ｉ + 1) = 0 And データ(ｉ + 2) = 0 And データ(ｉ + 3) = 0 And データ(ｉ + 4) = 0 And データ(ｉ + 5) = 0 And データ(ｉ + 6) = 0 And データ(ｉ + 7) = 0 Then
            Else
                Continue For
            End If
            ' ret_adr keeps only the low 16 bits of the offset and is used only in the log line.
            ret_adr = ｉ And &HFFFF
            LIST_MSG("*NMI:" & Hex(ret_adr) & " 確保アドレス:" & Hex(ｉ))
            データ(PRGサイズ - 4) = CByte(ｉ And 255)
            データ(PRGサイズ - 3) = CByte((ｉ >> 8) And 255)

            データ(ｉ + 0) = 169
            データ(ｉ + 1) = 128
            データ(ｉ + 2) = &H8D
            データ(ｉ + 3) = 1
            データ(ｉ + 4) = GPFW_WRITE3
            データ(ｉ + 5) = 76
            データ(ｉ + 6) = 1
            データ(ｉ + 7) = GPFW_BREAD
            Return ｉ
        Next ｉ
        LIST_MSG("空き領域無し2")
        Return 0
    End Function
    ''' <summary>
    ''' Counts offsets holding &amp;HAD, 22, GPFW_READ into Found4016Count and offsets holding
    ''' &amp;HBD, 22, GPFW_READ into Found4016XCount. Only when both counts are nonzero is GPFW_SET
    ''' chosen; otherwise IndexA is chosen. The choice is stored in 空必要サイズ for 拡張コントローラ変更２ and also
    ''' returned.
    ''' </summary>
    Public Function 拡張コントローラ命令検索(wrkデータ() As Byte, PRGサイズ As Integer) As Integer
        Dim ｉ As Integer
        Dim ＰＣ As Integer
        Dim アドレス As Integer
        Dim ret_adr As Integer
        Dim nop_ctr As Integer
        ret_adr = 0
        ｉ = 0
        nop_ctr = 0
        Found4016Count = 0
        Found4016XCount = 0
        ' Stopping at PRGサイズ - 4 keeps the read at PC + 2 inside the image.
        For ＰＣ = 0 To PRGサイズ - 4
            If wrkデータ(ＰＣ) = &HAD And wrkデータ(ＰＣ + 1) = 22 And wrkデータ(ＰＣ + 2) = GPFW_READ Then
                Found4016Count = Found4016Count + 1
            End If
            If wrkデータ(ＰＣ) = &HBD And wrkデータ(ＰＣ + 1) = 22 And wrkデータ(ＰＣ + 2) = GPFW_READ Then
                Found4016XCount = Found4016XCount + 1
            End If
        Next
        If Found4016Count <> 0 And Found4016XCount <> 0 Then
            空必要サイズ = GPFW_SET
            Return GPFW_SET
        Else
            空必要サイズ = IndexA
            Return IndexA
        End If
    End Function
    ''' <summary>
    ''' Generalised empty-region search. It walks backward from PRGサイズ - 空サイズ to PRGサイズ - 検索サイズ and
    ''' returns the first offset where MemComp reports 0 against either pattern: 空サイズ bytes of
    ''' PRG_READ_L, or zeros. It returns 0 when nothing matches. Only 256 pattern bytes are filled
    ''' with PRG_READ_L, so 空サイズ is meant to stay at or below 256. Example: PRGサイズ &amp;H8000, 検索サイズ
    ''' &amp;H2000 and 空サイズ 16 tries &amp;H7FF0 first.
    ''' </summary>
    Public Function ＲＡＭ_空サーチ(データ() As Byte, PRGサイズ As Integer, 検索サイズ As Integer, 空サイズ As Integer) As Integer
        Dim nop_data(256) As Byte
        Dim nop_data2(256) As Byte
        Dim ret As Integer
        Dim j As Integer
        Dim f_ad As Integer
        Dim ａｄ As Integer
        Dim ｄｅ_ad As Integer
        Dim ret_adr As Integer
        For j = 0 To 255
            nop_data(j) = PRG_READ_L
            nop_data2(j) = 0
        Next
        ｄｅ_ad = PRGサイズ - 検索サイズ
        ａｄ = PRGサイズ - 空サイズ
        f_ad = ｄｅ_ad
        For ｉ As Integer = ａｄ To f_ad Step -1
            ret = MemComp(データ, ｉ, nop_data, 0, 空サイズ)
            If ret = 0 Then
                Return ｉ
            End If
            ret = MemComp(データ, ｉ, nop_data2, 0, 空サイズ)
            If ret = 0 Then
                Return ｉ
            End If
        Next ｉ
        Return 0
    End Function
    ''' <summary>
    ''' Rewrites each &amp;HAD,22,GPFW_READ triple to GPFW_GET followed by アドレス, low byte then high
    ''' byte. Each &amp;HBD triple gets アドレス + 10 instead, so the two kinds point at targets ten
    ''' bytes apart.
    ''' </summary>
    Public Function 拡張コントローラ変更(wrkデータ() As Byte, アドレス As Integer) As Integer
        Dim ｉ As Integer
        Dim ＰＣ As Integer
        Dim アドレス_2 As Integer
        Dim ret_adr As Integer
        Dim nop_ctr As Integer
        ret_adr = 0
        ｉ = 0
        nop_ctr = 0
        アドレス_2 = 0
        ' The bound PRGサイズ - 3 lets PC + 2 reach the last byte of the image.
        For ＰＣ = 0 To PRGサイズ - 3
            If wrkデータ(ＰＣ) = &HAD And wrkデータ(ＰＣ + 1) = 22 And wrkデータ(ＰＣ + 2) = GPFW_READ Then
                wrkデータ(ＰＣ) = GPFW_GET
                wrkデータ(ＰＣ + 1) = CByte(アドレス And 255)
                wrkデータ(ＰＣ + 2) = CByte((アドレス >> 8) And 255)
                nop_ctr = nop_ctr + 1
                アドレス_2 = 0
                ' Both tests run in order, so an offset below &H4000 ends with PC + &H8000 (for
                ' example, &H1000 gives &H9000). Offsets from &H8000 up leave 0.
                If ＰＣ < &H4000 Then アドレス_2 = ＰＣ + &H4000
                If ＰＣ < &H8000 Then アドレス_2 = ＰＣ + &H8000
            End If
            If wrkデータ(ＰＣ) = &HBD And wrkデータ(ＰＣ + 1) = 22 And wrkデータ(ＰＣ + 2) = GPFW_READ Then
                wrkデータ(ＰＣ) = GPFW_GET
                wrkデータ(ＰＣ + 1) = CByte((アドレス + 10) And 255)
                wrkデータ(ＰＣ + 2) = CByte(((アドレス + 10) >> 8) And 255)
                nop_ctr = nop_ctr + 1
                アドレス_2 = 0
                If ＰＣ < &H4000 Then アドレス_2 = ＰＣ + &H4000
                If ＰＣ < &H8000 Then アドレス_2 = ＰＣ + &H8000
            End If
        Next
    End Function
    ''' <summary>
    ''' Points every &amp;HAD,22,GPFW_READ triple at the 16-bit ファイルアドレス. Every &amp;HBD triple
    ''' points at that same address when 空必要サイズ is IndexA, and at address + 10 otherwise. Then the
    ''' add_data routine is copied to ファイル空アドレス位置. Requires 拡張コントローラ命令検索 to have set 空必要サイズ and
    ''' Found4016XCount first.
    ''' </summary>
    Public Function 拡張コントローラ変更２(wrkデータ() As Byte, ファイルアドレス As Integer) As Integer
        Dim ｉ As Integer
        Dim ＰＣ As Integer
        Dim アドレス_2 As Integer
        Dim ret_adr As Integer
        Dim nop_ctr As Integer
        Dim ﾌｱｲﾙｱﾄﾞﾚｽ As Integer
        Dim add_data() As Byte
        ret_adr = 0
        ｉ = 0
        nop_ctr = 0
        アドレス_2 = 0
        add_data = {&HAD, &H16, &H40, 41, &H3, &HF0, &H2, &H9, &H1, &H60, &HBD, &H16, &H40, &H4C, 0, 0}
        ﾌｱｲﾙｱﾄﾞﾚｽ = ファイルアドレス And 65535
        ' Bytes 14 and 15 hold ファイルアドレス + 3, low byte then high byte. For example, &H1C7F0 masks
        ' to &HC7F0, giving &HF3 and &HC7.
        add_data(14) = (ﾌｱｲﾙｱﾄﾞﾚｽ + 3) And 255
        add_data(15) = ((ﾌｱｲﾙｱﾄﾞﾚｽ + 3) >> 8) And 255
        For ＰＣ = 0 To PRGサイズ - 4
            If wrkデータ(ＰＣ) = &HAD And wrkデータ(ＰＣ + 1) = 22 And wrkデータ(ＰＣ + 2) = GPFW_READ Then
                wrkデータ(ＰＣ) = GPFW_GET
                wrkデータ(ＰＣ + 1) = ﾌｱｲﾙｱﾄﾞﾚｽ And 255
                wrkデータ(ＰＣ + 2) = (ﾌｱｲﾙｱﾄﾞﾚｽ >> 8) And 255
            End If
            If wrkデータ(ＰＣ) = &HBD And wrkデータ(ＰＣ + 1) = 22 And wrkデータ(ＰＣ + 2) = GPFW_READ Then
                If (空必要サイズ = IndexA) Then
                    wrkデータ(ＰＣ) = GPFW_GET
                    wrkデータ(ＰＣ + 1) = (ﾌｱｲﾙｱﾄﾞﾚｽ + 0) And 255
                    wrkデータ(ＰＣ + 2) = ((ﾌｱｲﾙｱﾄﾞﾚｽ + 0) >> 8) And 255
                Else
                    wrkデータ(ＰＣ) = GPFW_GET
                    wrkデータ(ＰＣ + 1) = (ﾌｱｲﾙｱﾄﾞﾚｽ + 10) And 255
                    wrkデータ(ＰＣ + 2) = ((ﾌｱｲﾙｱﾄﾞﾚｽ + 10) >> 8) And 255
                End If
            End If
        Next
        ' With IndexA only the first ten add_data bytes are copied, so the address in bytes 14 and
        ' 15 is written only in the sixteen-byte layout.
        If (空必要サイズ = IndexA) Then
            '８バンクアドレス書込
            For ｉ = 0 To 9 Step +1
                wrkデータ(ファイル空アドレス位置 + ｉ) = add_data(ｉ)
            Next
            ' In the ten-byte layout the first copied byte becomes 189 (&HBD) when the second
            ' search pattern was found.
            If Found4016XCount <> 0 Then
                wrkデータ(ファイル空アドレス位置) = 189
            End If
        Else
            For ｉ = 0 To 15 Step +1
                wrkデータ(ファイル空アドレス位置 + ｉ) = add_data(ｉ)
            Next
        End If
    End Function
    ''' <summary>
    ''' Works only for マッパー番号 2, 3, 66 or 87. It reads the file whose name is ファイル名 with its last
    ''' three characters replaced by ADR (for example, ROM.BIN gives ROM.ADR) and collects
    ''' hexadecimal offsets into mod_adr_lst. It returns the number of offsets patched, or 0 if the
    ''' mapper does not qualify, the file is missing, or the file lists no offsets.
    ''' </summary>
    Public Function バンクアドレス設定処理(ファイル名 As String) As Integer
        Dim ini_ad, non_finded As Integer
        Dim adr_fnam As String
        Dim ｉ, i2 As Integer
        Dim ﾊﾞﾝｸ指定数() As Integer
        ReDim ﾊﾞﾝｸ指定数(32)
        Dim ﾌｧｲﾙ出力データ(32, 4) As Byte
        Dim out_size As Integer
        Dim ﾊﾞｲﾄﾃﾞｰﾀ() As Byte
        ReDim ﾊﾞｲﾄﾃﾞｰﾀ(256)
        Dim ﾊﾞﾝｸ指定有り件数 As Integer
        mod_adr_lst_ctr = 0
        If Not (マッパー番号 = 2 Or _
                マッパー番号 = 3 Or _
                マッパー番号 = 66 Or _
                マッパー番号 = 87) Then
            Return 0
        End If
        adr_fnam = Mid(ファイル名, 1, ファイル名.Length - 3) & "ADR"
        If Not System.IO.File.Exists(adr_fnam) Then
            Return 0
        End If
        Dim sr As System.IO.StreamReader
        Dim readStr As String
        Dim chkdat As String
        Dim bank_adr_cnv As Integer
        sr = New System.IO.StreamReader(adr_fnam, System.Text.Encoding.Default)
        Try
        chkdat = String.Empty

        Do While sr.Peek() >= 0
            readStr = sr.ReadLine()
            ' Lines shorter than two characters are dropped before trimming. After trimming, a
            ' line that starts with *, ;, ', -, #, a double quote or / is treated as a comment.
            If readStr.Length < 2 Then
                Continue Do
            End If
            readStr = Trim(readStr)
            If Mid(readStr, 1, 1) = "*" Or _
                Mid(readStr, 1, 1) = ";" Or _
                Mid(readStr, 1, 1) = "'" Or _
                Mid(readStr, 1, 1) = "-" Or _
                Mid(readStr, 1, 1) = "#" Or _
                Mid(readStr, 1, 1) = """" Or _
                Mid(readStr, 1, 1) = "/" Then
                Continue Do
            End If
            bank_adr_cnv = 1
            readStr = Trim(readStr)
            ' Each non-blank comma-separated field becomes one entry, so one line may list several
            ' offsets. A field that is not hex makes CInt throw, and Finally closes the reader
            ' before the error leaves the method.
            Dim ary() As String = Split(readStr, ",", -1, CompareMethod.Text)
            For bank_adr_cnv = 0 To ary.Length - 1
                If Trim(ary(bank_adr_cnv)) = "" Then Continue For
                mod_adr_lst(mod_adr_lst_ctr) = CInt("&H" & Trim(ary(bank_adr_cnv)))
                mod_adr_lst_ctr += 1
            Next
        Loop
        Finally
        sr.Close()
        End Try
        If mod_adr_lst_ctr = 0 Then
            Return 0
        End If
        non_finded = 0
        'typ 2 3 66 87
        For ｉ = 0 To mod_adr_lst_ctr - 1
            ' The second byte written depends on the original first byte: &H00 for &H8D, &H9D and
            ' &H99, GPFW_SET for &H8E, and &H18 for &H8C. An offset whose byte matches none of
            ' these is left untouched and not counted.
            If WRKデータ(mod_adr_lst(ｉ)) = &H8D Then
                WRKデータ(mod_adr_lst(ｉ) + 0) = GPFW_GET
                WRKデータ(mod_adr_lst(ｉ) + 1) = &H0
                WRKデータ(mod_adr_lst(ｉ) + 2) = バンクアドレス変更Ｈ
                non_finded += 1
            End If
            If WRKデータ(mod_adr_lst(ｉ)) = &H9D Then
                WRKデータ(mod_adr_lst(ｉ) + 0) = GPFW_GET
                WRKデータ(mod_adr_lst(ｉ) + 1) = &H0
                WRKデータ(mod_adr_lst(ｉ) + 2) = バンクアドレス変更Ｈ
                non_finded += 1
            End If
            If WRKデータ(mod_adr_lst(ｉ)) = &H99 Then
                WRKデータ(mod_adr_lst(ｉ) + 0) = GPFW_GET
                WRKデータ(mod_adr_lst(ｉ) + 1) = &H0
                WRKデータ(mod_adr_lst(ｉ) + 2) = バンクアドレス変更Ｈ
                non_finded += 1
            End If

            If WRKデータ(mod_adr_lst(ｉ)) = &H8E Then
                WRKデータ(mod_adr_lst(ｉ) + 0) = GPFW_GET
                WRKデータ(mod_adr_lst(ｉ) + 1) = GPFW_SET
                WRKデータ(mod_adr_lst(ｉ) + 2) = バンクアドレス変更Ｈ
                non_finded += 1
            End If
            If WRKデータ(mod_adr_lst(ｉ)) = &H8C Then
                WRKデータ(mod_adr_lst(ｉ) + 0) = GPFW_GET
                WRKデータ(mod_adr_lst(ｉ) + 1) = &H18
                WRKデータ(mod_adr_lst(ｉ) + 2) = バンクアドレス変更Ｈ
                non_finded += 1
            End If
        Next
        If non_finded <> 0 Then
            LIST_MSG("バンクアドレス指定有 件数: " & non_finded & " ファイル名; " & ファイル名)
        End If
        Return non_finded
    End Function
    ''' <summary>
    ''' After the For loop, i equals the array length, so adr + i is the offset just past the
    ''' written bytes. For example, adr &amp;H100 with these three bytes returns &amp;H103.
    ''' </summary>
    Public Function map1_int_rts_mod(adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {GPFW_GET, &H38, &H5C}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' Writes four fixed bytes and returns adr + 4.
    ''' </summary>
    Public Function map1_set_rts_mod(adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H4C, &H8, &H5C, &H60}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function

    ''' <summary>
    ''' When jmp_adr is nonzero, bytes 4 and 5 carry it low byte then high byte. When it is 0, the
    ''' last four bytes are replaced by a fixed run of the same length, so adr + 7 is returned
    ''' either way.
    ''' </summary>
    Public Function map1_set_jmp_mod(adr As Integer, jmp_adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {GPFW_GET, &H8, &H5C, &H4C, jmp_adr And 255, (jmp_adr >> 8) And 255, &HEA}
        If jmp_adr = 0 Then
            wrk(3) = &HA9
            wrk(4) = &H0
            wrk(5) = &HF0
            wrk(6) = &HC
        End If
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' Writes &amp;H4C, GPFW_READ, &amp;H5C and GPFW_BREAD, and returns adr + 4.
    ''' </summary>
    Public Function map1_set2_rts_mod(adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H4C, GPFW_READ, &H5C, GPFW_BREAD}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' Same as map1_set2_rts_mod but with &amp;HA9 and &amp;H0 inserted before the last byte,
    ''' returning adr + 6.
    ''' </summary>
    Public Function map1_set2_clr_rts_mod(adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H4C, GPFW_READ, &H5C, &HA9, &H0, GPFW_BREAD}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' Same layout and jmp_adr = 0 substitution as map1_set_jmp_mod, with GPFW_READ as the second
    ''' byte.
    ''' </summary>
    Public Function map1_set2_jmp_mod(adr As Integer, jmp_adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {GPFW_GET, GPFW_READ, &H5C, &H4C, jmp_adr And 255, (jmp_adr >> 8) And 255, &HEA}
        If jmp_adr = 0 Then
            wrk(3) = &HA9
            wrk(4) = &H0
            wrk(5) = &HF0
            wrk(6) = &HC
        End If
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' Three leading bytes followed by the ten bytes that map1_prg_mod writes; returns adr + 13.
    ''' </summary>
    Public Function map1_prg_and_mod(adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H2D, &HFA, &H5F, &H18, &H6D, &HF9, &H5F, IndexA, &H9, 128, &H8D, &H15, &H51}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' The map1_prg_mod bytes followed by &amp;HA9 and &amp;H0; returns adr + 12.
    ''' </summary>
    Public Function map1_prg_clr_mod(adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H18, &H6D, &HF9, &H5F, IndexA, &H9, &H80, &H8D, &H15, &H51, &HA9, &H0}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' The ten-byte core that the other map1_prg_* helpers extend.
    ''' </summary>
    Public Function map1_prg_mod(adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H18, &H6D, &HF9, &H5F, IndexA, &H9, &H80, &H8D, &H15, &H51}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' The core followed by &amp;HA9, &amp;H0 and &amp;H60; returns adr + 13.
    ''' </summary>
    Public Function map1_prg_clr_rts_mod(adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H18, &H6D, &HF9, &H5F, IndexA, &H9, &H80, &H8D, &H15, &H51, &HA9, &H0, &H60}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' The core followed by &amp;H60; returns adr + 11.
    ''' </summary>
    Public Function map1_prg_rts_mod(adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H18, &H6D, &HF9, &H5F, IndexA, &H9, &H80, &H8D, &H15, &H51, &H60}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function

    ''' <summary>
    ''' map1_prg_and_mod with &amp;H60 appended; returns adr + 14.
    ''' </summary>
    Public Function map1_prg_rts_and_mod(adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H2D, &HFA, &H5F, &H18, &H6D, &HF9, &H5F, IndexA, &H9, 128, &H8D, &H15, &H51, &H60}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' The twelve map1_prg_clr_mod bytes followed by &amp;H4C and jmp_adr, low byte then high byte.
    ''' When jmp_adr is 0, the elements at IndexC and SFC_RAM_W_LO are overwritten instead, so those
    ''' constants must be indices below 15.
    ''' </summary>
    Public Function map1_prg_jmp_clr_mod(adr As Integer, jmp_adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H18, &H6D, &HF9, &H5F, IndexA, &H9, &H80, &H8D, &H15, &H51, &HA9, &H0, _
               &H4C, jmp_adr And 255, (jmp_adr >> 8) And 255}
        If jmp_adr = 0 Then
            wrk(IndexC) = GPFW_BUS
            wrk(SFC_RAM_W_LO) = 5
        End If
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function

    ''' <summary>
    ''' Warns without stopping when a nonzero jmp_adr lies fewer than 13 bytes past the low 16 bits
    ''' of adr. For example, adr &amp;H8000 with jmp_adr &amp;H8008 reports 5 missing bytes. With a
    ''' nonzero jmp_adr the trailing &amp;HEA is not written, so adr + 13 is returned. With 0, all
    ''' 14 bytes are written after the index-based substitutions.
    ''' </summary>
    Public Function map1_prg_jmp_mod(adr As Integer, jmp_adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        Dim wrk_siz As Integer
        Dim txt_wk() As String
        wrk = {&H18, &H6D, &HF9, &H5F, IndexA, &H9, &H80, &H8D, &H15, &H51, &H4C, jmp_adr And 255, (jmp_adr >> 8) And 255, &HEA}
        If jmp_adr <> 0 And (jmp_adr - (adr And 65535)) < wrk.Length - 1 Then
            MsgBox("map1_prg_jmp_modでJMPアドレスが無効です " & vbCrLf & " 行No:" & NIN1_EXE_NO + 1 & " ADR:" & Hex(adr) & " JMP_ADR:" & Hex(jmp_adr) & "不足バイト:" & wrk.Length - 1 - (jmp_adr - (adr And 65535)))
        End If
        If jmp_adr = 0 Then
            wrk(IndexA) = &HA9
            wrk(IndexB) = &H0
            wrk(IndexC) = &HF0
            wrk(SFC_RAM_W_LO) = &H5
        End If
        ad = adr
        wrk_siz = wrk.Length
        If jmp_adr <> 0 Then
            wrk_siz = wrk_siz - 1
        End If
        For i = 0 To wrk_siz - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' Seventeen bytes: the three leading bytes, the ten-byte core, then &amp;H4C, jmp_adr and
    ''' &amp;HEA. When jmp_adr is 0, the elements at SFC_RAM_W_LO, 14, 15 and GPFW_SET are replaced,
    ''' so those constants must index inside the array.
    ''' </summary>
    Public Function map1_prg_jmp_and_mod(adr As Integer, jmp_adr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H2D, &HFA, &H5F, &H18, &H6D, &HF9, &H5F, IndexA, &H9, &H80, &H8D, &H15, &H51, &H4C, jmp_adr And 255, (jmp_adr >> 8) And 255, &HEA}
        If jmp_adr = 0 Then
            wrk(SFC_RAM_W_LO) = &HA9
            wrk(14) = &H0
            wrk(15) = &HF0
            wrk(GPFW_SET) = &H2
        End If
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        Return i + ad
    End Function
    ''' <summary>
    ''' Writes the core and then nop_ctr bytes of &amp;HEA, returning adr + 10 + nop_ctr. A nop_ctr
    ''' of zero or less writes no padding and returns adr + 10.
    ''' </summary>
    Public Function map1_prg_nop_mod(adr As Integer, nop_ctr As Integer) As Integer
        Dim i, ad As Integer
        Dim wrk() As Byte
        wrk = {&H18, &H6D, &HF9, &H5F, IndexA, &H9, &H80, &H8D, &H15, &H51}
        ad = adr
        For i = 0 To wrk.Length - 1
            WRKデータ(ad + i) = wrk(i)
        Next i
        ad = ad + i
        For i = 0 To nop_ctr - 1
            WRKデータ(ad + i) = &HEA
        Next i
        Return i + ad
    End Function

End Module
