''' <summary>
''' Reads and writes a 131072-byte flash image through USB command packets, driven by two button
''' handlers that log progress to ListView1. Both handlers send each 16-bit value as its low byte
''' after &amp;H31 and its high byte after &amp;H32, followed by &amp;H87. Packets go out through
''' カメレオンコマンド書込 with the port setting at &amp;HFF, and the setting switches to &amp;HF9 before any
''' sequence whose answer is fetched with DLL_USB_BULK_READ. The read handler saves the image to a
''' fixed file, while the write handler loads a fixed file, erases eight blocks, then programs 1024
''' pages of 128 bytes. The 処理中 flag keeps either handler from starting while one of them is
''' running.
''' </summary>
Public Class テスト機能
    ''' <summary>
    ''' Loop counter for the status polls in the write handler, which also reads it after each poll
    ''' loop to tell whether all ten polls ran.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Both handlers declare a local j that hides this field, so neither of them reads or writes
    ''' it.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Busy flag: set at the start of either handler and cleared in its Finally block, so a click
    ''' that arrives through DoEvents returns at once.
    ''' </summary>
    Dim 処理中 As Boolean

    '---------------------------------------------------------------------------------------------
    'クリック時 プロシージャ
    '---------------------------------------------------------------------------------------------
    'N64_FLASH_MN63F81からの読込
    '---------------------------------------------------------------------------------------------
    Private Sub N64_FL_MN63F81読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N64_FL_MN63F81読込ボタン.Click
        Dim pin_out As Integer
        Dim data(64) As Byte
        Dim prog_data(131072) As Byte
        Dim Address As Integer
        Dim Address_mask As Integer
        Dim command_data As Integer
        Dim command_low As Integer
        Dim k As Integer
        Dim result As Integer
        Dim fs As System.IO.FileStream
        Dim j As Integer
        ' Holds the whole image as four 32768-byte chunks; the highest index written is 98304 +
        ' 32752 + 15 = 131071, the last element.
        Dim str_buf(131071) As Byte
        Dim data_buf As Integer
        Dim str() As String
        Dim str_write As System.Windows.Forms.ListViewItem

        ' The flag is set before Try, so the Finally only ever clears a flag that this call set.
        If 処理中 Then Exit Sub
        処理中 = True
        Try

        ReDim str(0)
        str(0) = "読込スタート"
        str_write = New System.Windows.Forms.ListViewItem(str)
        ListView1.Items.Add(str_write)

        '---------------------------------------------------------------------------
        'カメレオンの設定 
        '----------------------------------------------------------------------------
        pin_out = &HFF
        カメレオン入出力ポート設定(pin_out)

        ' One 34-byte packet goes out before reading: address &H801 with mask 0, then the value
        ' &HF000, then 0, in the same shape as the erase and program packets in the write handler.
        Address = &H801
        Address_mask = 0
        command_data = &HF000
        command_low = &H0

        ' Bytes 0 to 15 carry the address and mask, and each of the spans 16-24 and 25-33 carries
        ' one more 16-bit value.
        data(0) = &H33 : data(1) = &HE9
        data(2) = &H31 : data(3) = &HFF And Address
        data(4) = &H32 : data(5) = &HFF And (Address >> 8)
        data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
        data(9) = &H31 : data(10) = &HFF And Address_mask
        data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
        data(13) = &H87 : data(14) = &H33 : data(15) = &H89
        data(16) = &H33 : data(17) = &H81
        data(18) = &H31 : data(19) = &HFF And command_data
        data(20) = &H32 : data(21) = &HFF And (command_data >> 8)
        data(22) = &H87 : data(23) = &H33 : data(24) = &H89
        data(25) = &H33 : data(26) = &H81
        data(27) = &H31 : data(28) = &HFF And command_low
        data(29) = &H32 : data(30) = &HFF And (command_low >> 8)
        data(31) = &H87 : data(32) = &H33 : data(33) = &HC9

        result = カメレオンコマンド書込(data, 34)

        Address = &HA800
        Address_mask = &H0

        data_buf = 0
        ' The bounds are fixed when the loop starts, so Address takes only &HA800 and &HA801;
        ' together with the two mask values below, this gives four passes of 32768 bytes, 131072
        ' in all.
        For Address = Address To Address + 1
            ' Step &H8000 yields 0 and &H8000; the next value, &H10000, is past &HFFFF and ends
            ' the loop.
            For Address_mask = 0 To &HFFFF Step &H8000
                pin_out = &HFF
                カメレオン入出力ポート設定(pin_out)
                data(0) = &H33 : data(1) = &HE9
                data(2) = &H31 : data(3) = &HFF And Address
                data(4) = &H32 : data(5) = &HFF And (Address >> 8)
                data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
                data(9) = &H31 : data(10) = &HFF And Address_mask
                data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
                data(13) = &H87 : data(14) = &H33 : data(15) = &H89
                result = カメレオンコマンド書込(data, 16)

                pin_out = &HF9
                カメレオン入出力ポート設定(pin_out)

                ' 2048 rounds of 16 bytes fill one 32768-byte chunk.
                For j = 0 To 32767 Step 16

                    ' Eight identical 6-byte groups make a 48-byte packet, and the bulk read that
                    ' follows asks for 16 bytes, two per group.
                    For k = 0 To 47 Step 6
                        data(k) = &H33 : data(k + 1) = &H9
                        data(k + 2) = &H33 : data(k + 3) = &H89
                        data(k + 4) = &H41 : data(k + 5) = &H42
                    Next k
                    カメレオンコマンド書込(data, 48)

                    '--------------------------------
                    'APIを呼ぶとイベント（DoEvents）が失われますのでコマンド発行後に必ず入れる
                    '--------------------------------
                    result = DLL_USB_BULK_READ(CUSB_HANDLE, GPFW_RPIPE, data, 16)
                    ' Each 4-byte group is stored with its two byte pairs swapped: received bytes
                    ' 0 and 1 go to offsets 2 and 3, and bytes 2 and 3 go to offsets 0 and 1. For
                    ' j = 16 in the first chunk, data(0) lands in str_buf(18) and data(2) in
                    ' str_buf(16).
                    str_buf(data_buf + j + 2) = data(0)
                    str_buf(data_buf + j + 3) = data(1)
                    str_buf(data_buf + j + 0) = data(2)
                    str_buf(data_buf + j + 1) = data(3)
                    str_buf(data_buf + j + 6) = data(4)
                    str_buf(data_buf + j + 7) = data(5)
                    str_buf(data_buf + j + 4) = data(6)
                    str_buf(data_buf + j + 5) = data(7)
                    str_buf(data_buf + j + 10) = data(8)
                    str_buf(data_buf + j + 11) = data(9)
                    str_buf(data_buf + j + 8) = data(10)
                    str_buf(data_buf + j + 9) = data(11)
                    str_buf(data_buf + j + 14) = data(12)
                    str_buf(data_buf + j + 15) = data(13)
                    str_buf(data_buf + j + 12) = data(14)
                    str_buf(data_buf + j + 13) = data(15)

                    ' The handler runs on the UI thread, and this keeps the list repainting. Any
                    ' other button clicked now runs inside this loop, except the read and write
                    ' buttons, which are ignored while either handler is running.
                    My.Application.DoEvents()
                Next j
                ' Chunk offsets run 0, 32768, 65536, 98304.
                data_buf = data_buf + 32768
            Next Address_mask
        Next Address

        ' FileMode.Create replaces any existing file at this fixed path, and the file is opened
        ' only after all four chunks are read, so an exception during the read leaves it
        ' untouched.
        fs = New System.IO.FileStream("D:\n64\get2.fla", _
            System.IO.FileMode.Create, _
            System.IO.FileAccess.Write)

        ' Writes the full buffer, exactly 131072 bytes.
        fs.Write(str_buf, 0, 131072)

        fs.Close()
        fs.Dispose()

        ReDim str(0)
        str(0) = "読込終了しました"
        str_write = New System.Windows.Forms.ListViewItem(str)
        ListView1.Items.Add(str_write)
        Finally
            処理中 = False
        End Try
    End Sub

    '---------------------------------------------------------------------------------------------
    'クリック時 プロシージャ
    '---------------------------------------------------------------------------------------------
    'N64_FLASH_MN63F81へ書込
    '---------------------------------------------------------------------------------------------
    Private Sub N64_FL_MN63F81書込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N64_FL_MN63F81書込ボタン.Click
        Dim data(64) As Byte
        Dim pin_out As Integer
        Dim fs As System.IO.FileStream
        Dim Address As Integer
        Dim Address_mask As Integer
        Dim j As Integer  'ブロックNo
        Dim l As Integer
        Dim k As Integer '一時的に使う
        Dim m As Integer   '一時的に使う
        Dim result As Integer
        Dim str() As String
        Dim str_data As System.Windows.Forms.ListViewItem
        Dim size As Integer
        Dim write_data_pointer As Integer
        Dim ll As Integer

        If 処理中 Then Exit Sub
        処理中 = True
        Try

        ' write_data_pointer is the offset in prog_data of the next 128-byte page, and ll is the
        ' page number sent with the &HA500 packet, running from 0 to 1023.
        write_data_pointer = 0
        ll = 0

        '書込みデータの読込
        Dim prog_data(131072) As Byte

        ' If the file is missing, the exception still passes through the Finally, which clears
        ' 処理中.
        fs = New System.IO.FileStream("d:\N64\PUT2.fla", System.IO.FileMode.Open, _
        System.IO.FileAccess.Read)

        ' If the file holds fewer than 131072 bytes, the rest of prog_data keeps its initial
        ' zeros, and those zeros are programmed too.
        size = fs.Read(prog_data, 0, 131072)

        fs.Close()
        fs.Dispose()

        ReDim str(0)

        str(0) = "書込みを開始しました"
        str_data = New System.Windows.Forms.ListViewItem(str)
        ListView1.Items.Add(str_data)

        ReDim str(0)

        str(0) = "イレーズ中・・・"
        str_data = New System.Windows.Forms.ListViewItem(str)
        ListView1.Items.Add(str_data)
        ListView1.EnsureVisible(ListView1.Items.Count - 1)

        'セクターイレース
        pin_out = &HF9
        カメレオン入出力ポート設定(pin_out)

        ' Erase runs for j = 0, &H80, and so on up to &H380, which is eight blocks; the loop ends
        ' once j passes &H3FF.
        j = 0
        Do
            pin_out = &HFF : カメレオン入出力ポート設定(pin_out)

            Address = &H801
            Address_mask = 0

            ' The first packet sends &H4B00 and then the block number j to &H801, and the second
            ' sends &H7800 and then 0.
            k = &H4B00
            l = j
            data(0) = &H33 : data(1) = &HE9
            data(2) = &H31 : data(3) = &HFF And Address
            data(4) = &H32 : data(5) = &HFF And (Address >> 8)
            data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
            data(9) = &H31 : data(10) = &HFF And Address_mask
            data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
            data(13) = &H87 : data(14) = &H33 : data(15) = &H89
            data(16) = &H33 : data(17) = &H81
            data(18) = &H31 : data(19) = &HFF And k 'LSB
            data(20) = &H32 : data(21) = &HFF And (k >> 8) 'MSB
            data(22) = &H87 : data(23) = &H33 : data(24) = &H89
            data(25) = &H33 : data(26) = &H81
            data(27) = &H31 : data(28) = &HFF And l
            data(29) = &H32 : data(30) = &HFF And (l >> 8)
            data(31) = &H87 : data(32) = &H33 : data(33) = &HC9
            result = カメレオンコマンド書込(data, 34)

            Address = &H801
            Address_mask = 0

            k = &H7800
            l = 0
            data(0) = &H33 : data(1) = &HE9
            data(2) = &H31 : data(3) = &HFF And Address
            data(4) = &H32 : data(5) = &HFF And (Address >> 8)
            data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
            data(9) = &H31 : data(10) = &HFF And Address_mask
            data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
            data(13) = &H87 : data(14) = &H33 : data(15) = &H89
            data(16) = &H33 : data(17) = &H81
            data(18) = &H31 : data(19) = &HFF And k 'LSB
            data(20) = &H32 : data(21) = &HFF And (k >> 8) 'MSB
            data(22) = &H87 : data(23) = &H33 : data(24) = &H89
            data(25) = &H33 : data(26) = &H81
            data(27) = &H31 : data(28) = &HFF And l
            data(29) = &H32 : data(30) = &HFF And (l >> 8)
            data(31) = &H87 : data(32) = &H33 : data(33) = &HC9
            result = カメレオンコマンド書込(data, 34)

            ' Status polls address &H800 with mask 0, then switch to &HF9 and read back two bytes.
            Address = &H800
            Address_mask = 0

            ' Up to ten polls with one second between them, so about ten seconds per block. If no
            ' accepted status arrives, an error entry is added and the handler stops.
            For i = 0 To 10 - 1

                pin_out = &HFF : カメレオン入出力ポート設定(pin_out)
                'IDの開放
                data(0) = &H33 : data(1) = &HE9
                data(2) = &H31 : data(3) = &HFF And Address
                data(4) = &H32 : data(5) = &HFF And (Address >> 8)
                data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
                data(9) = &H31 : data(10) = &HFF And Address_mask
                data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
                data(13) = &H87 : data(14) = &H33 : data(15) = &H89
                result = カメレオンコマンド書込(data, 16)
                'ステータスリードモード
                pin_out = &HF9 : カメレオン入出力ポート設定(pin_out)
                'データブロック

                data(0) = &H33 : data(1) = &H9

                data(2) = &H33 : data(3) = &HC9
                data(4) = &H41 : data(5) = &H42

                カメレオンコマンド書込(data, 6)

                '--------------------------------
                'APIを呼ぶとイベント（DoEvents）が失われますのでコマンド発行後に必ず入れる
                '--------------------------------
                result = DLL_USB_BULK_READ(CUSB_HANDLE, GPFW_RPIPE, data, 2)

                ' Either &H88 &H00 or &HFF &HFF counts as a finished erase, and any other pair
                ' waits a second before polling again.
                If ((data(0) = &H88) AndAlso (data(1) = 0)) OrElse ((data(0) = &HFF) AndAlso (data(1) = &HFF)) Then
                    ReDim str(0)
                    str(0) = "ブロックNo:" & Hex(j) & " イレーズOK　ステータス[0088/FFFF]"
                    str_data = New System.Windows.Forms.ListViewItem(str)
                    ListView1.Items.Add(str_data)
                    ListView1.EnsureVisible(ListView1.Items.Count - 1)
                    Exit For
                Else
                    My.Application.DoEvents()
                    System.Threading.Thread.Sleep(1000)
                End If
            Next i
            ' i reaches 10 only when the For loop ran to its end without Exit For. Exit Sub still
            ' runs the Finally, but the remaining blocks are neither erased nor programmed.
            If i = 10 Then
                pin_out = &HFF : カメレオン入出力ポート設定(pin_out)
                ReDim str(0)
                str(0) = "ブロックNo:" & Hex(j) & " イレーズエラー"
                str_data = New System.Windows.Forms.ListViewItem(str)
                ListView1.Items.Add(str_data)
                Exit Sub
            End If

            j = j + &H80

        Loop Until j > &H3FF
        ReDim str(0)
        str(0) = "イレーズが終了しました"
        str_data = New System.Windows.Forms.ListViewItem(str)
        ListView1.Items.Add(str_data)

        '----------------------------
        '書込開始
        '----------------------------

        j = 0
        ' Programs 1024 pages: j steps by &H80 from 0 until it passes &H1FFFF, and each pass uses
        ' 128 bytes of prog_data, so the whole 131072-byte image is sent.
        Do

            pin_out = &HFF : カメレオン入出力ポート設定(pin_out)

            Address = &H801
            Address_mask = 0

            ' Three 34-byte packets come before each page: &HD200 then 0 to &H801, 0 then 0 to
            ' &H800, and &HB400 then 0 to &H801.
            k = &HD200
            l = 0
            data(0) = &H33 : data(1) = &HE9
            data(2) = &H31 : data(3) = &HFF And Address
            data(4) = &H32 : data(5) = &HFF And (Address >> 8)
            data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
            data(9) = &H31 : data(10) = &HFF And Address_mask
            data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
            data(13) = &H87 : data(14) = &H33 : data(15) = &H89
            data(16) = &H33 : data(17) = &H81
            data(18) = &H31 : data(19) = &HFF And k 'LSB
            data(20) = &H32 : data(21) = &HFF And (k >> 8) 'MSB
            data(22) = &H87 : data(23) = &H33 : data(24) = &H89
            data(25) = &H33 : data(26) = &H81
            data(27) = &H31 : data(28) = &HFF And l
            data(29) = &H32 : data(30) = &HFF And (l >> 8)
            data(31) = &H87 : data(32) = &H33 : data(33) = &HC9
            result = カメレオンコマンド書込(data, 34)

            Address = &H800
            Address_mask = 0

            k = 0
            l = 0
            data(0) = &H33 : data(1) = &HE9
            data(2) = &H31 : data(3) = &HFF And Address
            data(4) = &H32 : data(5) = &HFF And (Address >> 8)
            data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
            data(9) = &H31 : data(10) = &HFF And Address_mask
            data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
            data(13) = &H87 : data(14) = &H33 : data(15) = &H89
            data(16) = &H33 : data(17) = &H81
            data(18) = &H31 : data(19) = &HFF And k 'LSB
            data(20) = &H32 : data(21) = &HFF And (k >> 8) 'MSB
            data(22) = &H87 : data(23) = &H33 : data(24) = &H89
            data(25) = &H33 : data(26) = &H81
            data(27) = &H31 : data(28) = &HFF And l
            data(29) = &H32 : data(30) = &HFF And (l >> 8)
            data(31) = &H87 : data(32) = &H33 : data(33) = &HC9
            result = カメレオンコマンド書込(data, 34)

            Address = &H801
            Address_mask = 0

            k = &HB400
            l = 0
            data(0) = &H33 : data(1) = &HE9
            data(2) = &H31 : data(3) = &HFF And Address
            data(4) = &H32 : data(5) = &HFF And (Address >> 8)
            data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
            data(9) = &H31 : data(10) = &HFF And Address_mask
            data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
            data(13) = &H87 : data(14) = &H33 : data(15) = &H89
            data(16) = &H33 : data(17) = &H81
            data(18) = &H31 : data(19) = &HFF And k 'LSB
            data(20) = &H32 : data(21) = &HFF And (k >> 8) 'MSB
            data(22) = &H87 : data(23) = &H33 : data(24) = &H89
            data(25) = &H33 : data(26) = &H81
            data(27) = &H31 : data(28) = &HFF And l
            data(29) = &H32 : data(30) = &HFF And (l >> 8)
            data(31) = &H87 : data(32) = &H33 : data(33) = &HC9
            result = カメレオンコマンド書込(data, 34)

            Address = &H800
            Address_mask = 0

            'IDコマンド
            data(0) = &H33 : data(1) = &HE9
            ' Address &H800 is sent on its own just before the page data.
            data(2) = &H31 : data(3) = &HFF And Address
            data(4) = &H32 : data(5) = &HFF And (Address >> 8)
            data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
            data(9) = &H31 : data(10) = &HFF And Address_mask
            data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
            data(13) = &H87 : data(14) = &H33 : data(15) = &H89
            result = カメレオンコマンド書込(data, 16)


            'データ書き込み
            For m = 0 To 127 Step 8
                ' Sixteen 40-byte packets cover the page, each with eight data bytes as four
                ' 16-bit values. They go out in the order m+2,m+3, then m,m+1, then m+6,m+7, then
                ' m+4,m+5, which matches the pair swap of the read handler, so a file it saved
                ' goes back in the order it was read. For m = 8 on the first page, the first value
                ' is prog_data(10) and prog_data(11).
                data(0) = &H33 : data(1) = &H81

                '書込みデータ
                data(2) = &H31 : data(3) = prog_data(write_data_pointer + m + 2) : data(4) = &H87
                data(5) = &H32 : data(6) = prog_data(write_data_pointer + m + 3) : data(7) = &H87
                data(8) = &H33 : data(9) = &H89
                data(10) = &H33 : data(11) = &H81

                data(12) = &H31 : data(13) = prog_data(write_data_pointer + m) : data(14) = &H87
                data(15) = &H32 : data(16) = prog_data(write_data_pointer + m + 1) : data(17) = &H87
                data(18) = &H33 : data(19) = &H89
                data(20) = &H33 : data(21) = &H81

                data(22) = &H31 : data(23) = prog_data(write_data_pointer + m + 6) : data(24) = &H87
                data(25) = &H32 : data(26) = prog_data(write_data_pointer + m + 7) : data(27) = &H87
                data(28) = &H33 : data(29) = &H89
                data(30) = &H33 : data(31) = &H81

                '書込みデータ
                data(32) = &H31 : data(33) = prog_data(write_data_pointer + m + 4) : data(34) = &H87
                data(35) = &H32 : data(36) = prog_data(write_data_pointer + m + 5) : data(37) = &H87
                data(38) = &H33 : data(39) = &H89

                カメレオンコマンド書込(data, 40)

                '--------------------------------
                'APIを呼ぶとイベント（DoEvents）が失われますのでコマンド発行後に必ず入れる
                '--------------------------------
                My.Application.DoEvents()

            Next m

            write_data_pointer = write_data_pointer + 128

            Address = &H801
            Address_mask = 0

            ' After the page data, &HA500 is sent with the page number in ll, 0 for the first page
            ' and 1023 for the last, and then ll advances.
            k = &HA500
            l = ll
            data(0) = &H33 : data(1) = &HE9
            data(2) = &H31 : data(3) = &HFF And Address
            data(4) = &H32 : data(5) = &HFF And (Address >> 8)
            data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
            data(9) = &H31 : data(10) = &HFF And Address_mask
            data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
            data(13) = &H87 : data(14) = &H33 : data(15) = &H89
            data(16) = &H33 : data(17) = &H81
            data(18) = &H31 : data(19) = &HFF And k 'LSB
            data(20) = &H32 : data(21) = &HFF And (k >> 8) 'MSB
            data(22) = &H87 : data(23) = &H33 : data(24) = &H89
            data(25) = &H33 : data(26) = &H81
            data(27) = &H31 : data(28) = &HFF And l
            data(29) = &H32 : data(30) = &HFF And (l >> 8)
            data(31) = &H87 : data(32) = &H33 : data(33) = &HC9
            result = カメレオンコマンド書込(data, 34)
            ll = ll + 1

            Address = &H800
            Address_mask = 0

            ' Polls up to ten times without sleeping until the status reads 00 00. Unlike the
            ' erase polls, running out of polls logs nothing, and the loop moves on to the next
            ' page.
            For i = 0 To 10 - 1

                'IDの開放
                pin_out = &HFF : カメレオン入出力ポート設定(pin_out)
                data(0) = &H33 : data(1) = &HE9
                data(2) = &H31 : data(3) = &HFF And Address
                data(4) = &H32 : data(5) = &HFF And (Address >> 8)
                data(6) = &H87 : data(7) = &H33 : data(8) = &HA9
                data(9) = &H31 : data(10) = &HFF And Address_mask
                data(11) = &H32 : data(12) = &HFF And (Address_mask >> 8)
                data(13) = &H87 : data(14) = &H33 : data(15) = &H89
                result = カメレオンコマンド書込(data, 16)
                'ステータスリードモード
                pin_out = &HF9 : カメレオン入出力ポート設定(pin_out)
                'データブロック
                data(0) = &H33 : data(1) = &H9
                data(2) = &H33 : data(3) = &HC9
                data(4) = &H41 : data(5) = &H42
                カメレオンコマンド書込(data, 6)

                '--------------------------------
                'APIを呼ぶとイベント（DoEvents）が失われますのでコマンド発行後に必ず入れる
                '--------------------------------
                result = DLL_USB_BULK_READ(CUSB_HANDLE, GPFW_RPIPE, data, 2)

                If ((data(0) = 0) AndAlso (data(1) = 0)) Then
                    Exit For
                Else
                    My.Application.DoEvents()
                End If
            Next i

            j = j + &H80

        Loop Until j > &H1FFFF

        ' Sets the port back to &HFF, since the last status poll left it at &HF9.
        pin_out = &HFF : カメレオン入出力ポート設定(pin_out)
        ReDim str(0)
        str(0) = "書込が終了しました"
        str_data = New System.Windows.Forms.ListViewItem(str)
        ListView1.Items.Add(str_data)
        Finally
            処理中 = False
        End Try
    End Sub
End Class
