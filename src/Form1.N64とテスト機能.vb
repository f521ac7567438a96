' Reads and writes the N64 EEPROM and reads the MN63F81 flash through the USB interface, and also
' patches a local file as a test. Every hardware transfer is built from three bit-level senders:
' L_BIT, H_BIT and CLK each push one fixed command block to カメレオンコマンド書込. RW_ADD_SEND and
' DATA_Write turn a value into eight of those L_BIT/H_BIT calls, sent most significant bit first,
' and DATA_READ gathers eight one-bit reads into a byte. The EEPROM and flash handlers all share
' the form-level ReadBuffer, which each handler reallocates before use.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Structure
    Structure COLORREF
        ''' <summary>
        ''' Three 8-bit channels with no alpha; the Color overload copies R, G and B and drops
        ''' Color.A.
        ''' </summary>
        Public Red As Byte
        Public Green As Byte
        Public Blue As Byte

        ''' <summary>
        ''' Parameters shadow the fields, so Me is needed to reach the fields.
        ''' </summary>
        Public Sub New(ByVal Red As Byte, ByVal Green As Byte, ByVal Blue As Byte)
            Me.Red = Red
            Me.Green = Green
            Me.Blue = Blue
        End Sub

        Public Sub New(ByVal Color As System.Drawing.Color)
            Red = Color.R
            Green = Color.G
            Blue = Color.B
        End Sub
    End Structure

    '-------------------------------------------------------
    'N64 EEP読込
    '---------------------------------------------------

    Private Sub Button_N64_EEP読込_Click(sender As Object, e As EventArgs)
        ' i, a1 and lvi are declared but never given a value in this handler.
        Dim i As Integer
        Dim FS As FileStream

        Dim a(0) As String
        Dim lvi As ListViewItem
        Dim items() As String

        ' ReadBuffer is reallocated to 2048 bytes, although only the first 512 are filled and
        ' saved here.
        ReDim ReadBuffer(2048 - 1)

        '表示
        a(0) = "EEPROM読込中・・・"
        ' The one-element string array becomes a single-column ListView row, and EnsureVisible
        ' scrolls it into view; the write handler logs the same way.
        items = a
        lvi = New ListViewItem(items)
        ListView1.Items.Add(lvi)
        ListView1.EnsureVisible(ListView1.Items.Count - 1)

        'A0-A7

        'ア ドレ スと機器ア ドレスの送信　
        カメレオン入出力ポート設定(&HFF) '出力
        カメレオン制御ポート設定(&HED) 'bit4=0

        Dim a1 As Integer
        ' a2 is the byte offset of the current 8-byte block and a3 the loop counter; both step by
        ' 8, so they stay equal.
        Dim a2 As Integer = 0
        Dim a3 As Integer = 0

        ' Each pass sends the same fixed bit sequence, then the block number and eight data reads,
        ' so the 64 passes (a3 = 0, 8, …, 504) fill bytes 0 to 511.
        Do
            L_BIT() 'アドレスL
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            H_BIT()
            CLK()

            'D00000110
            '下位アドレス下位ビットから送る(下位アドレスA0-A7
            L_BIT() 'アドレスL
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            H_BIT()

            'D000000000
            '上位アドレス上位ビットから送る
            L_BIT() '上位アドレスA7-A15(上位アドレスは指定時と同じ)
            L_BIT() 'この時間が最小
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            H_BIT() 'Read
            CLK() 'ACK
            CLK() 'データ読込みサイクル1CLK
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()

            '末尾処理
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            H_BIT()
            L_BIT()
            L_BIT()


            'ア ドレ ス の 送 信
            RW_ADD_SEND(a2)  '上位は通常はLowレベル
            ' The block number from RW_ADD_SEND is followed by one high bit and a clock before the
            ' port is switched for reading.
            H_BIT()
            CLK() 'ACK

            カメレオン入出力ポート設定(&HFE) 'bit4=1 Write用ポートに割り込みかけないと制御信号が出ない

            ' Each of the 8 reads stores one byte at a2 + a4, so block 3 (a2 = 24) fills
            ' ReadBuffer(24) to ReadBuffer(31); DoEvents keeps the form responsive between the
            ' slow USB round trips.
            For a4 As Integer = 0 To 7
                ReadBuffer(a2 + a4) = DATA_READ()
                My.Application.DoEvents()
            Next

            カメレオン入出力ポート設定(&HFF) 'bit4=1

            ' The port is set back to &HFF before this, so the closing high bit and 16 clocks go
            ' out with the same port setting used for the address phase.
            H_BIT()
            CLK() 'ACK
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            'Stopタイミング

            a2 = a2 + 8
            a3 = a3 + 8
        Loop Until a3 > 511
        ダンプ表示2(0)

        ' FileMode.Create replaces any earlier file, and only the 512 bytes read above are written
        ' out.
        FS = New FileStream("D:\N64\GET1.EEP", FileMode.Create, FileAccess.Write)
        FS.Write(ReadBuffer, 0, 512)
        FS.Close()

        MsgBox("EEPファイルの出力が終わりました")

    End Sub

    ''' <summary>
    ''' Sends a byte offset as an 8-bit block number, most significant bit first, using one H_BIT or
    ''' L_BIT per bit.
    ''' </summary>
    Private Sub RW_ADD_SEND(ByVal アドレス As Integer)


        'ア ドレスと機器ア ドレスの送信　
        アドレス = アドレス / 8 '上位は通常はLowレベル


        ' Callers pass multiples of 8, so the division is exact; offset 24 becomes block 3 and is
        ' sent as L,L,L,L,L,L,H,H.
        Dim a0 As Integer
        For i As Integer = 0 To 7
            ' Subtraction binds tighter than >>, so the shift is by 7 - i: i = 0 takes bit 7 and i
            ' = 7 takes bit 0.
            a0 = (アドレス >> 7 - i) And 1
            If a0 = 1 Then
                H_BIT()
            Else
                L_BIT()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads one byte as eight single-bit samples, first sample as the most significant bit.
    ''' </summary>
    Private Function DATA_READ() As Integer
        Dim items(32) As Byte
        Dim a As Byte
        Dim READ_DATA As String
        Dim Rdata As String
        READ_DATA = ""
        ' The bulk read uses items as its receive buffer and overwrites the start of it, so the
        ' 33-byte command is rebuilt on every pass.
        For j As Integer = 0 To 7 'データ読込み

            items(0) = &H33
            items(1) = &HE9
            items(2) = &H33
            items(3) = &HED
            items(4) = &H33
            items(5) = &HE9
            items(6) = &H33
            items(7) = &HED
            items(8) = &H33
            items(9) = &HE9
            items(10) = &H33
            items(11) = &HED
            items(12) = &H33
            items(13) = &HE9
            items(14) = &H40
            items(15) = &H33
            items(16) = &HED
            items(17) = &H33
            items(18) = &HE9
            items(19) = &H33
            items(20) = &HED
            items(21) = &H33
            items(22) = &HE9
            items(23) = &H33
            items(24) = &HED
            items(25) = &H33
            items(26) = &HE9
            items(27) = &H33
            items(28) = &HED
            items(29) = &H33
            items(30) = &HE9
            items(31) = &H33
            items(32) = &HED

            カメレオンコマンド書込(items, 33)
            a = DLL_USB_BULK_READ(CUSB_HANDLE, GPFW_RPIPE, items, 1)
            ' Only bit 0 of the returned byte is kept, as the character "0" or "1".
            Rdata = CStr((items(0) And 1))

            ' After eight passes the string holds eight digits; "00000101" converts to 5, so the
            ' result is always 0 to 255.
            READ_DATA = READ_DATA & Rdata
        Next

        '整数2進数に変換
        DATA_READ = Convert.ToInt32(READ_DATA, 2)
    End Function
    ''' <summary>
    ''' Same MSB-first bit sending as RW_ADD_SEND but with no division, so &amp;HA5 goes out as
    ''' H,L,H,L,L,H,L,H.
    ''' </summary>
    Private Sub DATA_Write(ByVal EEP_DATA As Integer)
        Dim a0 As Integer
        For i As Integer = 0 To 7
            a0 = (EEP_DATA >> 7 - i) And 1
            If a0 = 1 Then
                H_BIT()
            Else
                L_BIT()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sends one low data bit as a 36-byte command; it differs from H_BIT only in where the second
    ''' &amp;H30,&amp;H1 pair sits (bytes 28–29 here, 12–13 there).
    ''' </summary>
    Private Sub L_BIT()
        '0000 HighImpedance
        '0001 High=0
        '0010 Low=1
        '0011 Mode 

        'データ出力Lowビット
        Dim items(35) As Byte
        items(0) = &H33
        items(1) = &HE9
        items(2) = &H30
        items(3) = &H0
        items(4) = &H33
        items(5) = &HED
        items(6) = &H33
        items(7) = &HE9
        items(8) = &H33
        items(9) = &HED
        items(10) = &H33
        items(11) = &HE9
        items(12) = &H33
        items(13) = &HED
        items(14) = &H33
        items(15) = &HE9
        items(16) = &H33
        items(17) = &HED
        items(18) = &H33
        items(19) = &HE9
        items(20) = &H33
        items(21) = &HED
        items(22) = &H33
        items(23) = &HE9
        items(24) = &H33
        items(25) = &HED
        items(26) = &H33
        items(27) = &HE9
        items(28) = &H30
        items(29) = &H1
        items(30) = &H33
        items(31) = &HED
        items(32) = &H33
        items(33) = &HE9
        items(34) = &H33
        items(35) = &HED

        カメレオンコマンド書込(items, 36)
    End Sub

    ''' <summary>
    ''' Sends one high data bit; apart from bytes 12–13 and 28–29, its command block is identical to
    ''' L_BIT's.
    ''' </summary>
    Private Sub H_BIT()
        '0000 HighImpedance
        '0001 High=0
        '0010 Low=1
        '0011 Mode 
        Dim items(35) As Byte 'クラス配列の定義
        'データ出力Highビット
        items(0) = &H33
        items(1) = &HE9
        items(2) = &H30
        items(3) = &H0
        items(4) = &H33
        items(5) = &HED
        items(6) = &H33
        items(7) = &HE9
        items(8) = &H33
        items(9) = &HED
        items(10) = &H33
        items(11) = &HE9
        items(12) = &H30
        items(13) = &H1
        items(14) = &H33
        items(15) = &HED
        items(16) = &H33
        items(17) = &HE9
        items(18) = &H33
        items(19) = &HED
        items(20) = &H33
        items(21) = &HE9
        items(22) = &H33
        items(23) = &HED
        items(24) = &H33
        items(25) = &HE9
        items(26) = &H33
        items(27) = &HED
        items(28) = &H33
        items(29) = &HE9
        items(30) = &H33
        items(31) = &HED
        items(32) = &H33
        items(33) = &HE9
        items(34) = &H33
        items(35) = &HED
        カメレオンコマンド書込(items, 36)
    End Sub
    ''' <summary>
    ''' A 32-byte block of alternating &amp;H33,&amp;HE9 and &amp;H33,&amp;HED pairs, with no
    ''' &amp;H30 pair, so it clocks without setting a data bit.
    ''' </summary>
    Private Sub CLK()
        '0000 HighImpedance
        '0001 High=0
        '0010 Low=1
        '0011 Mode 

        Dim items(31) As Byte
        items(0) = &H33
        items(1) = &HE9
        items(2) = &H33
        items(3) = &HED
        items(4) = &H33
        items(5) = &HE9
        items(6) = &H33
        items(7) = &HED
        items(8) = &H33
        items(9) = &HE9
        items(10) = &H33
        items(11) = &HED
        items(12) = &H33
        items(13) = &HE9
        items(14) = &H33
        items(15) = &HED
        items(16) = &H33
        items(17) = &HE9
        items(18) = &H33
        items(19) = &HED
        items(20) = &H33
        items(21) = &HE9
        items(22) = &H33
        items(23) = &HED
        items(24) = &H33
        items(25) = &HE9
        items(26) = &H33
        items(27) = &HED
        items(28) = &H33
        items(29) = &HE9
        items(30) = &H33
        items(31) = &HED

        カメレオンコマンド書込(items, 32)
    End Sub
    ''' <summary>
    ''' Writes WriteData to the EEPROM in 8-byte blocks; 書き込むファイル is called first, before any bits
    ''' are sent.
    ''' </summary>
    Private Sub Button_N64_EEP書込_Click(sender As Object, e As EventArgs)
        ReDim ReadBuffer(2048 - 1)

        書き込むファイル()


        'データ/アドレスパルスモード選択(1)--
        '0000 HighImpedance
        '0001 High=0
        '0010 Low=1
        '0011 Mode 


        Dim a(0) As String
        Dim lvi As ListViewItem
        Dim items() As String


        'EEP String

        a(0) = "EEPROM書込中・・・"
        items = a
        lvi = New ListViewItem(items)
        ListView1.Items.Add(lvi)
        ListView1.EnsureVisible(ListView1.Items.Count - 1)

        'A0-A7

        'ア ドレ スと機器ア ドレスの送信　
        カメレオン入出力ポート設定(&HFF)
        カメレオン制御ポート設定(&HED) 'bit4=0

        Dim a1 As Integer
        Dim a2 As Integer = 0
        Dim a3 As Integer = 0
        ' non_a only counts the delay clocks after each block.
        Dim non_a As Integer

        ' The prefix matches the read handler's up to the last eight bits before RW_ADD_SEND, so
        ' the two sequences differ only in the pattern that follows.
        Do
            ' D0 0000 00100 010 0 000
            '上位アドレス上位５bitから送る(上位アドレスはA9-A5(512byte/4096なので、A11-A10はLOW固定))
            L_BIT() 'アドレスL
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            H_BIT()
            CLK()

            'D00000110
            '下位アドレス下位ビットから送る(下位アドレスA0-A2 .high
            L_BIT() 'アドレスL
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            H_BIT()

            'D000000000
            '上位アドレス上位ビットから送る
            L_BIT() '上位アドレスA7-A15(上位アドレスは指定時と同じ)
            L_BIT() 'この時間が最小
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            H_BIT() 'Read
            CLK() 'ACK
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()
            CLK()

            ' Here the pattern ends L,H after the five lows and the high, where the read handler
            ' ends L,L.
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            H_BIT()
            L_BIT()
            H_BIT()

            'ここにデータを入れる
            RW_ADD_SEND(a2)  '上位は通常はLowレベル

            ' Each byte goes straight out as 8 bits after the block number, with no port change
            ' and no ACK between bytes.
            For a4 As Integer = 0 To 7
                DATA_Write(WriteData(a2 + a4))
                My.Application.DoEvents()
            Next
            H_BIT()
            CLK() 'ACK
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            L_BIT()
            H_BIT()
            CLK() 'ACK
            ' 2048 clock pulses follow every block before the next address is sent.
            For non_a = 0 To 2048 - 1
                CLK()
            Next

            a2 = a2 + 8
            ' The loop runs 256 times (a3 = 0 to 2040), so WriteData is read at offsets 0 to 2047.
            a3 = a3 + 8
        Loop Until a3 > 2047

        a(0) = "EEPROM書込み終了"
        items = a
        lvi = New ListViewItem(items)
        ListView1.Items.Add(lvi)
        ListView1.EnsureVisible(ListView1.Items.Count - 1)


    End Sub

    '-------------------------------------------------------
    'N64フラッシュROM MN63F81 読込
    '---------------------------------------------------
    Private Sub Button_N64_FL_MN63F81読込_Click(sender As Object, e As EventArgs)
        ' Sends a setup command, then reads four 32 KB blocks into ReadBuffer and saves them to a
        ' file.
        Dim c As Integer
        Dim items(64) As Byte '
        Dim READ_データ As Integer
        Dim MODE_ADD As Integer
        Dim MODE_DATA As Integer
        Dim WRITE_ADD As Integer

        ' 128 KB matches the four 32 KB blocks read below.
        ReDim ReadBuffer(128 * 1024 - 1)


        Dim a1 As Integer

        Dim a(0) As String
        Dim lvi As ListViewItem
        Dim items1() As String


        'EEP String

        a(0) = "読込スタート"

        items1 = a
        lvi = New ListViewItem(items1)
        ListView1.Items.Add(lvi)


        カメレオン入出力ポート設定(&HFF)


        'データ/アドレスパルスモード選択(1)--
        '0000 HighImpedance
        '0001 High=0
        '0010 Low=1
        '0011 Mode 

        MODE_ADD = &H800 + 1
        ' Each 16-bit value is sent as low byte then high byte after &H31 and &H32: MODE_ADD =
        ' &H801 gives &H01 then &H08, and WRITE_ADD = &HF000 gives &H00 then &HF0.
        MODE_DATA = 0
        WRITE_ADD = &HF000
        READ_データ = 0

        items(0) = &H33
        items(1) = &HE9

        '単発書き込みモードへの移行(2)
        items(2) = &H31
        items(3) = MODE_ADD And &HFF
        items(4) = &H32
        items(5) = (MODE_ADD >> 8) And &HFF
        items(6) = &H87
        items(7) = &H33
        items(8) = &HA9

        items(9) = &H31
        items(10) = MODE_DATA And &HFF
        items(11) = &H32
        items(12) = (MODE_DATA >> 8) And &HFF
        items(13) = &H87
        items(14) = &H33
        items(15) = &H89

        items(16) = &H33
        items(17) = &H81

        items(18) = &H31
        items(19) = WRITE_ADD And &HFF
        items(20) = &H32
        items(21) = (WRITE_ADD >> 8) And &HFF
        items(22) = &H87
        items(23) = &H33
        items(24) = &H89

        items(25) = &H33
        items(26) = &H81
        items(27) = &H31
        items(28) = READ_データ And &HFF
        items(29) = &H32
        items(30) = (READ_データ >> 8) And &HFF
        items(31) = &H87
        items(32) = &H33
        items(33) = &HC9

        c = カメレオンコマンド書込(items, 34)

        ' 1024 * 42 is 43008 (&HA800); it is sent as &H00, &HA8, and the next loop value 43009 as
        ' &H01, &HA8.
        MODE_ADD = 1024 * 42
        MODE_DATA = 0

        ' The bound MODE_ADD + 1 is evaluated once, before the loop starts, so the loop runs
        ' exactly twice, for 43008 and 43009.
        For MODE_ADD = MODE_ADD To MODE_ADD + 1

            ' With step 32768 and limit &HFFFF, MODE_DATA takes only 0 and 32768 (low byte &H00,
            ' high bytes &H00 and &H80), giving 2 × 2 = 4 blocks.
            For MODE_DATA = 0 To &HFFFF Step 1024 * 32

                カメレオン入出力ポート設定(&HFF)

                'アドレス(1)‐
                items(0) = &H33
                items(1) = &HE9
                items(2) = &H31
                items(3) = MODE_ADD And &HFF
                items(4) = &H32
                items(5) = (MODE_ADD >> 8) And &HFF
                items(6) = &H87
                items(7) = &H33
                items(8) = &HA9

                items(9) = &H31
                items(10) = MODE_DATA And &HFF
                items(11) = &H32
                items(12) = (MODE_DATA >> 8) And &HFF
                items(13) = &H87
                items(14) = &H33
                items(15) = &H89
                c = カメレオンコマンド書込(items, 16)


                'アドレス(1)

                'データパタン1(1)‐
                カメレオン入出力ポート設定(&HF9)

                ' 2048 passes per block, each sending one 48-byte command and reading 16 bytes.
                For _dataOffset = 0 To 1024 * 32 - 1 Step 16
                    ' Fills items(0) to items(47) with 8 copies of the same 6-byte group.
                    For _commandOffset = 0 To 47 Step 6
                        items(_commandOffset) = &H33
                        items(_commandOffset + 1) = &H9
                        items(_commandOffset + 2) = &H33
                        items(_commandOffset + 3) = &H89
                        items(_commandOffset + 4) = &H41
                        items(_commandOffset + 5) = &H42
                    Next
                    カメレオンコマンド書込(items, 48)
                    'データパタン1(3)
                    c = DLL_USB_BULK_READ(CUSB_HANDLE, GPFW_RPIPE, items, 16)

                    ' Within each group of four, the two 16-bit halves are swapped: received bytes
                    ' 0,1,2,3 land at offsets 2,3,0,1.
                    ReadBuffer(a1 + _dataOffset + 2) = items(0)
                    ReadBuffer(a1 + _dataOffset + 3) = items(1)
                    ReadBuffer(a1 + _dataOffset + 0) = items(2)
                    ReadBuffer(a1 + _dataOffset + 1) = items(3)


                    ReadBuffer(a1 + _dataOffset + 6) = items(4)
                    ReadBuffer(a1 + _dataOffset + 7) = items(5)
                    ReadBuffer(a1 + _dataOffset + 4) = items(6)
                    ReadBuffer(a1 + _dataOffset + 5) = items(7)

                    ReadBuffer(a1 + _dataOffset + 10) = items(8)
                    ReadBuffer(a1 + _dataOffset + 11) = items(9)
                    ReadBuffer(a1 + _dataOffset + 8) = items(10)
                    ReadBuffer(a1 + _dataOffset + 9) = items(11)

                    ReadBuffer(a1 + _dataOffset + 14) = items(12)
                    ReadBuffer(a1 + _dataOffset + 15) = items(13)
                    ReadBuffer(a1 + _dataOffset + 12) = items(14)
                    ReadBuffer(a1 + _dataOffset + 13) = items(15)
                    My.Application.DoEvents()
                Next
                ' a1 starts at 0 and grows by 32768 per block, so after the fourth block it
                ' reaches 131072, the end of ReadBuffer.
                a1 = a1 + (1024 * 32)
            Next
        Next

        ダンプ表示2(0)

        Dim FS As FileStream
        FS = New FileStream("D:\n64\get1.fla", FileMode.Create, FileAccess.Write)
        FS.Write(ReadBuffer, 0, 128 * 1024)
        FS.Close()
        FS.Dispose()
    End Sub
    ''' <summary>
    ''' Reads a fixed file from d:\0000, rewrites its bytes in 3-byte steps and saves the result
    ''' under the same name in d:\0001.
    ''' </summary>
    Private Sub テスト機能ボタン_Click(sender As Object, e As EventArgs) Handles テスト機能ボタン.Click
        Dim filename1 As String
        Dim READPATH1 As String
        Dim WRITEPATH1 As String
        Dim FS As FileStream
        Dim i2 As Integer
        Dim readLength As Integer
        ' A VB array bound is the last index, so this holds 2 MB plus one byte; Read fills at most
        ' the first 2 MB and readLength records how many bytes arrived.
        Dim buffer(2048 * 1024) As Byte

        filename1 = "KSN 201206.nes"

        READPATH1 = "d:\0000\" & filename1
        WRITEPATH1 = "d:\0001\" & filename1

        FS = New FileStream(READPATH1, FileMode.Open, FileAccess.Read)
        readLength = FS.Read(buffer, 0, 2048 * 1024)
        FS.Close()
        FS.Dispose()

        ' Starts after the first 16 bytes and checks each 3-byte step up to offset 458752.
        For i2 = &H10 To 4096 * 112 Step 3

            ' Four &HFF bytes in a row end the scan at once; the offset is shown in hex.
            If buffer(i2 + 0) = &HFF And buffer(i2 + 1) = &HFF And buffer(i2 + 2) = &HFF And buffer(i2 + 3) = &HFF Then
                MsgBox("最後 " & Hex(i2))
                Exit For
            End If
            ' Three &HFF bytes are left unchanged and reported; the scan then continues.
            If buffer(i2 + 0) = &HFF And buffer(i2 + 1) = &HFF And buffer(i2 + 2) = &HFF Then
                MsgBox("途中 " & Hex(i2))
            Else
                ' In every other group, the two bytes after i2 are set to zero and the byte at i2
                ' is kept.
                buffer(i2 + 1) = 0
                buffer(i2 + 2) = 0
            End If
        Next

        ' Runs only when the file is exactly 4096 × 384 + 16 = 1,572,880 bytes long, and passes
        ' MemSet2 the offset &HFA010, value 0 and count 4096.
        If readLength = 4096 * 384 + &H10 Then
            MemSet2(buffer, &HFA010, 0, 4096)
            MsgBox("DPCM CLEAR")
        End If


        ' Writes back exactly readLength bytes, so the output file has the same length as the
        ' input.
        FS = New FileStream(WRITEPATH1, FileMode.Create, FileAccess.Write)
        FS.Write(buffer, 0, readLength)
        FS.Close()
        FS.Dispose()
        MsgBox("end")

    End Sub


End Class
