' Form1 code for programming a cartridge's PRG and CHR memory in 8 KB blocks, driving the board
' only through ＲＯＭバンク切替 register writes, アドレス設定 and データ読取. ＲＡＭ５＿２０書込 runs the whole job in order:
' it prepares the PRG image in WRKデータ (SVX read or controller patch), erases, writes non-blank
' blocks, then reads every block back and compares. Progress and abort checks go through LIST_MSG,
' and shared form fields (PRGサイズ, max_rom_no, 書込回数, 信号線値) carry state between steps. The check box
' handler keeps フル書込モード_SW and the time estimate in step with the UI.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "ベリファイ"
    ''' <summary>
    ''' Test routine: after setting up the mapper registers, it dumps 1 KB from &amp;H6000 with bank
    ''' 4 selected into ListView1. It has no Handles clause, so it runs only if wired elsewhere.
    ''' </summary>
    Private Sub Button1_Click_3(sender As Object, e As EventArgs)
        Dim データサイズ As Integer
        Dim アドレス As Integer

        信号線値 = &HB 'バンク切替な為11
        ＲＯＭバンク切替(&H5203, 0, 3)
        ＲＯＭバンク切替(&H5204, 0, 3)
        ＲＯＭバンク切替(&H5205, 0, 3)
        ＲＯＭバンク切替(&H5206, 0, 3)
        ＲＯＭバンク切替(&H5113, 0, 3)
        ＲＯＭバンク切替(&H5102, &H2, 3)
        ＲＯＭバンク切替(&H5103, &H1, 3)
        ＲＯＭバンク切替(&H5102, &H10, 3)
        ＲＯＭバンク切替(&H5103, &H1, 3)
        ＲＯＭバンク切替(&H5103, &H1, 3)
        ＲＯＭバンク切替(&H5104, &H2, 3)
        ＲＯＭバンク切替(&H5101, 0, 3)
        信号線値 = &HB
        信号線値 = 0
        ' 信号線値 runs from 0 through 16, so 17 dumps of 1024 bytes are shown, each with a different
        ' signal value. Afterwards it is put back to &HB.
        Do
            ＲＯＭバンク切替(&H5113, &H4, 3) 'バンク４
            アドレス設定(&H6000)
            データ読取(読取データ, 1024)
            Call ダンプ表示(読取データ, 0, 1024, ListView1)
            信号線値 += 1
        Loop While 信号線値 <= 16
        信号線値 = &HB
        '### ↑テストプログラム用

    End Sub
#End Region

#Region "フル書込"
    Private Sub フル書込モード_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles フル書込モード.CheckStateChanged
        ' Mirrors the check state into フル書込モード_SW, which the verify steps read, and refreshes the
        ' time estimate because it depends on this mode.
        If フル書込モード.Checked = True Then
            フル書込モード_SW = True
        Else
            フル書込モード_SW = False
        End If

        書込予想時間算出()
    End Sub
#End Region

    '###########################################################################
    '### SVXフォーマット書込
    '###########################################################################
    Private Function ＲＡＭ５＿２０書込() As Integer
        ' These 65-byte buffers are not referenced anywhere below.
        Dim 読取データ0(64) As Byte
        Dim 書込データ0(64) As Byte
        Dim i As Integer, ret As Integer
        Dim startaddr As Integer, endaddr As Integer, romno As Integer

        プログレスＳＷ = 1
        タイマー初期設定(書込予想時間算出()) '初期設定
        '-------------------------------------------------------------------------------
        '１．PRG-ROMのイレイズ
        '２．CHR-RAMのイレイズ
        '-------------------------------------------------------------------------------
        MemCopy(PRGデータ, WRKデータ, PRGサイズ)
        '-------------------------------------------------------------------------------
        '書込ファイル選択後
        'SVXモードの場合ＳＶＸの書込調整が行われます
        '-------------------------------------------------------------------------------
        If SVXモード.Checked = True Then
            ' A non-zero result or an open flag other than 1 stops the whole write with 1.
            ret = SVXファイル読取_20(フルファイル名)
            ' Or evaluates both sides.
            If ret <> 0 Or オープンＳＷ <> 1 Then
                '■■■ｴﾗｰ
                Return 1
            End If
        ElseIf 拡張コントローラ使用ボタン.Checked = True Then '###if_2
            '-------------------------------------------------------------------------------
            '拡張コントローラ領域の設定をおこないます
            '-------------------------------------------------------------------------------
            '拡張コントローラ使用
            i = 拡張コントローラ命令検索(WRKデータ, PRGサイズ)
            ファイル空アドレス位置 = ＲＡＭ_空サーチ(WRKデータ, PRGサイズ, &H2000, i)
            ' When ＲＡＭ_空サーチ returns 0, no free area of &H2000 was found. The message is logged and
            ' writing goes on with the image unpatched.
            If ファイル空アドレス位置 = 0 Then
                LIST_MSG("*** 空メモリーが無いので拡張コントローラ使用は出来ません")
            Else
                拡張コントローラ変更２(WRKデータ, ファイル空アドレス位置)
            End If

        Else '### if_2に対してのelse
            '拡張コントローラ未使用
        End If

        ' From here on PRGサイズ is 1 MB, whatever the file gave. This sets the PRG wrap point and
        ' the saved bytes at PRGデータ(&HFFFFC) and (&HFFFFD), so PRGデータ must hold at least &H100000
        ' bytes.
        PRGサイズ = &H100000  '20080417

        ' PrgSkip = 0 means the PRG side is processed. The same test guards the erase, write and
        ' verify steps.
        If PrgSkip = 0 Then
            'PrgSkip 0でPRG-ROM書込

            '------------------------------------------------------------------
            '全データーイレイズ
            ＲＯＭバンク切替(&H5100, 3, 3)
            ＲＯＭバンク切替(&H5104, 3, 3)
            ＲＯＭバンク切替(&H5204, 0, 3)
            ＲＯＭバンク切替(&H5101, 0, 3)

            'メモリ横位置
            ＲＯＭバンク切替(&H5114, 0, 3)
            ＲＯＭバンク切替(&H5127, 0, 3)
            ＲＯＭバンク切替(&H5114, 0, 3)

            ' Any non-zero erase result aborts with 1 before anything is written.
            i = イレイズ書込(3, 15, ListView1)
            If i <> 0 Then
                Return 1
            End If
            ' Above 512 KB a second erase runs with &H5114 set to 255, covering the upper part of
            ' the chip. With FROM_PRGサイズ = &H80000 only one erase is done.
            If FROM_PRGサイズ > &H80000 Then
                '-------------
                ＲＯＭバンク切替(&H5114, 255, 3)
                i = イレイズ書込(3, 15, ListView1)
                If i <> 0 Then
                    Return 1
                End If
                '-------------
            End If
        End If

        '-------------------------------------------------------------------------------
        If ChrSkip = 0 Then
            ' Both sizes must be non-zero. VB's And evaluates both operands.
            If CHRサイズ <> 0 And FROM_CHRサイズ <> 0 Then
                ＲＯＭバンク切替(&H5100, 3, 3)
                ＲＯＭバンク切替(&H5104, 3, 3)
                ＲＯＭバンク切替(&H5204, 0, 3)
                ＲＯＭバンク切替(&H5101, 0, 3)

                'メモリ横位置
                ＲＯＭバンク切替(&H5114, 0, 3)
                ＲＯＭバンク切替(&H5127, 0, 3)

                ' The CHR erase uses 12 where the PRG erase used 3, and the same pair is passed to
                ' カセット書込 for CHR blocks.
                i = イレイズ書込(12, 15, ListView1)
                If i <> 0 Then
                    Return 1
                End If
                If FROM_CHRサイズ > &H80000 Then
                    '-------------
                    ＲＯＭバンク切替(&H5127, 255, 3)
                    i = イレイズ書込(12, 15, ListView1)
                    If i <> 0 Then
                        Return 1
                    End If
                    '-------------
                End If
            End If

        End If

        '-------------------------------------------------------------------------------
        '４．PRG-ROMデータの書込
        If PrgSkip = 0 Then
            ＲＯＭバンク切替(&H5100, 3, 3)
            ＲＯＭバンク切替(&H5104, 3, 3)
            ＲＯＭバンク切替(&H5204, 0, 3)
            ＲＯＭバンク切替(&H5101, 0, 3)
            ＲＯＭバンク切替(&H5114, 0, 3)
            ＲＯＭバンク切替(&H5127, 0, 3)
            旧アドレス1 = PRGデータ(PRGサイズ - 4)             'z1,z2に退避
            旧アドレス2 = PRGデータ(PRGサイズ - 3)             'z1,z2に退避

            If フル書込モード.Checked = True Or SVXモード.Checked = True Then
                max_rom_no = FROM_PRGサイズ \ 8192
            Else

                max_rom_no = PRGサイズ \ 8192
            End If
            max_rom_no = FROM_PRGサイズ \ 8192
            全書込回数 = max_rom_no
            LIST_MSG("PRG-書込み開始  全書込回数:" & 全書込回数)
            startaddr = 0
            endaddr = 0     'アドレス(file size)
            書込回数 = 0

            For romno = 0 To max_rom_no - 1
                ' MemComp returns 0 when the 8 KB block equals FFデータ. Such blocks are not written,
                ' since the erase is relied on to leave them as FF, but they still count in 書込回数.
                ret = MemComp(WRKデータ, startaddr, FFデータ, 0, 8192)
                If ret = 0 Then
                    startaddr += 8192
                    endaddr += 8192
                    書込回数 += 1
                Else
                    ＲＯＭバンク切替(&H5114, romno, 3)

                    ' The block's bank is selected through &H5114 = romno just before writing. A
                    ' failed write returns 1 at once.
                    ret = カセット書込(WRKデータ, startaddr, 8192, 3, 15)
                    If ret <> 0 Then
                        Return 1
                    End If

                    startaddr += 8192
                    endaddr += 8192
                    書込回数 += 1
                    ' Wrapping makes the image repeat when the chip is larger than PRGサイズ. With
                    ' PRGサイズ = &H100000 this happens after 128 blocks.
                    If startaddr = PRGサイズ Then
                        startaddr = 0
                    End If
                    ' LIST_MSG returning non-zero stops the write with 1, so a check is made after
                    ' every written block.
                    ret = LIST_MSG("PRG-書込回数 :" & 書込回数 & "/" & 全書込回数)
                    If ret <> 0 Then
                        Return 1
                    End If


                End If
            Next
            LIST_MSG("PRG書込み完了")
        End If

        '-------------------------------------------------------------------------------
        '５．CHR-ROMデータの書込
        If ChrSkip = 0 Then
            If CHRサイズ <> 0 And FROM_CHRサイズ <> 0 Then
                ＲＯＭバンク切替(&H5100, 3, 3)
                ＲＯＭバンク切替(&H5104, 3, 3)
                ＲＯＭバンク切替(&H5204, 0, 3)
                ＲＯＭバンク切替(&H5101, 0, 3)
                ＲＯＭバンク切替(&H5114, 0, 3)
                ＲＯＭバンク切替(&H5127, 0, 3)

                If フル書込モード.Checked = True Or SVXモード.Checked = True Then
                    max_rom_no = FROM_CHRサイズ \ 8192
                Else

                    max_rom_no = CHRサイズ \ 8192
                End If
                max_rom_no = FROM_CHRサイズ \ 8192
                全書込回数 = max_rom_no
                LIST_MSG("CHR-書込み開始  全書込回数:" & 全書込回数)


                startaddr = 0
                endaddr = 0
                書込回数 = 0

                For romno = 0 To max_rom_no - 1
                    ' Unlike the PRG loop, a skipped blank CHR block does not increase 書込回数, and
                    ' it does wrap startaddr.
                    ret = MemComp(CHRデータ, startaddr, FFデータ, 0, 8192)

                    If ret = 0 Then
                        startaddr += 8192
                        endaddr += 8192
                        ' Small CHR data is mirrored across the chip. With CHRサイズ = &H20000 and
                        ' FROM_CHRサイズ = &H40000, 32 blocks are processed and startaddr returns to
                        ' 0 after 16, so the data is written twice.
                        If startaddr = CHRサイズ Then
                            startaddr = 0
                        End If
                    Else


                        ＲＯＭバンク切替(&H5127, romno, 3)

                        ' CHR banks are selected through &H5127 rather than &H5114.
                        ret = カセット書込(CHRデータ, startaddr, 8192, 12, 15)
                        If ret <> 0 Then
                            Return 1
                        End If

                        startaddr += 8192
                        endaddr += 8192
                        書込回数 += 1
                        If startaddr = CHRサイズ Then
                            startaddr = 0
                        End If

                        ret = LIST_MSG("CHR-書込回数 :" & 書込回数 & "/" & 全書込回数)
                        If ret <> 0 Then
                            Return 1
                        End If


                    End If 'romno_write
                Next
                LIST_MSG("CHR書込み完了")

            End If

        End If

        '-------------------------------------------------------------------------------
        '6.PRG-ROMの確認書込み
        If PrgSkip = 0 Then
            ＲＯＭバンク切替(&H5100, 3, 3)
            ＲＯＭバンク切替(&H5104, 3, 3)
            ＲＯＭバンク切替(&H5204, 0, 3)
            ＲＯＭバンク切替(&H5101, 0, 3)
            ＲＯＭバンク切替(&H5114, 0, 3)
            ＲＯＭバンク切替(&H5127, 0, 3)

            startaddr = 0
            endaddr = 0
            信号線値 = &HB

            If フル書込モード_SW = True Then
                max_rom_no = FROM_PRGサイズ \ 8192
            Else

                max_rom_no = PRGサイズ \ 8192
            End If

            max_rom_no = FROM_PRGサイズ \ 8192
            ' Each bank is selected with bit 7 set and read back through the 8 KB window at
            ' &H8000, then compared with WRKデータ at the same offset the write used, including the
            ' wrap.
            For romno = 0 To max_rom_no - 1
                ＲＯＭバンク切替(&H5114, romno Or &H80, 3)                                            'bit7=1を判定

                アドレス設定(&H8000)
                データ読取(読取データ, 8192)

                ret = MemComp(読取データ, 0, WRKデータ, startaddr, 8192)
                ' A mismatch is only logged with a 1-based block number. Verification never
                ' changes the return value.
                If ret <> 0 Then
                    LIST_MSG("PRG 書込内容と読取内容が一致しません " & romno + 1)

                End If
                startaddr += 8192
                endaddr += 8192
                If startaddr = PRGサイズ Then
                    startaddr = 0
                End If
            Next
        End If

        '
        '７．CHR-ROMの確認書込み
        '
        If ChrSkip = 0 Then
            If CHRサイズ <> 0 Then
                ＲＯＭバンク切替(&H5100, 3, 3)
                ＲＯＭバンク切替(&H5104, 3, 3)
                ＲＯＭバンク切替(&H5204, 0, 3)
                ＲＯＭバンク切替(&H5101, 0, 3)
                ＲＯＭバンク切替(&H5114, 0, 3)
                ＲＯＭバンク切替(&H5127, 0, 3)

                startaddr = 0
                endaddr = 0
                信号線値 = &HD
                If フル書込モード_SW = True Then
                    max_rom_no = FROM_PRGサイズ \ 8192
                Else

                    max_rom_no = PRGサイズ \ 8192
                End If

                max_rom_no = FROM_PRGサイズ \ 8192
                ' The CHR read-back loop counts from CHRサイズ, not max_rom_no, so only the data's
                ' own size is checked. Each block is read at address 0 after selecting it through
                ' &H5127.
                For romno = 0 To (CHRサイズ \ 8192) - 1
                    ＲＯＭバンク切替(&H5127, romno, 3)
                    アドレス設定(&H0)
                    データ読取(読取データ, 8192)

                    ret = MemComp(読取データ, 0, CHRデータ, startaddr, 8192)
                    If ret <> 0 Then
                        LIST_MSG("CHR 書込内容と読取内容が一致しません " & romno + 1)
                    End If
                    startaddr += 8192
                    endaddr += 8192
                    If startaddr = CHRサイズ Then
                        startaddr = 0
                    End If
                Next
            End If
        End If

        ' 0 means every erase and write call succeeded, whatever the verify steps logged.
        Return 0
    End Function

End Class
