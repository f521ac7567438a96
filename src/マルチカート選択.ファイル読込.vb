Imports System.IO

Partial Public Class マルチカート選択
    Inherits System.Windows.Forms.Form

#Region "ファイル読込"
    ''' <summary>
    ''' Loads one ROM file into row NO of the multi-cart list. It checks the extension against the
    ''' mode, fills PRGデータ and CHRデータ, and sets PRGサイズ, CHRサイズ and マッパー番号. It then writes the page
    ''' counts, mapper and title into that row's display fields. Every exit passes through the label
    ''' at the end, and the function returns 戻り値. Checks that fail return 1 and loads that succeed
    ''' return 0; the NSF path reaches the exit without assigning 戻り値, so it returns its default of
    ''' 0.
    ''' </summary>
    Private Function マルチカート_ファイル読込(ByVal フルファイル名 As String, ByVal NO As Integer, ByVal タイトル名更新ＳＷ As Integer) As Integer
        Dim 戻り値 As Integer
        ' PRG変更 is set before any check, so it stays 1 even when the load is later rejected.
        PRG変更 = 1
        Dim fs As FileStream
        Dim tmp_len As Integer
        Dim nsf_len As Integer
        Dim tmp_sp1 As Integer
        Dim i As Integer
        Dim j As Integer
        Dim hdr_buf() As Byte
        Dim 拡張子 As String
        Dim ファイル名 As String
        Dim tmp_bufB() As Byte
        Dim PRG転送先 As Integer
        Dim PRG入数 As Integer
        Dim PRGマ数 As Integer
        Dim SP_len As Integer
        Dim cvt_len As Integer
        Dim tmp_sp As Integer
        Dim RAM_end As Integer
        Dim tmp_b As Integer
        Dim ris_ptr As Integer
        Dim NSF_PAL_NTSC As Integer
        Dim a7, a8, a9, a1, a2, a3, a4, a5 As Byte
        Dim hi_SP As Integer
        Dim low_SP As Integer
        Dim rev_lst As Integer
        Dim dmy As Integer

        ' The checkbox alone decides the mode. In NSF mode only .nsf files pass the checks below;
        ' otherwise only .nes and .fds files pass.
        If NsfModeInput.Checked = True Then
            ＮＳＦモード = 1
        Else
            ＮＳＦモード = 0
        End If

        拡張子 = System.IO.Path.GetExtension(フルファイル名)
        ファイル名 = System.IO.Path.GetFileName(フルファイル名)
        ' The title is taken from the file name before the existence check. Both the NSF and NES
        ' paths copy it into 表示タイトル名(NO) only when タイトル名更新ＳＷ = 1.
        NESタイトル名 = System.IO.Path.GetFileNameWithoutExtension(フルファイル名)
        ' A missing file shows a message and returns 1 before any stream is opened.
        If System.IO.File.Exists(フルファイル名) = False Then
            MsgBox("「" + フルファイル名 + "」が見つかりません")
            戻り値 = 1
            GoTo マルチカート_ファイル読込_EXIT
        End If

        ' FdsSwitch is cleared on every call and set only for .fds. FdsSwitch2 is only ever set to
        ' 1 here, either by .fds or by mapper 20, and never cleared.
        FdsSwitch = 0
        ' StrComp returns 0 on a case-insensitive match, so ".FDS" and ".fds" both take the first
        ' branch.
        Select Case StrComp(拡張子, ".fds", CompareMethod.Text)
            Case 0
                If StrComp(拡張子, ".fds", CompareMethod.Text) = 0 And ＮＳＦモード = 1 Then
                    MsgBox("ＮＳＦモードなのでＦＤＳファイルは読めません")
                    戻り値 = 1
                    GoTo マルチカート_ファイル読込_EXIT
                End If
                FdsSwitch = 1
                FdsSwitch2 = 1
            Case Else
                ' These three checks make up the extension rules for the non-.fds case. In NSF
                ' mode a .nes file, or any extension other than .nsf, is rejected. In normal mode
                ' any extension other than .nes is rejected.
                If StrComp(拡張子, ".nes", CompareMethod.Text) = 0 And ＮＳＦモード = 1 Then
                    MsgBox("ＮＳＦモードなのでＮＥＳファイルは読めません")
                    戻り値 = 1
                    GoTo マルチカート_ファイル読込_EXIT
                End If
                If StrComp(拡張子, ".nes", CompareMethod.Text) <> 0 And ＮＳＦモード = 0 Then
                    MsgBox("拡張子はNESしか読めません")
                    戻り値 = 1
                    GoTo マルチカート_ファイル読込_EXIT
                End If
                If StrComp(拡張子, ".nsf", CompareMethod.Text) <> 0 And ＮＳＦモード = 1 Then
                    MsgBox("拡張子はNSFしか読めません")
                    戻り値 = 1
                    GoTo マルチカート_ファイル読込_EXIT
                End If
        End Select

        ' The file is opened read-only, and the stream is closed at the NSF branch end or before
        ' the display updates.
        fs = New IO.FileStream(フルファイル名, FileMode.Open, FileAccess.Read)

        ' This is the 16-byte header template passed to FDS_TO_NES_CVT. Byte 4 is overwritten with
        ' the side count before the call.
        hdr_buf = New Byte(16 - 1) {&H46, &H44, &H53, &H1A, &H1, &H0, &H0, &H0, &H0, &H0, &H0, _
                                    &H0, &H0, &H0, &H0, &H0}

        履歴情報更新(フルファイル名)

        ' For FDS, both 256 KiB buffers are first passed to MemSet2 with value &HFF. The raw disk
        ' image is then read into CHRデータ and converted into PRGデータ.
        If FdsSwitch = 1 Then
            MemSet2(CHRデータ, 0, &HFF, 262144)
            MemSet2(PRGデータ, 0, &HFF, 262144)
            ' The first 16 bytes are read into NESヘダー. If MemComp on the first four bytes against
            ' the template is true, the stream is rewound so those bytes are read again with the
            ' image. Otherwise the image read starts at offset 16.
            fs.Read(NESヘダー, 0, 16)
            If MemComp(NESヘダー, 0, hdr_buf, 0, 4) Then
                fs.Seek(0, SeekOrigin.Begin)
            End If

            ' Up to &H40000 bytes are read. The side count is the byte count divided by 65500 with
            ' the remainder dropped; for example, 131000 bytes read gives 面数 = 2.
            tmp_len = fs.Read(CHRデータ, 0, &H40000)
            面数 = tmp_len \ 65500
            hdr_buf(4) = CByte(面数)

            FDS_TO_NES_CVT(hdr_buf, CHRデータ, PRGデータ)
            マッパー番号 = 20

            ' Each side yields 64 KiB of PRG and no CHR; for example, 2 sides give PRGサイズ =
            ' &H20000.
            PRGサイズ = 面数 * &H10000


            CHRサイズ = 0
        Else
            ' For a .nes file, the mapper number combines the high nibble of header byte 7 with
            ' the high nibble of byte 6. For example, byte 6 = &H41 and byte 7 = &H00 give (&H00
            ' And &HF0) Or (&H41 >> 4) = 4.
            If StrComp(拡張子, ".nes", CompareMethod.Text) = 0 Then
                fs.Read(NESヘダー, 0, 16)

                マッパー番号 = (NESヘダー(7) And &HF0) Or (NESヘダー(6) >> 4)
                ' マッパータイプ 0 accepts only mappers 0 and 2. Any other type checks against one of two
                ' longer lists, chosen by whether FROM_CHRサイズ is zero.
                If マッパータイプ = 0 Then
                    If マッパー番号 <> 0 And マッパー番号 <> 2 Then
                        ' Messages appear only once 初期設定完了2 is 1. Before that, a rejected mapper
                        ' still returns 1, but silently. The message reports the row as NO + 1.
                        If 初期設定完了2 = 1 Then
                            MsgBox(NO + 1 & "行目がマッパー番号が 0,2のいずれでもありません")
                        End If
                        戻り値 = 1
                        GoTo マルチカート_ファイル読込_EXIT
                    End If
                Else
                    ' This is the list used when FROM_CHRサイズ is zero.
                    If FROM_CHRサイズ = 0 Then
                        If マッパー番号 <> 0 And マッパー番号 <> 1 And マッパー番号 <> 2 And マッパー番号 <> 4 And マッパー番号 <> 7 And マッパー番号 <> 16 And _
                            マッパー番号 <> 20 And マッパー番号 <> 73 And マッパー番号 <> 93 And マッパー番号 <> 94 And マッパー番号 <> 96 And マッパー番号 <> 97 And マッパー番号 <> 180 And マッパー番号 <> 188 Then

                            If 初期設定完了2 = 1 Then
                                MsgBox(NO + 1 & "行目のファイルのマッパー番号は「" & マッパー番号 & "」なので対応していません。" + vbCrLf + vbCrLf + "(ＲＡＭカセット設定はＣＨＲサイズがゼロです。")
                            End If
                            戻り値 = 1
                            GoTo マルチカート_ファイル読込_EXIT
                        End If
                    End If
                    If FROM_CHRサイズ <> 0 Then

                        ' This is the wider list used when FROM_CHRサイズ is non-zero.
                        If マッパー番号 <> 0 And マッパー番号 <> 1 And マッパー番号 <> 3 And マッパー番号 <> 4 And マッパー番号 <> 5 And
                               マッパー番号 <> 7 And マッパー番号 <> 10 And マッパー番号 <> 11 And
                           マッパー番号 <> 16 And マッパー番号 <> 18 And マッパー番号 <> 19 And マッパー番号 <> 21 And マッパー番号 <> 22 And マッパー番号 <> 23 And
                           マッパー番号 <> 24 And マッパー番号 <> 25 And マッパー番号 <> 26 And
                               マッパー番号 <> 32 And マッパー番号 <> 33 And
                               マッパー番号 <> 65 And マッパー番号 <> 68 And
                               マッパー番号 <> 66 And
                               マッパー番号 <> 69 And マッパー番号 <> 70 And
                               マッパー番号 <> 75 And
                           マッパー番号 <> 76 And マッパー番号 <> 80 And
                         マッパー番号 <> 82 And マッパー番号 <> 85 And マッパー番号 <> 87 And マッパー番号 <> 88 And マッパー番号 <> 89 And マッパー番号 <> 90 And マッパー番号 <> 93 And
                          マッパー番号 <> 95 And マッパー番号 <> 96 And
                          マッパー番号 <> 101 And
                              マッパー番号 <> 113 And
                           マッパー番号 <> 118 And マッパー番号 <> 119 And
                            マッパー番号 <> 184 And
                           マッパー番号 <> 187 And マッパー番号 <> 185 Then

                            If 初期設定完了2 = 1 Then
                                MsgBox(NO + 1 & "行目のファイルのマッパー番号は「" & マッパー番号 & "」なので対応していません。" + vbCrLf + vbCrLf + "(ＲＡＭカセット設定はＣＨＲサイズがゼロではありません。")
                            End If
                            戻り値 = 1
                            GoTo マルチカート_ファイル読込_EXIT

                        End If
                    End If
                End If

                ' Header byte 4 counts 16 KiB PRG units and byte 5 counts 8 KiB CHR units. For
                ' example, 2 and 1 give PRGサイズ &H8000 and CHRサイズ &H2000.
                tmp_sp1 = NESヘダー(4)
                PRGサイズ = tmp_sp1 << 14
                tmp_sp1 = NESヘダー(5)
                CHRサイズ = tmp_sp1 << 13
                ' CHR is read straight after PRG. cvt_len holds how many CHR bytes the file really
                ' supplied.
                SP_len = fs.Read(PRGデータ, 0, PRGサイズ)
                cvt_len = fs.Read(CHRデータ, 0, CHRサイズ)

                ' For mapper 20, each 64 KiB PRG block is walked separately. The byte at block
                ' offset &H3F gives the entry count, and entries start at offset &H40.
                If マッパー番号 = 20 Then
                    FdsSwitch2 = 1
                    PRGマ数 = PRGサイズ \ &H10000
                    For i = 0 To PRGマ数 - 1
                        PRG入数 = PRGデータ((i * &H10000) + &H3F)

                        PRG転送先 = ((i * &H10000) + &H3F) + 1
                        For j = 0 To PRG入数 - 1
                            ' Each entry's length is the little-endian word at entry offsets 13
                            ' and 14, and the walk advances by that length plus 16. For example, a
                            ' length of &H100 moves the pointer from &H40 to &H150.
                            tmp_len = PRGデータ(PRG転送先 + 13) + (PRGデータ(PRG転送先 + 14) * &H100)
                            PRG転送先 = PRG転送先 + tmp_len + 16
                        Next j
                        ' After the last entry, MemSet2 is given value &HFF from the pointer up to
                        ' the end of the same 64 KiB block. The length is the block end minus the
                        ' pointer.
                        MemSet2(PRGデータ, PRG転送先, &HFF, (i * &H10000) + &H10000 - PRG転送先)
                    Next i
                End If

                ' A 16 KiB image for mapper 0 or 87 is doubled to 32 KiB when the byte at &H3FFD
                ' is below &HC0. The first 16 KiB is copied to &H4000, and PRGサイズ is set to
                ' &H8000.
                If (マッパー番号 = 0 Or マッパー番号 = 87) And PRGサイズ = &H4000 Then

                    If PRGデータ(&H3FFD) < &HC0 Then
                        MemCopy2(PRGデータ, 0, PRGデータ, &H4000, &H4000)
                        PRGサイズ = &H8000
                    End If

                End If
                ' If the file ended before any CHR bytes, CHRサイズ is zeroed, so the header's CHR
                ' count is ignored.
                If cvt_len = 0 Then
                    CHRサイズ = 0
                End If

            Else
                If StrComp(拡張子, ".nsf", CompareMethod.Text) = 0 And ＮＳＦモード = 0 Then
                    MsgBox("ＮＳＦモードでないのでＮＳＦファイルは読めません")
                End If

                ReDim hdr_buf(7)
                MemSet(hdr_buf, 0, 8)
                ReDim tmp_bufB(1024 * 1024)

                ' ris_ptr is the base address passed to nsf_cvt and stored in the row. It starts
                ' at &H5D70 and is moved to &H7D70 by the special cases below.
                ris_ptr = &H5D70

                If StrComp(拡張子, ".nsf", CompareMethod.Text) = 0 Then
                    ' Each list row holds 32 bytes at offset 32 * NO. Header bytes 6 and 7 go to
                    ' row bytes 0 and 1. The three words at header offsets 8, 10 and 12 go to row
                    ' bytes 16 to 21. Header bytes 112 to 119 go to row bytes 8 to 15.
                    fs.Read(NSFヘダー, 0, &H80)
                    MemCopy2(NSFヘダー, 6, NsfHeaderList, 32 * NO + 0, 1)
                    MemCopy2(NSFヘダー, 7, NsfHeaderList, 32 * NO + 1, 1)
                    MemCopy2(NSFヘダー, 8, NsfHeaderList, 32 * NO + 16, 2)
                    MemCopy2(NSFヘダー, 10, NsfHeaderList, 32 * NO + 18, 2)
                    MemCopy2(NSFヘダー, 12, NsfHeaderList, 32 * NO + 20, 2)
                    NsfHeaderList((32 * NO + 6)) = 0
                    NsfHeaderList((32 * NO + 7)) = 0
                    MemCopy2(NSFヘダー, 112, NsfHeaderList, 32 * NO + 8, 8)

                    ' A non-empty selection number is stored in row byte 2. Int32.Parse throws on
                    ' non-numeric text, and CByte throws on values above 255.
                    If 選択番号(NO).Text <> "" Then
                        dmy = Int32.Parse(選択番号(NO).Text)
                        NsfHeaderList((32 * NO + 2)) = CByte(dmy)
                    End If
                    ' The MemComp result on header bytes 112 to 119 against the eight zeros
                    ' decides row byte 3 and the shared NsfBankSwitch flag.
                    tmp_b = MemComp(NSFヘダー, 112, hdr_buf, 0, 8)
                    NsfHeaderList((32 * NO + 3)) = 0
                    If tmp_b <> 0 Then
                        NsfHeaderList((32 * NO + 3)) = 1
                        NsfBankSwitch = 1
                    Else
                        NsfBankSwitch = 0
                    End If


                    NSF_SND_CTR = NSFヘダー(&H6)
                    NSF_INT_CTR = NSFヘダー(&H7)
                    NSF_LOD_ADR = NSFヘダー(&H8) + (NSFヘダー(&H9) * &H100)
                    NSF_INT_ADR = NSFヘダー(&HA) + (NSFヘダー(&HB) * &H100)
                    NSF_PLY_ADR = NSFヘダー(&HC) + (NSFヘダー(&HD) * &H100)
                    NSF_LOD_ORG_ADR = NSF_LOD_ADR


                    ' Bit 2 of header byte &H7B sets NSF_PAL_NTSC. nsf_cvt reports it as "(PAL)",
                    ' and it selects the layout paths below.
                    If ((NSFヘダー(&H7B) And 4) <> 0) Then
                        NSF_PAL_NTSC = 1
                    Else
                        NSF_PAL_NTSC = 0
                    End If

                    MemSet(tmp_bufB, 0, 0)
                    NSF_LOD_PFX_LEN = (NSF_LOD_ADR And &HFFF)
                    If NSF_PAL_NTSC = 0 Then
                        NSF_LOD_PFX_LEN = 0
                    End If
                    NSF_LOD_PFX_LEN = 0
                    ' Everything after the &H80-byte header, up to &H80000 bytes, is read into
                    ' tmp_bufB from offset 0. nsf_len is the count actually read.
                    nsf_len = fs.Read(tmp_bufB, NSF_LOD_PFX_LEN, &H80000)
                    nsf_len = nsf_len + NSF_LOD_PFX_LEN


                    ' Only a file exactly &H32000 bytes long, with play address &HFD00, gets the
                    ' alternate ris_ptr here.
                    If nsf_len = &H32000 And NSF_PLY_ADR = &HFD00 Then
                        ris_ptr = &H7D70
                    End If

                    If tmp_bufB(&H79ED) = &H9D And tmp_bufB(&H79EE) = &H13 And tmp_bufB(&H79EF) = &H51 Then
                        tmp_bufB(&H79ED) = &HEA
                        tmp_bufB(&H79EE) = &HEA
                        tmp_bufB(&H79EF) = &HEA

                        tmp_bufB(&H79C3) = &HEA
                        tmp_bufB(&H79C4) = &HEA
                        tmp_bufB(&H79C5) = &HEA

                        ris_ptr = &H7D70
                    End If

                    If tmp_bufB(&H7971) = &H9D And tmp_bufB(&H7972) = &H13 And tmp_bufB(&H7973) = &H51 Then
                        tmp_bufB(&H7971) = &HEA
                        tmp_bufB(&H7972) = &HEA
                        tmp_bufB(&H7973) = &HEA

                        tmp_bufB(&H7945) = &HEA
                        tmp_bufB(&H7946) = &HEA
                        tmp_bufB(&H7947) = &HEA

                        ris_ptr = &H7D70

                    End If

                    If tmp_bufB(&H79A9) = &H9D And tmp_bufB(&H79AA) = &H13 And tmp_bufB(&H79AB) = &H51 Then
                        tmp_bufB(&H79A9) = &HEA
                        tmp_bufB(&H79AA) = &HEA
                        tmp_bufB(&H79AB) = &HEA

                        tmp_bufB(&H756C) = &HEA
                        tmp_bufB(&H756D) = &HEA
                        tmp_bufB(&H756E) = &HEA

                        tmp_bufB(&H7506) = &HEA
                        tmp_bufB(&H7507) = &HEA
                        tmp_bufB(&H7508) = &HEA

                        tmp_bufB(&H7980) = &HEA
                        tmp_bufB(&H7981) = &HEA
                        tmp_bufB(&H7982) = &HEA

                        ris_ptr = &H7D70
                    End If

                    If tmp_bufB(&H79EE) = &H9D And tmp_bufB(&H79EF) = &H13 And tmp_bufB(&H79F0) = &H51 Then
                        tmp_bufB(&H79EE) = &HEA
                        tmp_bufB(&H79EF) = &HEA
                        tmp_bufB(&H79F0) = &HEA

                        tmp_bufB(&H79C4) = &HEA
                        tmp_bufB(&H79C5) = &HEA
                        tmp_bufB(&H79C6) = &HEA

                        ris_ptr = &H7D70
                    End If

                    If tmp_bufB(&H7974) = &H9D And tmp_bufB(&H7975) = &H13 And tmp_bufB(&H7976) = &H51 Then
                        tmp_bufB(&H7974) = &HEA
                        tmp_bufB(&H7975) = &HEA
                        tmp_bufB(&H7976) = &HEA

                        tmp_bufB(&H7948) = &HEA
                        tmp_bufB(&H7949) = &HEA
                        tmp_bufB(&H794A) = &HEA

                        ris_ptr = &H7D70
                    End If


                    If tmp_bufB(&H7948) = &H8D And tmp_bufB(&H7949) = 0 And tmp_bufB(&H794A) = &H20 Then
                        tmp_bufB(&H7948) = &HEA
                        tmp_bufB(&H7949) = &HEA
                        tmp_bufB(&H794A) = &HEA
                        ris_ptr = &H7D70
                    End If

                    If tmp_bufB(&H4F21) = &H8D And tmp_bufB(&H4F22) = &H14 And tmp_bufB(&H4F23) = &H51 Then
                        tmp_bufB(&H4F21) = &HEA
                        tmp_bufB(&H4F22) = &HEA
                        tmp_bufB(&H4F23) = &HEA
                        tmp_bufB(&H503A) = &HEA
                        tmp_bufB(&H503B) = &HEA
                        tmp_bufB(&H503C) = &HEA
                        tmp_bufB(&H4F2B) = &HEA
                        tmp_bufB(&H4F2C) = &HEA
                        tmp_bufB(&H4F2D) = &HEA
                        tmp_bufB(&H5034) = &HEA
                        tmp_bufB(&H5035) = &HEA
                        tmp_bufB(&H5036) = &HEA
                        ris_ptr = &H7D70
                    End If

                    ' Rewriting runs after all patches, so the jump targets are built from the
                    ' final ris_ptr. The load address comes straight from header bytes 8 and 9.
                    ' The returned count is not used.
                    tmp_b = nsf_cvt(NO, ((NSFヘダー(&H8) + (NSFヘダー(&H9) * &H100))), tmp_bufB, nsf_len, NSF_INT_ADR, NSF_PLY_ADR, NSF_PAL_NTSC, ris_ptr)

                    tmp_sp = 0

                    ' This runs only when NSF_PAL_NTSC is 0. If load address bit &H1000 is set,
                    ' the address drops by &H1000, the first 4 KiB of PRGデータ is given value 0, and
                    ' the data is placed at &H1000 with nsf_len grown by &H1000. For example,
                    ' &H9000 becomes &H8000.
                    If NSF_PAL_NTSC = 0 Then
                        If (NSF_LOD_ADR And &H1000) = &H1000 Then
                            NSF_LOD_ADR = (NSF_LOD_ADR - &H1000)

                            MemSet2(PRGデータ, 0, 0, 4096)
                            MemCopy2(tmp_bufB, 0, PRGデータ, &H1000, 262144)

                            tmp_sp = &H1000
                            nsf_len = nsf_len + &H1000
                        Else
                            MemCopy2(tmp_bufB, 0, PRGデータ, 0, 262144)
                            tmp_sp = 0
                        End If
                    End If

                    ' tmp_sp1 is the load address rounded down to a 4 KiB boundary.
                    tmp_sp1 = NSF_LOD_ADR And &H7F000
                    tmp_sp1 = (NSF_LOD_ADR And &H7F000)
                    NsfHeaderList((32 * NO + 27)) = 0
                    If NSFの曲毎の最大プレイ秒入力.Text <> "" Then
                        NsfHeaderList((32 * NO + 31)) = CByte(Int32.Parse(NSFの曲毎の最大プレイ秒入力.Text))
                    Else
                        NsfHeaderList(32 * NO + 31) = &H5A
                    End If

                    NsfHeaderList((32 * NO + 27)) = CByte(NSF_PAL_NTSC)
                    NsfHeaderList((32 * NO + 26)) = CByte((ris_ptr >> 8))

                    ' The data end is rounded up to 4 KiB, and an empty range still takes one
                    ' page. tmp_len is then rounded up to an 8 KiB multiple. For example, load
                    ' &H8000 with &H3100 bytes gives RAM_end &HC000 and tmp_len &H4000, which is
                    ' already even.
                    RAM_end = (((NSF_LOD_ADR + nsf_len) + &HFFF) And &HFF000)
                    If RAM_end = tmp_sp1 Then
                        RAM_end = RAM_end + &H1000
                    End If
                    tmp_len = RAM_end - tmp_sp1
                    If (tmp_len And &H1000) <> 0 Then
                        tmp_len = tmp_len + &H1000
                    End If

                    ' This is a banked NSF with NSF_PAL_NTSC 0 whose original load address had bit
                    ' &H1000 set. Each of the eight bank bytes names a 4 KiB page of tmp_bufB. The
                    ' pages are appended in pairs after tmp_len, and each bank byte is replaced
                    ' with the new page number. For example, tmp_len &H4000 and a1 = 3 copy source
                    ' &H3000 to &H4000, then set a1 = 4 and a2 = 5.
                    If (NSF_PAL_NTSC = 0) And ((NSF_LOD_ORG_ADR And &H1000) = &H1000) And NsfBankSwitch = 1 Then
                        tmp_sp = 0
                        a1 = NSFヘダー(&H70)
                        a2 = NSFヘダー(&H71)
                        a3 = NSFヘダー(&H72)
                        a4 = NSFヘダー(&H73)
                        a5 = NSFヘダー(&H74)
                        a7 = NSFヘダー(&H75)
                        a8 = NSFヘダー(&H76)
                        a9 = NSFヘダー(&H77)

                        MemCopy2(tmp_bufB, (a1 * &H1000), PRGデータ, tmp_len, &H1000)
                        MemCopy2(tmp_bufB, (a2 * &H1000), PRGデータ, tmp_len + &H1000, &H1000)

                        a1 = CByte(tmp_len \ &H1000)
                        a2 = CByte(tmp_len \ &H1000 + 1)
                        tmp_len = tmp_len + &H2000

                        MemCopy2(tmp_bufB, (a3 * &H1000), PRGデータ, tmp_len, &H1000)
                        MemCopy2(tmp_bufB, (a4 * &H1000), PRGデータ, tmp_len + &H1000, &H1000)

                        a3 = CByte(tmp_len \ &H1000)
                        a4 = CByte(tmp_len \ &H1000 + 1)
                        tmp_len = tmp_len + &H2000

                        MemCopy2(tmp_bufB, (a5 * &H1000), PRGデータ, tmp_len, &H1000)
                        MemCopy2(tmp_bufB, (a7 * &H1000), PRGデータ, tmp_len + &H1000, &H1000)

                        a5 = CByte(tmp_len \ &H1000)
                        a7 = CByte(tmp_len \ &H1000 + 1)
                        tmp_len = tmp_len + &H2000

                        MemCopy2(tmp_bufB, (a8 * &H1000), PRGデータ, tmp_len, &H1000)
                        MemCopy2(tmp_bufB, (a9 * &H1000), PRGデータ, tmp_len + &H1000, &H1000)

                        a8 = CByte(tmp_len \ &H1000)
                        a9 = CByte(tmp_len \ &H1000 + 1)

                        ' The last pair gets the same four fixed bytes at offsets &H1FFA, &H1FFB,
                        ' &H1FFE and &H1FFF that the other layouts write.
                        PRGデータ(tmp_len + &H1FFA) = &HF0 : PRGデータ(tmp_len + &H1FFB) = &H5F
                        PRGデータ(tmp_len + &H1FFE) = &HF3 : PRGデータ(tmp_len + &H1FFF) = &H5F


                        tmp_len = tmp_len + &H2000
                        NsfHeaderList((32 * NO + 8)) = a1
                        NsfHeaderList((32 * NO + 9)) = a2
                        NsfHeaderList((32 * NO + 10)) = a3
                        NsfHeaderList((32 * NO + 11)) = a4
                        NsfHeaderList((32 * NO + 12)) = a5
                        NsfHeaderList((32 * NO + 13)) = a7
                        NsfHeaderList((32 * NO + 14)) = a8
                        NsfHeaderList((32 * NO + 15)) = a9

                    Else

                        ' Outside the &HF000 page, tmp_len bytes are placed at the load address's
                        ' offset within its 4 KiB page plus tmp_sp. Row byte 4 gets the page high
                        ' byte, and row byte 5 gets the distance to &HE000 in 256-byte units. For
                        ' example, tmp_sp1 &H8000 gives &H80 and &H60.
                        If (NSF_LOD_ADR And &HF000) <> &HF000 Then

                            MemCopy2(tmp_bufB, 0, PRGデータ, (NSF_LOD_ADR And &HFFF) + tmp_sp, tmp_len)
                            rev_lst = (tmp_sp1 And &HE000) >> 8
                            low_SP = ((&HE000 - tmp_sp1) >> 8)
                            rev_lst = (tmp_sp1 And &HF000) >> 8
                            NsfHeaderList((32 * NO + 4)) = CByte(rev_lst)
                            NsfHeaderList((32 * NO + 5)) = CByte(low_SP)

                        Else
                            ' A load in the &HF000 page always places &H2000 bytes, offset from
                            ' &HE000, and stores the fixed pair &HE0 and &H20.
                            MemCopy2(tmp_bufB, 0, PRGデータ, (NSF_LOD_ADR - &HE000) + tmp_sp, &H2000)

                            NsfHeaderList((32 * NO + 4)) = &HE0
                            NsfHeaderList((32 * NO + 5)) = &H20

                        End If

                        ' For a non-banked file loaded at &HE000 or above, row byte 14 is 0 and
                        ' the fixed bytes go at &H1FFA. If the data instead runs past &HDFFF,
                        ' hi_SP is the 4 KiB page that holds &HE000. For example, load &H8000
                        ' gives (&HE000 - &H8000) >> 12 = 6, so the bytes go at &H7FFA.
                        If NsfHeaderList((32 * NO + 3)) = 0 Then

                            If NSF_LOD_ADR >= &HE000 Then
                                NsfHeaderList((32 * NO + 14)) = 0
                                PRGデータ(&H1FFA) = &HF0 : PRGデータ(&H1FFB) = &H5F
                                PRGデータ(&H1FFE) = &HF3 : PRGデータ(&H1FFF) = &H5F

                            Else
                                If (NSF_LOD_ADR + nsf_len - 1) > &HDFFF Then
                                    hi_SP = ((&HE000 - (NSF_LOD_ADR And &H3F000)) >> 12)

                                    NsfHeaderList((32 * NO + 14)) = CByte(hi_SP)

                                    PRGデータ((hi_SP * &H1000) + &H1FFA) = &HF0 : PRGデータ((hi_SP * &H1000) + &H1FFB) = &H5F
                                    PRGデータ((hi_SP * &H1000) + &H1FFE) = &HF3 : PRGデータ((hi_SP * &H1000) + &H1FFF) = &H5F

                                End If
                            End If

                            If (tmp_len And &H1000) <> 0 Then
                                tmp_len = tmp_len + &H1000
                            End If
                        Else
                            ' For a banked file with NSF_PAL_NTSC set, row bytes 14 and 15 name
                            ' two 4 KiB pages already in PRGデータ. Those pages are appended at the 8
                            ' KiB-aligned tmp_len, and their new page numbers replace the old
                            ' ones.
                            If NSF_PAL_NTSC <> 0 Then

                                a1 = NsfHeaderList((32 * NO + 14))
                                a2 = NsfHeaderList((32 * NO + 15))
                                If (tmp_len And &H1000) <> 0 Then
                                    tmp_len = tmp_len + &H1000
                                End If

                                MemCopy2(PRGデータ, (a1 * &H1000), PRGデータ, tmp_len, &H1000)
                                MemCopy2(PRGデータ, (a2 * &H1000), PRGデータ, tmp_len + &H1000, &H1000)

                                PRGデータ(tmp_len + &H1FFA) = &HF0 : PRGデータ(tmp_len + &H1FFB) = &H5F
                                PRGデータ(tmp_len + &H1FFE) = &HF3 : PRGデータ(tmp_len + &H1FFF) = &H5F

                                NsfHeaderList((32 * NO + 14)) = CByte(tmp_len \ &H1000)
                                NsfHeaderList((32 * NO + 15)) = CByte((tmp_len \ &H1000 + 1))
                                tmp_len = tmp_len + &H2000
                            Else
                                a1 = NSFヘダー(&H70)
                                a2 = NSFヘダー(&H71)
                                a3 = NSFヘダー(&H72)
                                a4 = NSFヘダー(&H73)
                                a5 = NSFヘダー(&H74)
                                a7 = NSFヘダー(&H75)
                                a8 = NSFヘダー(&H76)
                                a9 = NSFヘダー(&H77)

                                If (tmp_len And &H1000) <> 0 Then
                                    tmp_len = tmp_len + &H1000

                                End If

                                MemCopy2(PRGデータ, (a1 * &H1000), PRGデータ, tmp_len, &H1000)
                                MemCopy2(PRGデータ, (a2 * &H1000), PRGデータ, tmp_len + &H1000, &H1000)

                                a1 = CByte(tmp_len \ &H1000)
                                a2 = CByte(tmp_len \ &H1000 + 1)
                                tmp_len = tmp_len + &H2000

                                MemCopy2(PRGデータ, (a3 * &H1000), PRGデータ, tmp_len, &H1000)
                                MemCopy2(PRGデータ, (a4 * &H1000), PRGデータ, tmp_len + &H1000, &H1000)

                                a3 = CByte(tmp_len \ &H1000)
                                a4 = CByte(tmp_len \ &H1000 + 1)
                                tmp_len = tmp_len + &H2000

                                MemCopy2(PRGデータ, (a5 * &H1000), PRGデータ, tmp_len, &H1000)
                                MemCopy2(PRGデータ, (a7 * &H1000), PRGデータ, tmp_len + &H1000, &H1000)

                                a5 = CByte(tmp_len \ &H1000)
                                a7 = CByte(tmp_len \ &H1000 + 1)
                                tmp_len = tmp_len + &H2000

                                MemCopy2(PRGデータ, (a8 * &H1000), PRGデータ, tmp_len, &H1000)
                                MemCopy2(PRGデータ, (a9 * &H1000), PRGデータ, tmp_len + &H1000, &H1000)

                                a8 = CByte(tmp_len \ &H1000)
                                a9 = CByte(tmp_len \ &H1000 + 1)

                                PRGデータ(tmp_len + &H1FFA) = &HF0 : PRGデータ(tmp_len + &H1FFB) = &H5F
                                PRGデータ(tmp_len + &H1FFE) = &HF3 : PRGデータ(tmp_len + &H1FFF) = &H5F

                                tmp_len = tmp_len + &H2000
                                NsfHeaderList((32 * NO + 8)) = a1
                                NsfHeaderList((32 * NO + 9)) = a2
                                NsfHeaderList((32 * NO + 10)) = a3
                                NsfHeaderList((32 * NO + 11)) = a4
                                NsfHeaderList((32 * NO + 12)) = a5
                                NsfHeaderList((32 * NO + 13)) = a7
                                NsfHeaderList((32 * NO + 14)) = a8
                                NsfHeaderList((32 * NO + 15)) = a9
                            End If
                        End If
                    End If

                    ' The final tmp_len becomes the PRG size. NSF rows have no CHR and use mapper
                    ' number &HFF, and the page counts below are in 8 KiB units.
                    PRGサイズ = tmp_len

                    CHRサイズ = 0
                    マッパー番号 = &HFF


                    fs.Close()

                    fs.Dispose()


                    ' The NSF path sets its own display fields and then jumps to the exit. It
                    ' skips the shared display code and never writes マッパ表示(NO).
                    PRGページ数表示(NO).Text = (PRGサイズ \ &H2000).ToString
                    CHRページ数表示(NO).Text = (0 \ &H2000).ToString

                    PRGページ数 = (PRGサイズ \ &H2000)
                    CHRページ数 = 0
                    If タイトル名更新ＳＷ = 1 Then
                        表示タイトル名(NO).Text = NESタイトル名
                    End If

                End If

                GoTo マルチカート_ファイル読込_EXIT
            End If
        End If


        ' Only .nes and .fds loads reach this point, so the stream is closed here for them.
        fs.Close()
        fs.Dispose()

        ' Under マッパータイプ 5 the PRG count is shown in 8 KiB pages; otherwise it is shown in 16 KiB
        ' pages. For example, &H8000 shows as 4 or 2, while PRGページ数 is 4 in both cases.
        If マッパータイプ = 5 Then
            PRGページ数表示(NO).Text = (PRGサイズ \ &H2000).ToString
        Else
            PRGページ数表示(NO).Text = (PRGサイズ \ &H4000).ToString
        End If
        CHRページ数表示(NO).Text = (CHRサイズ \ &H2000).ToString

        PRGページ数 = (PRGサイズ \ &H2000)
        CHRページ数 = (CHRサイズ \ &H2000)

        マッパ表示(NO).Text = マッパー番号.ToString

        If タイトル名更新ＳＷ = 1 Then
            表示タイトル名(NO).Text = NESタイトル名
        End If

        戻り値 = 0
        GoTo マルチカート_ファイル読込_EXIT

マルチカート_ファイル読込_EXIT:

        Return 戻り値
    End Function


#End Region
    ''' <summary>
    ''' ＮＳＦのバンク切替レジスタ $5FF8-$5FFF への書込（STA/STX/STY 絶対、STA 絶対,X / 絶対,Y）を、
    ''' ris_ptr に置くプレーヤ(R5_NSF)の切替ルーチンの呼出(JSR)に書き換える。長さは変わらないので後の番地はそのまま。
    ''' 飛び先は ris_ptr から３バイト毎の表の (命令の種類 × 8 ＋ レジスタ番号) 番目。書き換えた件数を返す。
    ''' </summary>
    Public Function nsf_cvt(ByVal NO As Integer, ByVal ロードアドレス As Integer, ByRef データ() As Byte, ByVal 長さ As Integer, ByVal INIT As Integer, ByVal PLAY As Integer, ByVal PAL_NTSC As Integer, ByVal ris_ptr As Integer) As Integer
        Dim 命令() As Byte = {&H8D, &H8E, &H8C, &H9D, &H99}
        Dim a As Integer
        Dim 種類 As Integer
        Dim 飛び先 As Integer
        Dim 件数 As Integer

        ' The scan stops at 長さ - 3, so a + 2 never goes past the data length.
        For a = 0 To 長さ - 3
            種類 = Array.IndexOf(命令, データ(a))
            ' 種類 is the opcode's position in 命令, from 0 to 4. For example, bytes 8D FA 5F with
            ' ris_ptr &H5D70 give 種類 0 and register 2. The target is &H5D70 + 2 * 3 = &H5D76, so
            ' the bytes become 20 76 5D.
            If 種類 >= 0 And データ(a + 2) = &H5F And データ(a + 1) >= &HF8 Then
                飛び先 = ris_ptr + (種類 * 8 + (データ(a + 1) - &HF8)) * 3
                データ(a + 0) = &H20
                データ(a + 1) = 飛び先 And &HFF
                データ(a + 2) = (飛び先 >> 8) And &HFF
                件数 += 1
                ' Skipping the two operand bytes, together with the loop step, resumes the scan
                ' after the rewritten instruction. This stops the new address bytes from being
                ' matched again.
                a += 2
            End If
        Next

        ' The summary goes to the list log and shows the row as NO + 1, with addresses in hex. "
        ' (PAL)" is appended only when PAL_NTSC is non-zero.
        Call LIST_MSG(NO + 1 & "行目 NSF LOAD:" & Hex(ロードアドレス) & " INIT:" & Hex(INIT) & " PLAY:" & Hex(PLAY) &
                      IIf(PAL_NTSC <> 0, " (PAL)", "") & " バンク切替変更件数: " & 件数)
        Return 件数
    End Function
End Class
