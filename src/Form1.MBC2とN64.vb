' Drives cartridge memory transfers through the カメレオン helper calls: reading and writing a 512-byte
' RAM window at &HA000, dumping SRAM and FLASH contents to fixed files, and erasing and then
' programming flash from a file in the FL_29L1100 handler. Every hardware step follows one
' pattern: set the IO port mode, set the control port, set an address, send command bytes, then
' read data bytes. Read results go into the shared ReadBuffer, which each operation resizes and
' which ダンプ表示2 shows or the SAV handler saves. 書き込むファイル loads file bytes into the shared WriteData
' that the write handlers consume. Progress and errors are appended to ListView1, and Thread.Sleep
' paces the erase status polling.
Imports System.Threading

Partial Public Class Form1
	Inherits System.Windows.Forms.Form


	'------------------------------------------------------------------------------------
	'■MBC2 RAM読込ボタンを押したとき
	'------------------------------------------------------------------------------------
	Private Sub Button_MBC2_RAM読込_Click(sender As Object, e As EventArgs)
		' Reads the RAM window at &HA000..&HA1FF byte by byte into ReadBuffer and lists it as a
		' hex dump. The reads are bracketed by the same six-byte command sequence, sent at address
		' 0 with both ports at &HFF: first with B(1) = &HA, and afterwards with B(1) = 0. After
		' each of the two sends the IO port is set to &HFE.
		Dim A As Integer
		' B has 65 elements. Only the first six are used here, and each single-byte read comes
		' back in B(0).
		Dim B(64) As Byte
		Dim bank1 As Integer
		Dim bank2 As Integer

		' ReDim without Preserve makes ReadBuffer exactly 512 zeroed bytes, one per address from
		' &HA000, which is what ダンプ表示2 reads as 32 rows of 16. Any larger buffer from an earlier
		' SRAM or FLASH read is dropped, so a later save writes 512 bytes.
		ReDim ReadBuffer(512 - 1)

		'-------------------------------------------
		'IOポート設定
		'-------------------------------------------
		A = &HFF
		カメレオン入出力ポート設定(A)

		'-------------------------------------------
		'制御ポート設定
		'-------------------------------------------
		カメレオン制御ポート設定(&HFF)

		'-------------------------------------------
		'アドレス設定
		'-------------------------------------------
		アドレス設定(&H0)

		' The opening sequence differs from the closing one only in its second byte, &HA here
		' against 0 at the end.
		B(0) = &H30                 'MOV A,#000                                                   30 00
		B(1) = &HA
		B(2) = &H33                 'MOVC @A+PC                                                   33
		B(3) = &HF7                 'DA                                                            F7
		B(4) = &H33                 'MOVC @A+PC                                                   33
		B(5) = &HFF                 'RET                                                          FF

		カメレオンコマンド書込(B, 6)

		'-------------------------------------------
		'IOポート設定
		'-------------------------------------------
		A = &HFE
		カメレオン入出力ポート設定(A)

		' Per address: set the control port to &HF9, set the address, send the one-byte command
		' &H40, read one byte into B(0), then return the control port to &HFF before storing. For
		' bank1 = &H1F the address is &HA01F and the byte lands in ReadBuffer(&H1F).
		For bank1 = 0 To 511

			'-------------------------------------------
			'制御ポート設定
			'-------------------------------------------
			カメレオン制御ポート設定(&HF9)

			'-------------------------------------------
			'アドレス設定
			'-------------------------------------------
			アドレス設定(&HA000 + bank1)

			B(0) = &H40
			カメレオンコマンド書込(B, 1)

			'-------------------------------------------
			'データエリア読込コマンド
			'-------------------------------------------
			カメレオンデータ読取(B, 1)

			'-------------------------------------------
			'制御ポート設定
			'-------------------------------------------
			カメレオン制御ポート設定(&HFF)

			ReadBuffer(bank1) = B(0)

		Next bank1

		' Second pass over the same 512 addresses with identical steps. It overwrites every entry
		' from the first pass, so the dump shows this pass's values.
		For bank2 = 0 To 511

			'-------------------------------------------
			'制御ポート設定
			'-------------------------------------------
			カメレオン制御ポート設定(&HF9)

			'-------------------------------------------
			'アドレス設定
			'-------------------------------------------
			アドレス設定(&HA000 + bank2)

			B(0) = &H40
			カメレオンコマンド書込(B, 1)

			'-------------------------------------------
			'データエリア読込コマンド
			'-------------------------------------------
			カメレオンデータ読取(B, 1)

			'-------------------------------------------
			'制御ポート設定
			'-------------------------------------------
			カメレオン制御ポート設定(&HFF)

			ReadBuffer(bank2) = B(0)

		Next bank2


		ダンプ表示2(&HA000)


		'-------------------------------------------
		'IOポート設定
		'-------------------------------------------
		A = &HFF
		カメレオン入出力ポート設定(A)

		'-------------------------------------------
		'制御ポート設定
		'-------------------------------------------
		カメレオン制御ポート設定(&HFF)

		'-------------------------------------------
		'アドレス設定
		'-------------------------------------------
		アドレス設定(&H0)

		' Closing sequence: identical to the opening one except that B(1) = 0.
		B(0) = &H30                 'MOV A,#000                                                   30 00
		B(1) = &H0
		B(2) = &H33                 'MOVC @A+PC                                                   33
		B(3) = &HF7                 'DA                                                            F7
		B(4) = &H33                 'MOVC @A+PC                                                   33
		B(5) = &HFF                 'RET                                                          FF

		カメレオンコマンド書込(B, 6)

		'-------------------------------------------
		'IOポート設定
		'-------------------------------------------
		A = &HFE
		カメレオン入出力ポート設定(A)


	End Sub


	'------------------------------------------------------------------------------------
	'■MBC2 RAM読込ファイル保存ボタンを押したとき
	'------------------------------------------------------------------------------------
	Private Sub Button_MBC2_RAMファイル保存_Click(sender As Object, e As EventArgs)
		' Saves ReadBuffer as it stands, so the file size follows whichever read filled it last:
		' 512 bytes after an MBC2 read or write, 32768 after the SRAM read, and 131072 after the
		' FLASH read.
		Dim F1 As String
		Dim F2 As IO.FileStream

		' Clearing FileName keeps the dialog from offering the previous choice as the default
		' name.
		SaveFileDialog1.FileName = ""
		'タイトルを設定する
		SaveFileDialog1.Title = "保存するファイル名を入力して下さい。"
		SaveFileDialog1.AddExtension = True
		'[ファイルの種類]に表示される選択肢を指定する
		SaveFileDialog1.Filter = _
			"SAVファイル(*.sav)|*.sav"

		'ダイアログを表示する
		If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

			'OKボタンがクリックされたとき、選択されたファイルに保存する
			F1 = SaveFileDialog1.FileName
			' FileMode.Create replaces an existing file of the same name instead of appending to
			' it.
			F2 = New IO.FileStream(F1, IO.FileMode.Create, IO.FileAccess.Write)
			F2.Write(ReadBuffer, 0, ReadBuffer.Length)
			F2.Close()

		End If

	End Sub


	'------------------------------------------------------------------------------------
	'■MBC2 RAM書込ボタンを押したとき
	'------------------------------------------------------------------------------------
	Private Sub Button_MBC2_RAM書込み_Click(sender As Object, e As EventArgs)

		' Writes the chosen file into the RAM window one byte per address. It then reads all 512
		' addresses back into ReadBuffer and dumps them, so the result can be compared with the
		' file. It uses the same opening and closing six-byte sequences as the read handler. The
		' IO port stays at &HFF during the writes and switches to &HFE only for the read-back.
		Dim A As Integer
		Dim B(64) As Byte
		Dim BANK1 As Integer
		Dim BANK2 As Integer

		' The resize happens before the file dialog, so a cancelled write still leaves ReadBuffer
		' as 512 zero bytes.
		ReDim ReadBuffer(512 - 1)


		WriteData = Nothing
		書き込むファイル()
		' WriteData is cleared before the dialog, so cancelling the dialog stops here.
		If WriteData Is Nothing Then Exit Sub

		'-------------------------------------------
		'IOポート設定
		'-------------------------------------------
		A = &HFF
		カメレオン入出力ポート設定(A)

		'-------------------------------------------
		'制御ポート設定
		'-------------------------------------------
		カメレオン制御ポート設定(&HFF)

		'-------------------------------------------
		'アドレス設定
		'-------------------------------------------
		アドレス設定(&H0)

		B(0) = &H30                 'MOV A,#000                                                   30 00
		B(1) = &HA
		B(2) = &H33                 'MOVC @A+PC                                                   33
		B(3) = &HF7                 'DA                                                            F7
		B(4) = &H33                 'MOVC @A+PC                                                   33
		B(5) = &HFF                 'RET                                                          FF

		カメレオンコマンド書込(B, 6)

		'-------------------------------------------
		'IOポート設定
		'-------------------------------------------
		A = &HFF
		カメレオン入出力ポート設定(A)

		'-------------------------------------------
		'制御ポート設定
		'-------------------------------------------
		カメレオン制御ポート設定(&HFF)

		' Writes one byte per address from &HA000 upward, at most 512 bytes, so the last address
		' is &HA1FF.
		For BANK1 = 0 To Math.Min(WriteData.Length, 512) - 1

			'-------------------------------------------
			'アドレス設定
			'-------------------------------------------
			アドレス設定(&HA000 + BANK1)

			' Per-byte write packet: same shape as the bracketing sequence, but B(1) carries the
			' file byte and B(3) is &HF5 instead of &HF7. For a file starting 12 34, address
			' &HA000 gets a packet with B(1) = &H12 and &HA001 one with B(1) = &H34.
			B(0) = &H30                 'MOV A,#000                                                   30 00
			' A file shorter than 512 bytes writes only that many addresses. An empty file gives
			' Math.Min = 0, so the loop runs from 0 to -1 and writes nothing.
			B(1) = WriteData(BANK1)
			B(2) = &H33                 'MOVC @A+PC                                                   33
			B(3) = &HF5                 'データライトアドレス
			B(4) = &H33                 'MOVC @A+PC                                                   33
			B(5) = &HFF                 'RET                                                          FF

			カメレオンコマンド書込(B, 6)

		Next BANK1

		'-------------------------------------------
		'IOポート設定
		'-------------------------------------------
		A = &HFE
		カメレオン入出力ポート設定(A)

		' The read-back covers all 512 addresses whatever the file length, using the read
		' handler's per-address steps. Addresses beyond a short file therefore show whatever they
		' already held.
		For BANK2 = 0 To 511

			'-------------------------------------------
			'制御ポート設定
			'-------------------------------------------
			カメレオン制御ポート設定(&HF9)

			'-------------------------------------------
			'アドレス設定
			'-------------------------------------------
			アドレス設定(&HA000 + BANK2)

			B(0) = &H40
			カメレオンコマンド書込(B, 1)

			'-------------------------------------------
			'データエリア読込コマンド
			'-------------------------------------------
			カメレオンデータ読取(B, 1)

			'-------------------------------------------
			'制御ポート設定
			'-------------------------------------------
			カメレオン制御ポート設定(&HFF)

			ReadBuffer(BANK2) = B(0)

		Next BANK2

		ダンプ表示2(&HA000)


		'-------------------------------------------
		'IOポート設定
		'-------------------------------------------
		A = &HFF
		カメレオン入出力ポート設定(A)

		'-------------------------------------------
		'制御ポート設定
		'-------------------------------------------
		カメレオン制御ポート設定(&HFF)

		'-------------------------------------------
		'アドレス設定
		'-------------------------------------------
		アドレス設定(&H0)

		' Closing sequence, the same as in the read handler, followed by setting the IO port back
		' to &HFE.
		B(0) = &H30                 'MOV A,#000                                                   30 00
		B(1) = &H0
		B(2) = &H33                 'MOVC @A+PC                                                   33
		B(3) = &HF7                 'DA                                                            F7
		B(4) = &H33                 'MOVC @A+PC                                                   33
		B(5) = &HFF                 'RET                                                          FF

		カメレオンコマンド書込(B, 6)

		'-------------------------------------------
		'IOポート設定
		'-------------------------------------------
		A = &HFE
		カメレオン入出力ポート設定(A)

	End Sub


	'------------------------------------------------------------------------------------
	'■書き込むファイル選択
	'------------------------------------------------------------------------------------
	Private Sub 書き込むファイル()
		' Shows an open dialog and, when a file is chosen, loads its entire contents into
		' WriteData. On cancel, WriteData is left as it was, so a caller that must detect a cancel
		' clears it first, as the MBC2 write does.
		Dim F1 As OpenFileDialog
		Dim F2 As IO.FileStream
		Dim F3 As IO.BinaryReader
		F1 = New OpenFileDialog()

		'[ファイルの種類]に表示される選択肢を指定する
		F1.Filter = ""
		'[ファイルの種類]ではじめに選択されるものを指定する
		'2番目や3番目を指定すれば、それらが選択されているようになる
		F1.FilterIndex = 1
		'タイトルを設定する
		F1.Title = "書き込むファイルを選択してください"

		'ダイアログを表示する
		If F1.ShowDialog() = DialogResult.OK Then

			F2 = New IO.FileStream(F1.FileName, IO.FileMode.Open, IO.FileAccess.Read)

			' ReDim to Length - 1 gives an array exactly as long as the file. A zero-byte file
			' yields an empty array rather than Nothing, so the callers' Nothing checks pass for
			' it.
			ReDim WriteData(F2.Length - 1)

			F3 = New IO.BinaryReader(F2)

			F3.Read(WriteData, 0, WriteData.Length)

			F3.Close()
			F2.Close()


		End If
	End Sub


	'------------------------------------------------------------------------------------
	'■メモリーダンプ表示　
	'------------------------------------------------------------------------------------
	Private Sub ダンプ表示2(先頭_ADDR As Integer)
		' Appends a header line, then 32 rows of 16 bytes from ReadBuffer(0..511) labelled from
		' 先頭_ADDR upward, then a blank line, and scrolls to the end. ReadBuffer must hold at least
		' 512 bytes. Both callers pass &HA000 right after filling a 512-byte buffer.
		Dim KK As Integer
		' Each array has one element because a ListViewItem built from a string array gets one
		' column per element, and each dump line is a single column.
		Dim TEXT0(0) As String
		Dim TEXT2(0) As String
		Dim KADR As Integer
		Dim ADR As Integer
		Dim STR1 As String
		'-------------------------------------------
		'データエリアダンプ表示
		'-------------------------------------------
		STR1 = ""
		KADR = 先頭_ADDR
		TEXT2(0) = "ADRESS +0 +1 +2 +3 +4 +5 +6 +7" + "  +8 +9 +A +B +C +D +E +F" + "   " + "0123456789ABCDEF"

		ListView1.Items.Add(New ListViewItem(TEXT2))

		' Row ADR shows bytes ADR*16..ADR*16+15 under address 先頭_ADDR + ADR*16. Row 2 from &HA000
		' starts at ReadBuffer(32) and is labelled 00A020.
		For ADR = 0 To 32 - 1
			FormatHexRow(ReadBuffer, ADR * 16, KADR, STR1)
			TEXT0(0) = STR1
			ListView1.Items.Add(New ListViewItem(TEXT0))
			KADR = KADR + 16
		Next ADR

		KADR = KADR + 512
		KK = 先頭_ADDR + 512
		TEXT0(0) = ""
		ListView1.Items.Add(New ListViewItem(TEXT0))
		If ListView1.Items.Count > 0 Then ListView1.EnsureVisible(ListView1.Items.Count - 1)
	End Sub

	''' <summary>
	''' Builds one dump line into 出力文字列. The line holds the display address as six hex digits, then
	''' sixteen two-digit hex bytes from DATA(位置) onward with an extra space after the eighth, then
	''' two spaces, then one character per byte looked up in 表示文字列テーブル. The line is passed back
	''' through the ByRef argument, and the return value is always 0. DATA must have at least 位置 +
	''' 16 elements.
	''' </summary>
	Function FormatHexRow(DATA As Byte(), 位置 As Integer, 表示アドレス As Integer, ByRef 出力文字列 As String) As Integer
		'-------------------------------------------------------------------------
		'　機能　：16進数表示
		'-------------------------------------------------------------------------
		Dim CNT As Integer
		Dim DATA0 As Byte
		'-----------------------------------------------------------
		'出力文字列の設定
		'-----------------------------------------------------------
		出力文字列 = ""
		出力文字列 = 出力文字列 & Hex(表示アドレス).PadLeft(6, "0"c) & " "
		'-----------------------------------------------------------
		'表示設定
		'-----------------------------------------------------------
		For CNT = 0 To 15
			' Hex(&H5) is "5", so the PadLeft that follows turns it into "05" and keeps the
			' columns aligned.
			DATA0 = DATA(位置 + CNT)
			出力文字列 = 出力文字列 & Hex(DATA0).PadLeft(2, "0"c) & " "
			' The extra space after the eighth byte splits the row into two groups of eight,
			' matching the wider gap between +7 and +8 in the header.
			If CNT = 7 Then 出力文字列 = 出力文字列 & " "
		Next CNT
		出力文字列 = 出力文字列 & "  "

		' Text column: Mid is 1-based, so byte value n selects the (n+1)th character of 表示文字列テーブル.
		' Byte 0 picks the first character and byte &HFF the 256th.
		For CNT = 0 To 15
			DATA0 = DATA(位置 + CNT)
			出力文字列 = 出力文字列 & Mid(表示文字列テーブル, DATA0 + 1, 1)
		Next CNT

		Return 0
	End Function


	'--------------------------------------------------------------------------
	'■N64 SRAM読込ボタンを押したとき
	'--------------------------------------------------------------------------
	Private Sub Button_N64_SRAM読込_Click(sender As Object, e As EventArgs)
		' Reads 32768 bytes of SRAM at offset &HA800, bank 0, and writes them to a fixed file
		' path, then reports completion in a message box. Nothing is added to ListView1.
		' ReadBuffer keeps the data afterwards, so the SAV save handler can write it again under
		' another name.
		Dim TEXT89 As String
		Dim 返り値 As Integer
		Dim DATA(64) As Byte
		Dim FILENO As IO.FileStream
		Dim RED_DATA As Integer
		Dim OFFSET_ADR As Integer
		Dim cnt As Integer
		Dim Bank As Integer


		ReDim ReadBuffer(32768 - 1)


		OFFSET_ADR = &HA800                 'SRAMメモリーの先頭アドレス

		Bank = 0


		'-------------------------------------------
		'ポート設定
		'-------------------------------------------
		RED_DATA = &HFF
		カメレオン入出力ポート設定(RED_DATA)

		' 16-byte setup packet: OFFSET_ADR is split into low byte DATA(3) and high byte DATA(5),
		' and Bank is split the same way into DATA(10) and DATA(12). With &HA800 and bank 0 this
		' gives DATA(3) = 0, DATA(5) = &HA8, and zeros for both bank bytes.
		DATA(0) = &H33
		DATA(1) = &HE9
		DATA(2) = &H31
		DATA(3) = (OFFSET_ADR And &HFF)
		DATA(4) = &H32
		DATA(5) = ((OFFSET_ADR \ &H100) And &HFF)
		DATA(6) = &H87
		DATA(7) = &H33
		DATA(8) = &HA9
		DATA(9) = &H31
		DATA(10) = (Bank And &HFF)
		DATA(11) = &H32
		DATA(12) = ((Bank \ &H100) And &HFF)
		DATA(13) = &H87
		DATA(14) = &H33
		DATA(15) = &H89

		返り値 = カメレオンコマンド書込(DATA, 16)

		'-------------------------------------------
		'出力ポート設定
		'-------------------------------------------
		RED_DATA = &HF9
		カメレオン入出力ポート設定(RED_DATA)

		' Each pass reads four bytes as two pairs. Each pair follows control port 9 then &H89 and
		' is read with command &H41 and then &H42. The first pair is stored at cnt+2 and cnt+3 and
		' the second at cnt and cnt+1, which swaps the two halves of every four-byte group. The
		' last pass has cnt = 32764 and fills 32764..32767, the end of the buffer.
		For cnt = 0 To 32765 Step 4

			'-------------------------------------------
			'制御ポート設定
			'-------------------------------------------
			カメレオン制御ポート設定(9)
			カメレオン制御ポート設定(&H89)

			'-------------------------------------------
			'コマンド
			'-------------------------------------------
			DATA(0) = &H41
			カメレオンコマンド書込(DATA, 1)

			'-------------------------------------------
			'データ読込
			'-------------------------------------------
			カメレオンデータ読取(DATA, 1)

			ReadBuffer(cnt + 2) = DATA(0)

			'-------------------------------------------
			'コマンド
			'-------------------------------------------
			DATA(0) = &H42
			カメレオンコマンド書込(DATA, 1)

			'-------------------------------------------
			'データ読込
			'-------------------------------------------
			カメレオンデータ読取(DATA, 1)

			ReadBuffer(cnt + 3) = DATA(0)

			'-------------------------------------------
			'制御ポート設定
			'-------------------------------------------
			カメレオン制御ポート設定(9)
			カメレオン制御ポート設定(&H89)

			'-------------------------------------------
			'コマンド
			'-------------------------------------------
			DATA(0) = &H41
			カメレオンコマンド書込(DATA, 1)

			'-------------------------------------------
			'データ読込
			'-------------------------------------------
			カメレオンデータ読取(DATA, 1)

			ReadBuffer(cnt) = DATA(0)

			'-------------------------------------------
			'コマンド
			'-------------------------------------------
			DATA(0) = &H42
			カメレオンコマンド書込(DATA, 1)

			'-------------------------------------------
			'データ読込
			'-------------------------------------------
			カメレオンデータ読取(DATA, 1)

			ReadBuffer(cnt + 1) = DATA(0)

			' DoEvents once per four bytes keeps the window repainting across the 8192 passes,
			' which all run on the UI thread.
			My.Application.DoEvents()
		Next cnt

		'-------------------------------------------
		'ファイル書込み
		'-------------------------------------------
		TEXT89 = "d:\N64\zelda.sra"
		' The path is fixed, so FileMode.Create overwrites the previous dump every time. The
		' folder must already exist, or the FileStream constructor throws.
		FILENO = New IO.FileStream(TEXT89, IO.FileMode.Create, IO.FileAccess.Write)

		'書き込む
		FILENO.Write(ReadBuffer, 0, ReadBuffer.Length)

		'閉じる
		FILENO.Close()

		MsgBox("SRAファイルの書込が完了しました")

	End Sub


	'--------------------------------------------------------------------------
	'■N64 FLASH読込ボタンを押したとき
	'--------------------------------------------------------------------------
	Private Sub Button_N64_FLASH読込_Click(sender As Object, e As EventArgs)
		' Reads 131072 bytes as eight banks of 16384. Each bank gets a fresh setup packet and the
		' same pair-swapped four-byte reads as the SRAM handler. The whole buffer is then written
		' to a fixed file path, overwriting any earlier file, and a message box reports
		' completion.
		Dim TEXT89 As String
		Dim DATA(64) As Byte
		Dim FILENO As IO.FileStream
		Dim RED_DATA As Integer
		Dim OFFSET_ADR As Integer
		Dim RES As Integer
		Dim cnt As Integer
		Dim KADR As Integer
		Dim BANK As Integer
		Dim se_time As Integer

		ReDim ReadBuffer(131072 - 1)


		OFFSET_ADR = &HA800                 'SRAMメモリーの先頭アドレス

		KADR = 0

		' BANK takes the eight values 0, 8192, ..., 57344. Each is sent as a low byte in DATA(10),
		' always 0 for multiples of 8192, and a high byte in DATA(12). BANK = 24576 (&H6000) sends
		' DATA(12) = &H60.
		For BANK = 0 To 65536 - 1 Step 8192

			'-------------------------------------------
			'ＲＪ９－５番出力設定(ALL H OUTPUTセット)
			'-------------------------------------------
			RED_DATA = &HF9
			カメレオン入出力ポート設定(RED_DATA)

			'-------------------------------------------
			'ポート設定
			'-------------------------------------------
			RED_DATA = &HFF
			カメレオン入出力ポート設定(RED_DATA)

			DATA(0) = &H33
			DATA(1) = &HE9
			DATA(2) = &H31
			DATA(3) = (OFFSET_ADR And &HFF)
			DATA(4) = &H32
			DATA(5) = ((OFFSET_ADR \ &H100) And &HFF)
			DATA(6) = &H87
			DATA(7) = &H33
			DATA(8) = &HA9
			DATA(9) = &H31
			DATA(10) = BANK And &HFF
			DATA(11) = &H32
			DATA(12) = (BANK >> 8) And &HFF
			DATA(13) = &H87
			DATA(14) = &H33
			DATA(15) = &H89

			RES = カメレオンコマンド書込(DATA, 16)

			'-------------------------------------------
			'ＲＪ９－５番出力設定(ALL H OUTPUTセット)
			'-------------------------------------------
			RED_DATA = &HF9
			カメレオン入出力ポート設定(RED_DATA)

			' cnt runs from 0 to 16380 in steps of four, so each bank fills 16384 bytes at
			' ReadBuffer(KADR..KADR+16383).
			For cnt = 0 To 16381 Step 4
				'-------------------------------------------
				'制御ポート設定
				'-------------------------------------------
				カメレオン制御ポート設定(9)
				カメレオン制御ポート設定(&H89)

				'-------------------------------------------
				'コマンド
				'-------------------------------------------
				DATA(0) = &H41
				カメレオンコマンド書込(DATA, 1)

				'-------------------------------------------
				'データ読込
				'-------------------------------------------
				カメレオンデータ読取(DATA, 1)

				ReadBuffer(KADR + cnt + 2) = DATA(0)

				'-------------------------------------------
				'コマンド
				'-------------------------------------------
				DATA(0) = &H42
				カメレオンコマンド書込(DATA, 1)

				'-------------------------------------------
				'データ読込
				'-------------------------------------------
				カメレオンデータ読取(DATA, 1)

				ReadBuffer(KADR + cnt + 3) = DATA(0)
				'-------------------------------------------
				'制御ポート設定
				'-------------------------------------------
				カメレオン制御ポート設定(9)
				カメレオン制御ポート設定(&H89)

				'-------------------------------------------
				'コマンド
				'-------------------------------------------
				DATA(0) = &H41
				カメレオンコマンド書込(DATA, 1)

				'-------------------------------------------
				'データ読込
				'-------------------------------------------
				カメレオンデータ読取(DATA, 1)

				ReadBuffer(KADR + cnt) = DATA(0)

				'-------------------------------------------
				'コマンド
				'-------------------------------------------
				DATA(0) = &H42
				カメレオンコマンド書込(DATA, 1)

				'-------------------------------------------
				'データ読込
				'-------------------------------------------
				カメレオンデータ読取(DATA, 1)

				ReadBuffer(KADR + cnt + 1) = DATA(0)

				se_time = se_time + 4
				My.Application.DoEvents()
			Next cnt

			' KADR advances one 16384-byte slice per bank, so the fourth bank (BANK = 24576) lands
			' at ReadBuffer(49152..65535), and after the eighth KADR equals the buffer length.
			KADR = KADR + 16384

		Next BANK

		'-------------------------------------------
		'ファイル書込み
		'-------------------------------------------
		TEXT89 = "d:\N64\b.fla"
		FILENO = New IO.FileStream(TEXT89, IO.FileMode.Create, IO.FileAccess.Write)

		'書き込む
		FILENO.Write(ReadBuffer, 0, ReadBuffer.Length)

		'閉じる
		FILENO.Close()

		MsgBox("b.FLAファイルの書込が完了しました")

	End Sub


	'------------------------------------------------------------------------------------
	'■FL_29L1100 N64書込ボタンが押されたとき
	'------------------------------------------------------------------------------------
	Private Sub Button_N64_FL_29L1100書込_Click(sender As Object, e As EventArgs)

		' Programs flash from a file of at least &H20000 bytes in two phases. First it erases
		' eight blocks, leaving the handler at the first block that never reports the expected
		' status. Then it writes the first &H20000 bytes as 1024 chunks of &H80 bytes, polling
		' status after each chunk. Per-block erase results, write failures and completion go to
		' ListView1. Everything runs on the UI thread, with DoEvents and Thread.Sleep between
		' steps.
		Dim B(64) As Byte

		Dim ADR As Integer
		Dim data_size As Integer
		Dim data_cnt As Integer
		Dim QQ As Integer
		Dim PPP As Integer
		Dim IO_SET As Integer
		Dim START_lomg_ADDR2 As Integer
		Dim WRITE_ADR As Integer
		Dim sr_cnt2 As Integer
		Dim RES As Integer
		Dim YES_NO As Integer
		Dim sr_cnt3 As Integer


		' START_lomg_ADDR2 is the file offset of the chunk being written and sr_cnt3 is its index.
		' Both start at 0 and advance together, by &H80 and by 1 per chunk.
		START_lomg_ADDR2 = 0
		sr_cnt3 = 0

		'------------------------------------------------------------
		'■書き込むファイル選択
		'------------------------------------------------------------

		書き込むファイル()
		If WriteData Is Nothing Then Exit Sub

		' &H20000 is the number of bytes the write loop consumes. A shorter file is rejected with
		' its size in hex, so a 65536-byte file logs 10000. Bytes beyond &H20000 are ignored.
		If WriteData.Length < &H20000 Then
			ListView1.Items.Add(New ListViewItem(New String() {"×ファイルサイズが不足しています。" + Hex(WriteData.Length)}))
			ListView1.EnsureVisible(ListView1.Items.Count - 1)
			Exit Sub
		End If
		ListView1.Items.Add(New ListViewItem(New String() {"書込みを開始しました"}))
		ListView1.Items.Add(New ListViewItem(New String() {"イレーズ中・・・"}))
		ListView1.EnsureVisible(ListView1.Items.Count - 1)

		'--------------------------------------------------------------------------
		'■入出力設定処理
		'--------------------------------------------------------------------------
		IO_SET = &HF9
		カメレオン入出力ポート設定(IO_SET)

		'-------------------------------------------------------------------------
		'　イレース動作
		'-------------------------------------------------------------------------
		For data_cnt = 0 To &H400 - 1 Step &H80


			'--------------------------------------------------------------------------
			'■入出力設定処理
			'--------------------------------------------------------------------------
			IO_SET = &HFF
			カメレオン入出力ポート設定(IO_SET)
			'---------------------------------------------
			'CPU動作開始準備
			'---------------------------------------------
			ADR = &H801
			' data_cnt takes the eight values 0, &H80, ..., &H380 and is sent as QQ in the first
			' packet, so each erase pass carries its own block value.
			PPP = 0
			data_size = &H4B00
			QQ = data_cnt

			' 34-byte packet layout used throughout this handler: ADR in B(3)/B(5), PPP in
			' B(10)/B(12), data_size in B(19)/B(21) and QQ in B(28)/B(30), each as low byte then
			' high byte. Only 16 bits of each value are sent. For data_size = &H4B00 and QQ =
			' &H180 this gives B(19) = 0, B(21) = &H4B, B(28) = &H80 and B(30) = 1.
			B(0) = &H33                 'MOVC @A+PC                                                   33
			B(1) = &HE9
			B(2) = &H31
			B(3) = (ADR And &HFF)
			B(4) = &H32
			B(5) = ((ADR \ &H100) And &HFF)
			B(6) = &H87
			B(7) = &H33                 'MOVC @A+PC                                                   33
			B(8) = &HA9
			B(9) = &H31
			B(10) = (PPP And &HFF)
			B(11) = &H32
			B(12) = ((PPP \ &H100) And &HFF)
			B(13) = &H87
			B(14) = &H33                 'MOVC @A+PC                                                   33
			B(15) = &H89



			B(16) = &H33                 'MOVC @A+PC                                                   33
			B(17) = &H81

			B(18) = &H31
			B(19) = (data_size And &HFF)
			B(20) = &H32
			B(21) = ((data_size \ &H100) And &HFF)
			B(22) = &H87

			B(23) = &H33
			B(24) = &H89
			B(25) = &H33                 'MOVC @A+PC                                                   33
			B(26) = &H81

			B(27) = &H31
			B(28) = (QQ And &HFF)
			B(29) = &H32
			B(30) = ((QQ \ &H100) And &HFF)
			B(31) = &H87

			B(32) = &H33                 'MOVC @A+PC                                                   33
			B(33) = &HC9
			RES = カメレオンコマンド書込(B, 34)

			'--------------------------------------------------------------------------
			'■入出力設定処理
			'--------------------------------------------------------------------------
			ADR = &H801
			' Second packet of the pair, with data_size &H7800 and QQ 0. The two packets always go
			' out in this order before the status poll.
			PPP = 0
			data_size = &H7800
			QQ = 0

			B(0) = &H33                 'MOVC @A+PC                                                   33
			B(1) = &HE9
			B(2) = &H31
			B(3) = (ADR And &HFF)
			B(4) = &H32
			B(5) = ((ADR \ &H100) And &HFF)
			B(6) = &H87
			B(7) = &H33                 'MOVC @A+PC                                                   33
			B(8) = &HA9
			B(9) = &H31
			B(10) = (PPP And &HFF)
			B(11) = &H32
			B(12) = ((PPP \ &H100) And &HFF)
			B(13) = &H87
			B(14) = &H33                 'MOVC @A+PC                                                   33
			B(15) = &H89



			B(16) = &H33                 'MOVC @A+PC                                                   33
			B(17) = &H81

			B(18) = &H31
			B(19) = (data_size And &HFF)
			B(20) = &H32
			B(21) = ((data_size \ &H100) And &HFF)
			B(22) = &H87

			B(23) = &H33
			B(24) = &H89
			B(25) = &H33                 'MOVC @A+PC                                                   33
			B(26) = &H81

			B(27) = &H31
			B(28) = (QQ And &HFF)
			B(29) = &H32
			B(30) = ((QQ \ &H100) And &HFF)
			B(31) = &H87


			B(32) = &H33                 'MOVC @A+PC                                                   33
			B(33) = &HC9
			RES = カメレオンコマンド書込(B, 34)

			'--------------------------------------------------------------------------
			'■入出力設定処理
			'--------------------------------------------------------------------------
			ADR = &H800
			PPP = &H0
			' Polls the status up to ten times, one second apart. One block can wait about ten
			' seconds, and all eight blocks about eighty. After ten misses the failure is logged
			' and the write is abandoned.
			For _dataOffset = 0 To 9

				'--------------------------------------------------------------------------
				'■入出力設定処理
				'--------------------------------------------------------------------------
				IO_SET = &HFF
				カメレオン入出力ポート設定(IO_SET)

				' 16-byte packet setting ADR &H800 and PPP 0, sent before every status read.
				B(0) = &H33                 'MOVC @A+PC                                                   33
				B(1) = &HE9
				B(2) = &H31
				B(3) = (ADR And &HFF)
				B(4) = &H32
				B(5) = ((ADR \ &H100) And &HFF)
				B(6) = &H87
				B(7) = &H33                 'MOVC @A+PC                                                   33
				B(8) = &HA9
				B(9) = &H31
				B(10) = (PPP And &HFF)
				B(11) = &H32
				B(12) = ((PPP \ &H100) And &HFF)
				B(13) = &H87
				B(14) = &H33                 'MOVC @A+PC                                                   33
				B(15) = &H89
				RES = カメレオンコマンド書込(B, 16)

				IO_SET = &HF9
				カメレオン入出力ポート設定(IO_SET)

				'---------------------------------------------
				'CPU動作開始準備
				'---------------------------------------------
				B(0) = &H33                 'MOVC @A+PC                                                   33
				' Six bytes: a four-byte prefix, then the two read commands &H41 and &H42, whose
				' results the bulk read below fetches.
				B(1) = &H9
				B(2) = &H33                 'MOVC @A+PC                                                   33
				B(3) = &HC9

				B(4) = &H41
				B(5) = &H42
				カメレオンコマンド書込(B, 6)

				' The two status bytes arrive in B(0) and B(1). Only &H8C followed by 0 counts as
				' success.
				RES = DLL_USB_BULK_READ(CUSB_HANDLE, GPFW_RPIPE, B, 2)

				If (B(0) <> &H8C) OrElse (B(1) <> 0) Then
					YES_NO = 0

				Else
					' YES_NO carries the outcome past the loop. On success the block value is
					' logged in hex, so block &H180 logs 180.
					YES_NO = 1

					ListView1.Items.Add(New ListViewItem(New String() {"ブロックNo:" + Hex(data_cnt) + " イレーズOK" + ChrW(&H3000) + "ステータス[008C]"}))
					ListView1.EnsureVisible(ListView1.Items.Count - 1)

				End If

				If YES_NO = 1 Then Exit For

				My.Application.DoEvents()

				' The one-second sleep happens only after a failed check, because success leaves
				' the loop first.
				Thread.Sleep(1000)
			Next _dataOffset

			'--------------------------------------------------------------------------
			'■入出力設定処理
			'--------------------------------------------------------------------------
			IO_SET = &HFF
			カメレオン入出力ポート設定(IO_SET)
			'---------------------------------------------
			'CPU動作開始準備
			'---------------------------------------------

			ADR = &H800
			PPP = &H0
			data_size = &H0
			QQ = 0

			' Closing packet with ADR &H800 and every other value 0. It is sent whether or not the
			' block passed, before the result is acted on.
			B(0) = &H33                 'MOVC @A+PC                                                   33
			B(1) = &HE9
			B(2) = &H31
			B(3) = (ADR And &HFF)
			B(4) = &H32
			B(5) = ((ADR \ &H100) And &HFF)
			B(6) = &H87
			B(7) = &H33                 'MOVC @A+PC                                                   33
			B(8) = &HA9
			B(9) = &H31
			B(10) = (PPP And &HFF)
			B(11) = &H32
			B(12) = ((PPP \ &H100) And &HFF)
			B(13) = &H87
			B(14) = &H33                 'MOVC @A+PC                                                   33
			B(15) = &H89



			B(16) = &H33                 'MOVC @A+PC                                                   33
			B(17) = &H81

			B(18) = &H31
			B(19) = (data_size And &HFF)
			B(20) = &H32
			B(21) = ((data_size \ &H100) And &HFF)
			B(22) = &H87

			B(23) = &H33
			B(24) = &H89
			B(25) = &H33                 'MOVC @A+PC                                                   33
			B(26) = &H81

			B(27) = &H31
			B(28) = (QQ And &HFF)
			B(29) = &H32
			B(30) = ((QQ \ &H100) And &HFF)
			B(31) = &H87


			B(32) = &H33                 'MOVC @A+PC                                                   33
			B(33) = &HC9

			RES = カメレオンコマンド書込(B, 34)

			' A failed block ends the whole handler after restoring IO port &HFF, so later blocks
			' are neither erased nor written.
			If YES_NO = 0 Then
				ListView1.Items.Add(New ListViewItem(New String() {"ブロックNo:" + Hex(data_cnt) + " ×イレーズに失敗しました。"}))
				ListView1.EnsureVisible(ListView1.Items.Count - 1)
				IO_SET = &HFF
				カメレオン入出力ポート設定(IO_SET)
				Exit Sub
			End If

		Next data_cnt

		'-------------------------------------------------------------------------
		'　ライト動作
		'-------------------------------------------------------------------------
		For WRITE_ADR = 0 To &H1FFFF Step &H80
			'--------------------------------------------------------------------------
			'■入出力設定処理
			'--------------------------------------------------------------------------
			IO_SET = &HFF
			カメレオン入出力ポート設定(IO_SET)

			' Each chunk starts with three packets at ADR &H801, all with QQ 0, whose data_size
			' values are &HD200, 0 and &HB400 in that order.
			ADR = &H801
			PPP = 0
			data_size = &HD200
			QQ = 0

			B(0) = &H33                 'MOVC @A+PC                                                   33
			B(1) = &HE9
			B(2) = &H31
			B(3) = (ADR And &HFF)
			B(4) = &H32
			B(5) = ((ADR \ &H100) And &HFF)
			B(6) = &H87
			B(7) = &H33                 'MOVC @A+PC                                                   33
			B(8) = &HA9
			B(9) = &H31
			B(10) = (PPP And &HFF)
			B(11) = &H32
			B(12) = ((PPP \ &H100) And &HFF)
			B(13) = &H87
			B(14) = &H33                 'MOVC @A+PC                                                   33
			B(15) = &H89



			B(16) = &H33                 'MOVC @A+PC                                                   33
			B(17) = &H81

			B(18) = &H31
			B(19) = (data_size And &HFF)
			B(20) = &H32
			B(21) = ((data_size \ &H100) And &HFF)
			B(22) = &H87

			B(23) = &H33
			B(24) = &H89
			B(25) = &H33                 'MOVC @A+PC                                                   33
			B(26) = &H81

			B(27) = &H31
			B(28) = (QQ And &HFF)
			B(29) = &H32
			B(30) = ((QQ \ &H100) And &HFF)
			B(31) = &H87

			B(32) = &H33                 'MOVC @A+PC                                                   33
			B(33) = &HC9


			RES = カメレオンコマンド書込(B, 34)
			'--------------------------------------------------------------------------
			'■入出力設定処理
			'--------------------------------------------------------------------------
			ADR = &H801
			PPP = &H0000
			data_size = &H0
			QQ = &H0

			B(0) = &H33                 'MOVC @A+PC                                                   33
			B(1) = &HE9
			B(2) = &H31
			B(3) = (ADR And &HFF)
			B(4) = &H32
			B(5) = ((ADR \ &H100) And &HFF)
			B(6) = &H87
			B(7) = &H33                 'MOVC @A+PC                                                   33
			B(8) = &HA9
			B(9) = &H31
			B(10) = (PPP And &HFF)
			B(11) = &H32
			B(12) = ((PPP \ &H100) And &HFF)
			B(13) = &H87
			B(14) = &H33                 'MOVC @A+PC                                                   33
			B(15) = &H89



			B(16) = &H33                 'MOVC @A+PC                                                   33
			B(17) = &H81

			B(18) = &H31
			B(19) = (data_size And &HFF)
			B(20) = &H32
			B(21) = ((data_size \ &H100) And &HFF)
			B(22) = &H87

			B(23) = &H33
			B(24) = &H89
			B(25) = &H33                 'MOVC @A+PC                                                   33
			B(26) = &H81

			B(27) = &H31
			B(28) = (QQ And &HFF)
			B(29) = &H32
			B(30) = ((QQ \ &H100) And &HFF)
			B(31) = &H87

			B(32) = &H33                 'MOVC @A+PC                                                   33
			B(33) = &HC9


			RES = カメレオンコマンド書込(B, 34)
			'--------------------------------------------------------------------------
			'■入出力設定処理
			'--------------------------------------------------------------------------
			ADR = &H801
			PPP = &H0
			data_size = &HB400
			QQ = &H0

			B(0) = &H33                 'MOVC @A+PC                                                   33
			B(1) = &HE9
			B(2) = &H31
			B(3) = (ADR And &HFF)
			B(4) = &H32
			B(5) = ((ADR \ &H100) And &HFF)
			B(6) = &H87
			B(7) = &H33                 'MOVC @A+PC                                                   33
			B(8) = &HA9
			B(9) = &H31
			B(10) = (PPP And &HFF)
			B(11) = &H32
			B(12) = ((PPP \ &H100) And &HFF)
			B(13) = &H87
			B(14) = &H33                 'MOVC @A+PC                                                   33
			B(15) = &H89



			B(16) = &H33                 'MOVC @A+PC                                                   33
			B(17) = &H81

			B(18) = &H31
			B(19) = (data_size And &HFF)
			B(20) = &H32
			B(21) = ((data_size \ &H100) And &HFF)
			B(22) = &H87

			B(23) = &H33
			B(24) = &H89
			B(25) = &H33                 'MOVC @A+PC                                                   33
			B(26) = &H81

			B(27) = &H31
			B(28) = (QQ And &HFF)
			B(29) = &H32
			B(30) = ((QQ \ &H100) And &HFF)
			B(31) = &H87


			B(32) = &H33                 'MOVC @A+PC                                                   33
			B(33) = &HC9

			RES = カメレオンコマンド書込(B, 34)
			'--------------------------------------------------------------------------
			'■ライトデータ設定処理
			'--------------------------------------------------------------------------
			ADR = &H800
			' 16-byte packet setting ADR &H800 and PPP 0 ahead of the data packets.
			PPP = &H0000

			B(0) = &H33                 'MOVC @A+PC                                                   33
			B(1) = &HE9
			B(2) = &H31
			B(3) = (ADR And &HFF)
			B(4) = &H32
			B(5) = ((ADR \ &H100) And &HFF)
			B(6) = &H87
			B(7) = &H33                 'MOVC @A+PC                                                   33
			B(8) = &HA9
			B(9) = &H31
			B(10) = (PPP And &HFF)
			B(11) = &H32
			B(12) = ((PPP \ &H100) And &HFF)
			B(13) = &H87
			B(14) = &H33                 'MOVC @A+PC                                                   33
			B(15) = &H89

			RES = カメレオンコマンド書込(B, 16)

			' Sixteen passes of eight bytes cover the &H80-byte chunk. Each 40-byte packet holds
			' four 10-byte groups of two file bytes, sent in the order +2,+3, +0,+1, +6,+7, +4,+5.
			' This is the same pair swap the read handlers apply when storing. The highest index
			' reached is &H1FF80 + &H78 + 7 = &H1FFFF, which the size check guarantees exists.
			For sr_cnt2 = 0 To &H7F Step 8
				B(0) = &H33                 'MOVC @A+PC                                                   33
				B(1) = &H81
				B(2) = &H31
				B(3) = WriteData(START_lomg_ADDR2 + sr_cnt2 + 2)
				B(4) = &H87
				B(5) = &H32
				B(6) = WriteData(START_lomg_ADDR2 + sr_cnt2 + 3)
				B(7) = &H87
				B(8) = &H33                 'MOVC @A+PC                                                   33
				B(9) = &H89

				B(10) = &H33                'MOVC @A+PC                                                   33
				B(11) = &H81
				B(12) = &H31
				B(13) = WriteData(START_lomg_ADDR2 + sr_cnt2)
				B(14) = &H87
				B(15) = &H32
				B(16) = WriteData(START_lomg_ADDR2 + sr_cnt2 + 1)
				B(17) = &H87
				B(18) = &H33                'MOVC @A+PC                                                   33
				B(19) = &H89

				B(20) = &H33                'MOVC @A+PC                                                   33
				B(21) = &H81
				B(22) = &H31
				B(23) = WriteData(START_lomg_ADDR2 + sr_cnt2 + 6)
				B(24) = &H87
				B(25) = &H32
				B(26) = WriteData(START_lomg_ADDR2 + sr_cnt2 + 7)
				B(27) = &H87
				B(28) = &H33                'MOVC @A+PC                                                   33
				B(29) = &H89

				B(30) = &H33                'MOVC @A+PC                                                   33
				B(31) = &H81
				B(32) = &H31
				B(33) = WriteData(START_lomg_ADDR2 + sr_cnt2 + 4)
				B(34) = &H87
				B(35) = &H32
				B(36) = WriteData(START_lomg_ADDR2 + sr_cnt2 + 5)
				B(37) = &H87
				B(38) = &H33                'MOVC @A+PC                                                   33
				B(39) = &H89
				カメレオンコマンド書込(B, 40)

				My.Application.DoEvents()

			Next sr_cnt2

			' The offset advances before the status poll, so a failure message below reports the
			' offset just past the failed chunk. A failure in chunk 0 logs 80.
			START_lomg_ADDR2 = START_lomg_ADDR2 + &H80

			'--------------------------------------------------------------------------
			'■入出力設定処理
			'--------------------------------------------------------------------------
			ADR = &H801
			' Per-chunk packet with data_size &HA500 and QQ set to the chunk index. Chunk 300
			' sends QQ = &H12C as B(28) = &H2C and B(30) = 1.
			PPP = &H0
			data_size = &HA500
			QQ = sr_cnt3

			B(0) = &H33                 'MOVC @A+PC                                                   33
			B(1) = &HE9
			B(2) = &H31
			B(3) = (ADR And &HFF)
			B(4) = &H32
			B(5) = ((ADR \ &H100) And &HFF)
			B(6) = &H87
			B(7) = &H33                 'MOVC @A+PC                                                   33
			B(8) = &HA9
			B(9) = &H31
			B(10) = (PPP And &HFF)
			B(11) = &H32
			B(12) = ((PPP \ &H100) And &HFF)
			B(13) = &H87
			B(14) = &H33                 'MOVC @A+PC                                                   33
			B(15) = &H89



			B(16) = &H33                 'MOVC @A+PC                                                   33
			B(17) = &H81

			B(18) = &H31
			B(19) = (data_size And &HFF)
			B(20) = &H32
			B(21) = ((data_size \ &H100) And &HFF)
			B(22) = &H87

			B(23) = &H33
			B(24) = &H89
			B(25) = &H33                 'MOVC @A+PC                                                   33
			B(26) = &H81

			B(27) = &H31
			B(28) = (QQ And &HFF)
			B(29) = &H32
			B(30) = ((QQ \ &H100) And &HFF)
			B(31) = &H87


			B(32) = &H33                 'MOVC @A+PC                                                   33
			B(33) = &HC9

			RES = カメレオンコマンド書込(B, 34)

			sr_cnt3 = sr_cnt3 + 1

			'--------------------------------------------------------------------------
			'■入出力設定処理
			'--------------------------------------------------------------------------
			ADR = &H800
			PPP = &H0

			' Same status poll as in the erase, up to ten tries, but without a sleep between
			' tries.
			For _dataOffset = 0 To 9
				'--------------------------------------------------------------------------
				'■入出力設定処理
				'--------------------------------------------------------------------------
				IO_SET = &HFF
				カメレオン入出力ポート設定(IO_SET)

				B(0) = &H33                 'MOVC @A+PC                                                   33
				B(1) = &HE9
				B(2) = &H31
				B(3) = (ADR And &HFF)
				B(4) = &H32
				B(5) = ((ADR \ &H100) And &HFF)
				B(6) = &H87
				B(7) = &H33                 'MOVC @A+PC                                                   33
				B(8) = &HA9
				B(9) = &H31
				B(10) = (PPP And &HFF)
				B(11) = &H32
				B(12) = ((PPP \ &H100) And &HFF)
				B(13) = &H87
				B(14) = &H33                 'MOVC @A+PC                                                   33
				B(15) = &H89
				RES = カメレオンコマンド書込(B, 16)

				IO_SET = &HF9
				カメレオン入出力ポート設定(IO_SET)

				'---------------------------------------------
				'CPU動作開始準備
				'---------------------------------------------
				B(0) = &H33                 'MOVC @A+PC                                                   33
				B(1) = &H9
				B(2) = &H33                 'MOVC @A+PC                                                   33
				B(3) = &HC9

				B(4) = &H41
				B(5) = &H42
				カメレオンコマンド書込(B, 6)

				RES = DLL_USB_BULK_READ(CUSB_HANDLE, GPFW_RPIPE, B, 2)
				If (B(0) <> &H8C) OrElse (B(1) <> 0) Then
					YES_NO = 0
				Else
					YES_NO = 1
				End If
				If YES_NO = 1 Then Exit For

				My.Application.DoEvents()

			Next _dataOffset

			' B still holds the last status read, so it is checked directly. A failed chunk is
			' logged with both status bytes, and the loop then goes on to the next chunk.
			If (B(0) <> &H8C) OrElse (B(1) <> 0) Then
				ListView1.Items.Add(New ListViewItem(New String() {"ステータス 0000 " + Hex(B(0)) + " / " + "0001 " + Hex(B(1))}))
				ListView1.EnsureVisible(ListView1.Items.Count - 1)

				ListView1.Items.Add(New ListViewItem(New String() {"×書込みに失敗しました。" + Hex(START_lomg_ADDR2)}))
				ListView1.EnsureVisible(ListView1.Items.Count - 1)


			Else

			End If

			'--------------------------------------------------------------------------
			'■入出力設定処理
			'--------------------------------------------------------------------------
			IO_SET = &HFF
			カメレオン入出力ポート設定(IO_SET)
			'---------------------------------------------
			'CPU動作開始準備
			'---------------------------------------------

			ADR = &H800
			PPP = &H0
			data_size = &H0
			QQ = 0

			' Closing packet with ADR &H800 and zeros, sent after every chunk whatever its status.
			B(0) = &H33                 'MOVC @A+PC                                                   33
			B(1) = &HE9
			B(2) = &H31
			B(3) = (ADR And &HFF)
			B(4) = &H32
			B(5) = ((ADR \ &H100) And &HFF)
			B(6) = &H87
			B(7) = &H33                 'MOVC @A+PC                                                   33
			B(8) = &HA9
			B(9) = &H31
			B(10) = (PPP And &HFF)
			B(11) = &H32
			B(12) = ((PPP \ &H100) And &HFF)
			B(13) = &H87
			B(14) = &H33                 'MOVC @A+PC                                                   33
			B(15) = &H89



			B(16) = &H33                 'MOVC @A+PC                                                   33
			B(17) = &H81

			B(18) = &H31
			B(19) = (data_size And &HFF)
			B(20) = &H32
			B(21) = ((data_size \ &H100) And &HFF)
			B(22) = &H87

			B(23) = &H33
			B(24) = &H89
			B(25) = &H33                 'MOVC @A+PC                                                   33
			B(26) = &H81

			B(27) = &H31
			B(28) = (QQ And &HFF)
			B(29) = &H32
			B(30) = ((QQ \ &H100) And &HFF)
			B(31) = &H87


			B(32) = &H33                 'MOVC @A+PC                                                   33
			B(33) = &HC9

			RES = カメレオンコマンド書込(B, 34)

		Next WRITE_ADR

		IO_SET = &HFF
		カメレオン入出力ポート設定(IO_SET)
		' After a full run START_lomg_ADDR2 equals &H20000, so the completion line ends with
		' 20000.
		ListView1.Items.Add(New ListViewItem(New String() {"書込みが完了しました" + ChrW(&H3000) + Hex(START_lomg_ADDR2)}))
		ListView1.EnsureVisible(ListView1.Items.Count - 1)

		START_lomg_ADDR2 = 0

	End Sub

End Class
