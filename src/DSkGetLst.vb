' A form that reads disk-image data from a USB device into 読取データ as 128 pages of 0x2000 bytes,
' listing each 64 KB block after the first whose first 256 bytes are not all 0xFF. The merge
' button joins the checked blocks into one .fds file. On its first click it snapshots 読取データ into
' mem, then rebuilds each checked block in 読取データ from that snapshot and writes it out. 読込 must
' therefore run before the merge, and list item sk always maps to block sk+1.
Imports System.IO
Imports System.Text
Public Class DSkGetLst
    ''' <summary>
    ''' Snapshot of 読取データ. The merge overwrites 読取データ block by block, so mem is its only unchanged
    ''' source.
    ''' </summary>
    Private mem(1048576) As Byte
    Private idx_ctr As Integer
    ''' <summary>
    ''' Set to 1 after the first snapshot, so a later click does not copy data that has already been
    ''' rebuilt.
    ''' </summary>
    Private RAM_GET_CVT_SW As Integer = 0

    Private Sub DSkGetLst_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        読込()
        リスト表示()
    End Sub
    Private Sub リスト表示()
    End Sub

    Private Sub 結合実行ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 結合実行ボタン.Click


        Dim fds_h() As Byte = {70, 68, 83, 26, &H1, &H0, &H0, &H0, _
                               0, 0, 0, 0, 0, 0, 0, 0}
        Dim brock_num(16) As Byte
        Dim file_put_cva_num(16) As Integer
        Dim file_top_adr(16) As Integer

        Dim f_mem(65535) As Byte
        Dim sk, id As Integer
        Dim vgm_sz, vsa, src_sk_idx, dest_top_adr As Integer
        Dim vgm_top_adr, vgm_mem_idx, vgm_end_idx As Integer
        Dim f_wtr As FileStream

        Dim fv_mem() As Byte
        Dim memx As Integer
        Dim idx_ctr As Integer

        If 結合ファイル名入力.Text = "" Then
            MsgBox("結合ファイル名を指定して下さい")
            Exit Sub
        End If
        結合ファイル名入力.Text = Trim(結合ファイル名入力.Text)
        ' Mid from Length-3 gives the last four characters, so "disk" becomes "disk.fds" while
        ' "a.FDS" is left as it is.
        If 結合ファイル名入力.Text.Length < 4 OrElse LCase(Mid(結合ファイル名入力.Text, 結合ファイル名入力.Text.Length - 3)) <> ".fds" Then
            結合ファイル名入力.Text = 結合ファイル名入力.Text + ".fds"
        End If

        idx_ctr = 0
        For sk = 0 To ListView1.Items.Count - 1
            If ListView1.Items(sk).Checked Then
                idx_ctr += 1
            End If
        Next
        If idx_ctr = 0 Then
            MsgBox("結合ファイルにはチェックをして下さい")
            Exit Sub
        End If

        If 読取データ(65536) = 0 Then
            MsgBox("ディスクデータが読まれていません")
            Exit Sub
        End If

        If RAM_GET_CVT_SW = 0 Then
            ' Copies 1048576 bytes, all 128 pages.
            MemCopy2(読取データ, 0, mem, 0, 1048576)
            RAM_GET_CVT_SW = 1
        End If

        f_wtr = New FileStream(結合ファイル名入力.Text, FileMode.Create, FileAccess.Write)
        Try
        ' Header byte 4 holds the number of checked items.
        fds_h(4) = idx_ctr
        f_wtr.Write(fds_h, 0, 16)
        For sk = 0 To ListView1.Items.Count - 1
            If ListView1.Items(sk).Checked Then
                MemCopy2(mem, (sk + 1) * 65536, f_mem, 0, 65536)
                ' Moves the 0x7000 bytes at 0x9000 down to 0x8000.
                MemCopy2(f_mem, &H9000, f_mem, &H8000, &H7000)
                ' Together with the writes below, this leaves the block's unwritten tail at 0xFF.
                MemSet2(読取データ, ((sk + 1) * 65536) + 64, 255, 65472)
                fv_mem = New Byte() {1, 42, &H4E, &H49, &H4E, &H54, 69, 78, 68, &H4F, 45, &H48, &H56, 67, 42}

                ' Byte 0x3F gives the entry count. Entries are 16 bytes each starting at 0x40, and
                ' their data runs back to back from 0x1000.
                vgm_sz = f_mem(&H3F)
                vgm_end_idx = &H1000
                vgm_mem_idx = &H40
                memx = (sk + 1) * 65536 + 0
                MemCopy2(fv_mem, 0, 読取データ, memx, 15)
                memx += 15
                MemCopy2(f_mem, 0, 読取データ, memx, &H29)
                memx += &H29
                ' The output so far is 15 + 0x29 = 56 bytes, then a 2 and the count. Each entry
                ' then adds 16 + 1 + vsa bytes.
                MemSet2(読取データ, memx, 2, 1)
                memx += 1
                MemSet2(読取データ, memx, vgm_sz, 1)
                memx += 1
                For id = 0 To vgm_sz - 1
                    ' Little-endian length from entry bytes 13–14. For example, 0x00 and 0x10 give
                    ' 4096.
                    vsa = f_mem(vgm_mem_idx + 13) + f_mem(vgm_mem_idx + 14) * 256
                    MemCopy2(f_mem, vgm_mem_idx, 読取データ, memx, 16)
                    vgm_mem_idx += 16
                    memx += 16
                    MemSet2(読取データ, memx, 4, 1)
                    memx += 1
                    MemCopy2(f_mem, vgm_end_idx, 読取データ, memx, vsa)
                    vgm_end_idx += vsa
                    memx += vsa

                Next
                ' Only the first 0xFFDC (65500) bytes of each rebuilt 64 KB block go to the file.
                f_wtr.Write(読取データ, (sk + 1) * 65536, &HFFDC)

            End If
        Next
        Finally
        f_wtr.Close()
        f_wtr.Dispose()
        End Try
        MsgBox("「" + 結合ファイル名入力.Text + "」の書込みが完了しました")
    End Sub

    Private Sub 読込()
        Dim rd_mem(&H2000) As Byte
        Dim si, sk, vsa, pk As Integer
        Dim wk_mem(&H1000) As Byte
        Dim hd_mem() As Byte
        Dim fdp_h, fdp_d, sk_face, Label_Str, na As String
        Dim fdp_sz As Integer

        Dim fdp_ary() As String

        Dim tbhIdx As Integer = 11

        If オープンＳＷ = 0 Then
            MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
            Exit Sub
        End If
        ＲＯＭバンク切替(&H5100, 0 + 2, tbhIdx)
        ＲＯＭバンク切替(&H5101, 0, tbhIdx)
        ＲＯＭバンク切替(&H5104, 0, tbhIdx)
        ＲＯＭバンク切替(&H5204, 0, tbhIdx)
        vsa = 0
        ' Page sk is stored at sk*0x2000, so eight pages make one 64 KB block.
        For sk = 0 To 127 'クオータデータイメージの取得(EX8000h->Phy800000h)
            ＲＯＭバンク切替(&H5114, &H80 Or sk, tbhIdx)
            信号線値 = 11
            アドレス設定(&H8000)
            データ読取(rd_mem, &H2000)
            MemCopy2(rd_mem, 0, 読取データ, sk * &H2000, &H2000)
            If sk = 8 Then
                ' A zero result from MemComp here means block 1 is missing, so reading stops with
                ' a message.
                si = MemComp(読取データ, 65536, FFデータ, 0, &H100)
                If si = 0 Then
                    MsgBox("ディスクデータが読まれていません")
                    Exit For
                End If

            End If
            ReDim hd_mem(8)
            ' Checks only the first page of each block from block 1 on. A zero result ends the
            ' list.
            If (sk Mod 8) = 0 And sk >= 8 Then
                si = MemComp(読取データ, sk * &H2000, FFデータ, 0, &H100)
                If si = 0 Then
                    Exit For
                End If

                ' Byte 6 selects side A (zero) or side B (any other value).
                If 読取データ(sk * &H2000 + 6) = 0 Then
                    sk_face = "A"
                Else
                    sk_face = "B"
                End If
                fdp_sz = 読取データ(sk * &H2000 + 63)
                hd_mem(&H8) = &H0
                MemCopy2(読取データ, sk * &H2000, hd_mem, 0, 8)
                ' Nine bytes are kept, with the last one zero.
                ReDim Preserve hd_mem(8)
                fdp_h = Encoding.GetEncoding(932).GetString(hd_mem)
                fdp_d = ""
                ' The first six header bytes become dotted two-digit hex. For example, 0x0A gives
                ' "0A.".
                For si = 0 To 5
                    Label_Str = Hex(hd_mem(si))
                    If Label_Str.Length = 1 Then
                        Label_Str = "0" + Label_Str
                    End If
                    fdp_d += Label_Str + "."
                Next
                ' Keeps characters 2–4 of the code page 932 text.
                fdp_h = Mid(fdp_h, 2, 3)
                fdp_ary = New String() {CStr(idx_ctr + 1), fdp_h, fdp_d, sk_face, CStr(fdp_sz)}
                ListView1.Items.Add(New ListViewItem(fdp_ary))
                ' Numbers the rows consecutively, so row n matches block n.
                idx_ctr += 1
                Console.WriteLine(CStr(sk) + "," + CStr(idx_ctr))
            End If
        Next

    End Sub

   
End Class
