''' <summary>
''' Builds a selection list of up to ten SVX save slots from the shared tables SVX_HDR and
''' SVX_CMT_REC, filling both a ListView and the display buffer SVX_TOP. Each slot has a 24-byte
''' header whose first three bytes form a little-endian address, and zero there marks an empty slot
''' that is skipped. Slots are labelled 1–9 then 0, and both click handlers map a label back to its
''' slot with 0 → 9 and n → n−1. The done button sets Form1.SelectedSvxFlags for checked rows and
''' blanks display rows for unchecked ones. Clicking a row instead stores that slot's address in
''' SVX選択リスト完了コード and closes the form.
''' </summary>
Public Class SVX選択リスト４


    Private Sub SVX選択リスト４_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim a(320) As Byte
        Dim Fmz_Buf(32) As Byte
        ' Slot index 0–8 is labelled 1–9 and index 9 is labelled 0, so the tenth slot appears as
        ' 0.
        Dim svx_NO_lsd() As Byte = {1, 2, 3, 4, 5, 6, 7, 8, 9, 0}
        Dim svx_NO_c As Integer
        Dim svx_hd_adr As Integer
        Dim wk03(8) As Byte
        Dim data_str As String
        Dim bd(26) As Byte

        Dim dmmy_H As Byte
        Dim dmmy_L As Byte
        Dim ii As Integer

        Dim itm() As String

        Dim ii2 As Integer
        Dim Buf() As Byte
        Dim ZMem_buf() As Byte
        Dim xx As String
        Dim uu As Integer
        Dim ll As Integer


        マルチカート選択.メニュー新方式初期設定()
                                                   'メニューの雛形を作る

        マルチカート選択.ファミコン文字変換("1234567890*SVX 選択メニュー*", Fmz_Buf, 0)    'ファミコン点表示
        ' Copies 22 bytes, starting at offset 3 of the converted buffer, into the menu title.
        MemCopy2(Fmz_Buf, 3, SVX_MNU_ID, 0, 22)

        svx_NO_c = 0
        For uu = 0 To 9                        ' メニューリストを作る
            ' Each header entry is 24 bytes, and bytes 0–2 give a 24-bit little-endian address;
            ' for example, 00 31 02 gives &H023100.
            svx_hd_adr = SVX_HDR(uu * &H18 + 0) + SVX_HDR(uu * &H18 + 1) * &H100 + SVX_HDR(uu * &H18 + 2) * &H10000
            If svx_hd_adr = 0 Then
                Form1.dsp_ptr(uu) = 0
                MemCopy2(svx_NO_lsd, uu, a, uu * &H20 + 2, 1)
            Else
                svx_NO_c = svx_NO_c + 1              ' 書けるのがあれば +1　する
                Form1.dsp_ptr(uu) = &H28
                MemCopy2(svx_NO_lsd, uu, a, uu * &H20 + 2, 1)
                ' Header bytes 8–15 hold the date and bytes 16–23 the time, each 8 bytes decoded
                ' as code page 932 text below.
                MemCopy2(SVX_HDR, uu * &H18 + 8, a, uu * &H20 + 4, 8)   ':再度（日付）
                MemCopy2(SVX_HDR, uu * &H18 + 8 + 8, a, uu * &H20 + 4 + 9, 8)   ':再度（時刻）

                MemCopy2(SVX_HDR, uu * &H18 + 8 + 0, wk03, 0, 8)
                data_str = System.Text.Encoding.GetEncoding(932).GetString(wk03)
                SVX_MNU_DATE(uu) = data_str

                MemCopy2(SVX_HDR, uu * &H18 + 8 + 8, wk03, 0, 8)
                data_str = System.Text.Encoding.GetEncoding(932).GetString(wk03)
                SVX_MNU_TIME(uu) = data_str

                ' ReDim zero-fills 26 bytes, but only 24 bytes are copied from the 25-byte comment
                ' record, so index 24 is always zero and the scan always truncates; a zero at
                ' index 0 gives an empty comment.
                ReDim bd(25)
                MemCopy2(SVX_CMT_REC, uu * &H19, bd, 0, 24)
                ll = 0
                For ii = 0 To 25
                    If bd(ii) = 0 Then
                        ReDim Preserve bd(ii - 1)
                        Exit For
                    End If
                Next
                data_str = System.Text.Encoding.GetEncoding(932).GetString(bd)
                SVX_MNU_CMT(uu) = data_str
                xx = Mid(SVX_MNU_DATE(uu), 1, 8) + " " + Mid(SVX_MNU_TIME(uu), 1, 8)
                ' Each slot owns 64 bytes of SVX_TOP. With no comment, the date/time goes at +4.
                ' Otherwise the comment takes +4 and the date/time moves to +&H20+13.
                If data_str = "" Then
                    マルチカート選択.ファミコン文字変換(xx, Fmz_Buf, uu)     ':ファミコン点表示データのセットな
                    MemCopy2(Fmz_Buf, 3, SVX_TOP, uu * &H40 + 4, 19)
                Else
                    マルチカート選択.ファミコン文字変換(xx, Fmz_Buf, uu)     ':ファミコン点表示データのセットな
                    MemCopy2(Fmz_Buf, 3, SVX_TOP, uu * &H40 + &H20 + 13, 19)
                    マルチカート選択.ファミコン文字変換(data_str, Fmz_Buf, uu)     ':ファミコン点表示データのセットな
                    MemCopy2(Fmz_Buf, 3, SVX_TOP, uu * &H40 + 4, 19)
                End If


                SVX_MNU_NO(uu) = CStr(svx_NO_lsd(uu))
                ReDim Buf(&H400)
                ReDim ZMem_buf(32)
                If FROM_CHRサイズ = 0 Then
                    ' When FROM_CHRサイズ is 0, an extra &H2000 bytes is skipped. 1024 bytes are then
                    ' read from that position.
                    SVX_HDL.Seek(svx_hd_adr + &H3100 + &H2000 + &HC00, IO.SeekOrigin.Begin)
                Else
                    SVX_HDL.Seek(svx_hd_adr + &H3100 + &HC00, IO.SeekOrigin.Begin)
                End If
                SVX_HDL.Read(Buf, 0, &H400)
                dmmy_L = Buf(1016)
                dmmy_H = Buf(1017)

                For ii2 = 0 To 9
                Next

                itm = {CStr(svx_NO_lsd(uu)), SVX_MNU_DATE(uu), SVX_MNU_TIME(uu), SVX_MNU_CMT(uu)}


                ListView1.Items.Add(New System.Windows.Forms.ListViewItem(itm))
                ' Rows start checked, so every occupied slot stays selected unless the user
                ' unchecks it.
                ListView1.Items(ListView1.Items.Count - 1).Checked = True



            End If
        Next

        MNU_KNJ_LST = MNU_KNJ_LST + "↑"

        ': メニュー新方式版
        マルチカート選択.メニュー新方式メニュー登録()

        ' Copies &H2000 bytes of the registered menu into C000_REC.
        MemCopy2(FieldDefinitions.メニュー, 0, C000_REC, 0, &H2000)


        Exit Sub


    End Sub
    Private Sub 完了ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 完了ボタン.Click
        Dim ichi As Integer
        Dim pt As Integer
        Dim f As Integer

        pt = 0
        For f = pt To (ListView1.Items.Count - 1)
            ichi = SVX_HDR(f * &H18 + 0) + SVX_HDR(f * &H18 + 1) * &H100 + SVX_HDR(f * &H18 + 2) * &H10000
            ' Label 0 maps to slot 9 and label n to slot n−1, inverting svx_NO_lsd.
            pt = CInt(ListView1.Items(f).SubItems(0).Text)               ':初期値(0)（選択肢リストの数分ループする）
            If pt = "0" Then                       '選択リストから番号を設定する
                pt = 9
            Else
                pt = pt - 1
            End If

            If ListView1.Items(f).Checked = True Then
                Form1.SelectedSvxFlags(pt) = 1
            Else
                ' For an unchecked slot, bytes +&H20 to +&H3F of its SVX_TOP region are zeroed;
                ' for example, label 0 clears bytes 608–639.
                MemSet2(SVX_TOP, pt * &H40 + &H20, 0, &H20)
            End If
        Next

        Me.Close()
        Exit Sub
    End Sub

    Private Sub ListView1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        Dim h As Integer
        Dim s As Integer
        For Each Item As System.Windows.Forms.ListViewItem In ListView1.SelectedItems     ' MultiSelectプロパティを「True」にしている場合は複数選択可
            ' (n + 9) Mod 10 gives the same label-to-slot mapping: label 1 → 0 and label 0 → 9.
            s = (CInt(Item.SubItems(0).Text) + 9) Mod 10
            h = SVX_HDR(s * &H18 + 0) + SVX_HDR(s * &H18 + 1) * &H100 + SVX_HDR(s * &H18 + 2) * &H10000
            MsgBox(Hex(h))

            ' Only the first selected item is handled; its header address is shown in hex and
            ' stored as the result.
            SVX選択リスト完了コード = h
            Me.Close()
            Exit Sub

        Next

    End Sub
End Class
