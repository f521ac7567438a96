' Builds a selection list of up to ten entries from a 24-byte-per-slot header table and lets the
' user choose which to keep. On load, each slot with a nonzero offset gets a menu line written
' into SVX_TOP, a name looked up from character data read through SVX_HDL, and a checked ListView
' row. The completion handler maps each row back to its slot. It flags checked slots in
' Form1.SelectedSvxFlags and blanks the SVX_TOP text of unchecked ones, so it depends on the data
' that load wrote.
Imports System.IO
Imports System.Text
Public Class SVX選択リスト
#Region "SVX選択リスト生成"
    Private Sub SVX選択リスト_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, num, n, cnt As Integer
        Dim byte_buf_4096(320) As Byte
        Dim mnu_no() As Byte = {1, 2, 3, 4, 5, 6, 7, 8, 9, 0}
        Dim dsp_val As Integer = &H28
        Dim byt(26) As Byte, str As String, Data_bin(8) As Byte, xxx As String, j As Integer
        Dim tim As String, chr_buf() As Byte, pbn As String
        Dim code_buf() As Byte, num_buf(32) As Byte, kc As String, kn As Byte

        '<<< メニュー部 >>>

        If FDS_GET_SW = 1 Then
            マルチカート選択.メニュー新方式初期設定()
        End If

        マルチカート選択.ファミコン文字変換("1234567890*SVX 選択メニュー*", num_buf, 0)
        MemCopy2(num_buf, 3, SVX_MNU_ID, 0, 22)

        For i = 0 To 9
            ' Reads the slot's first three header bytes as a little-endian 24-bit offset, e.g.
            ' bytes 00 10 02 give 4096 + 131072 = 135168. An offset of zero marks an empty slot,
            ' which gets no row.
            num = CInt(SVX_HDR(i * 24 + 0)) + CInt(SVX_HDR(i * 24 + 1)) * 256 + CInt(SVX_HDR(i * 24 + 2)) * 65536
            If num = 0 Then
                Form1.dsp_ptr(i) = 0
                MemCopy2(mnu_no, i, byte_buf_4096, i * 32 + 2, 1) ' サーチメニュー No copy
            Else
                cnt = cnt + 1
                Form1.dsp_ptr(i) = dsp_val
                MemCopy2(mnu_no, i, byte_buf_4096, i * 32 + 2, 1)    ' サーチメニュー No copy
                MemCopy2(SVX_HDR, i * 24 + 8, byte_buf_4096, i * 32 + 4, 8)    ' ソフト名 copy
                MemCopy2(SVX_HDR, i * 24 + 8 + 8, byte_buf_4096, i * 32 + 4 + 9, 8)    ' ソフト名 copy
                MemCopy2(SVX_HDR, i * 24 + 8 + 0, Data_bin, 0, 8)
                str = System.Text.Encoding.GetEncoding(932).GetString(Data_bin) ' 日付 copy
                SVX_MNU_DATE(i) = str
                MemCopy2(SVX_HDR, i * 24 + 8 + 8, Data_bin, 0, 8)
                tim = System.Text.Encoding.GetEncoding(932).GetString(Data_bin)   ' 時間 copy
                SVX_MNU_TIME(i) = tim
                ReDim byt(25) ' コメント長は最大２５文字
                MemCopy2(SVX_CMT_REC, i * 25, byt, 0, 25 - 1)
                j = 0
                ' Shrinks the buffer to end just before the first zero byte, so the Shift_JIS
                ' decode below stops at the terminator.
                For n = 0 To 25
                    If byt(n) = 0 Then
                        ReDim Preserve byt(n - 1)
                        Exit For
                    End If
                Next n
                xxx = System.Text.Encoding.GetEncoding(932).GetString(byt)
                SVX_MNU_CMT(i) = xxx
                pbn = Mid$(str, 1, 8) + " " + Mid$(tim, 1, 8)
                ' With no comment, the display line falls back to the "date time" text built just
                ' above.
                If xxx = "" Then
                    マルチカート選択.ファミコン文字変換(pbn, num_buf, i)
                Else
                    マルチカート選択.ファミコン文字変換(xxx, num_buf, i)
                End If
                ' Writes 19 converted bytes into this slot's 64-byte block of SVX_TOP at offset
                ' 45. The completion handler clears this same block's second half for unchecked
                ' entries.
                MemCopy2(num_buf, 3, SVX_TOP, 64 * i + 32 + 13, 19)
                SVX_MNU_NO(i) = CStr(mnu_no(i))
                ReDim chr_buf(1024)
                ReDim code_buf(32)
                ' The read position is num + &H5D00 when FROM_CHRサイズ is 0, otherwise num + &H3D00.
                If FROM_CHRサイズ = 0 Then
                    SVX_HDL.Seek(num + &H3100 + &H2000 + &HC00, SeekOrigin.Begin)
                Else
                    SVX_HDL.Seek(num + &H3100 + &HC00, SeekOrigin.Begin)
                End If
                SVX_HDL.Read(chr_buf, 0, 1024)
                Dim c1, c2 As Byte
                c1 = chr_buf(&H3F8)
                c2 = chr_buf(&H3F9) And &H7F
                For j = 0 To 9
                    ' Matches two bytes of the read data, with the second byte's top bit masked
                    ' off, against the first two bytes of ten 8-byte records at &HE00. On a match,
                    ' 32 bytes of codes are taken. With no match, code_buf stays all zero and the
                    ' name is empty.
                    If c1 = NES_PRG(&HE00 + j * 8 + 0) And c2 = NES_PRG(&HE00 + j * 8 + 1) Then
                        MemCopy2(NES_PRG, &H1000 + j * 32 + 3, code_buf, 0, 32)
                        Exit For
                    End If
                Next j
                kc = ""
                ' Each nonzero code is mapped through MNU_COD_LST to an index into MNU_KNJ_LST,
                ' and the resulting strings are appended.
                For j = 0 To 27
                    If code_buf(j) <> 0 Then
                        kn = MNU_COD_LST(code_buf(j))
                        kc = kc + MNU_KNJ_LST(kn)
                    End If
                Next j
                Dim itemData() As String = New String() {mnu_no(i), kc, str, tim, xxx}
                ListView1.Items.Add(New ListViewItem(itemData))
                ListView1.Items(ListView1.Items.Count - 1).Checked = True
            End If
        Next i
        マルチカート選択.メニュー新方式メニュー登録()
        ' Copies the 8192-byte menu image only after all slots have been registered.
        MemCopy2(FieldDefinitions.メニュー, 0, C000_REC, 0, 8192)
    End Sub
    Private Sub 完了ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 完了ボタン.Click

        Dim i, num, j As Integer

        For i = 0 To ListView1.Items.Count - 1
            num = CInt(SVX_HDR(i * 24 + 0)) + CInt(SVX_HDR(i * 24 + 1)) * 256 + CInt(SVX_HDR(i * 24 + 2)) * 65536
            ' Turns the displayed menu number back into its slot index: numbers 1–9 map to slots
            ' 0–8, and 0 maps to slot 9, mirroring mnu_no.
            j = CType(ListView1.Items(i).SubItems.Item(0).Text, Integer)
            If j = 0 Then
                j = 9
            Else
                j = j - 1
            End If
            If ListView1.Items(i).Checked = True Then
                Form1.SelectedSvxFlags(j) = 1
            Else
                MemSet2(SVX_TOP, 32 + j * 64, 0, 32)
            End If
        Next i
        Me.Close()
    End Sub
#End Region
End Class
