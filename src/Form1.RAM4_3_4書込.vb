' Programs a flash cartridge with a ROM image, with one routine for mapper 3/87 titles and another
' for mapper 4 titles. Each routine follows the same sequence: validate the sizes, copy PRG into
' WRKデータ and patch or mirror it there, erase the flash, and write PRG then CHR in bank-switched
' blocks. It then stores a parameter block at $6000, reads everything back to verify it, and
' leaves the banking registers in a final state. Both routines share form-level state: the size
' fields, NESヘダー, the data buffers, 旧アドレス1/2 and Address6000Data. Each returns 0 on success and
' nonzero on a refusal or a failed hardware call.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The bank-setup result decides which check runs. A nonzero r from バンクアドレス設定処理 skips both
    ''' mapper checks. For mapper 3, a nonzero CheckProgramChange result falls through to the "not
    ''' supported" exit unless the mapper-87 check runs and returns 0. For any other mapper, the
    ''' zero r from setup passes straight through.
    ''' </summary>
    Private Function ＲＡＭ４＿３書込() As Integer
        Dim r As Integer
        Dim BNK_NO As Integer
        Dim 書込アドレス As Integer
        Dim 書込済回数 As Integer

        If (CHRサイズ = 0) Then
            MsgBox("CHRサイズがゼロなので書込みできません")
            Return 1
        End If
        ' Patching works on WRKデータ, so PRGデータ keeps the unpatched bytes that 旧アドレス1/2 are read
        ' from below.
        MemCopy(PRGデータ, WRKデータ, PRGサイズ)
        If (拡張コントローラ使用ボタン.Checked = True) Then
            拡張コントローラ変更(WRKデータ, &H61E4)
        End If

        バンクアドレス変更Ｈ = &H61
        r = バンクアドレス設定処理(フルファイル名)
        If r <> 0 Then GoTo mch1
        If マッパー番号 = 3 Then
            バンクアドレス変更Ｈ = &H61
            r = Mapper3Data.CheckProgramChange()
            If r = 0 Then GoTo mch1
        End If

        If マッパー番号 = 87 Then
            バンクアドレス変更Ｈ = &H61
            r = Mapper87Checks.ProgramChangeCheck87()
            If r = 0 Then GoTo mch1
        End If
        If r <> 0 Then
            MsgBox("このファイルは対応していません")
            Return 1
        End If
mch1:
        旧アドレス1 = PRGデータ(PRGサイズ - 4)
        旧アドレス2 = PRGデータ(PRGサイズ - 3)
        ' A 16KB PRG is duplicated into the second 16KB, so the four 8KB banks written below
        ' always cover a full 32KB.
        If (PRGサイズ = &H4000) Then
            MemCopy2(WRKデータ, 0, WRKデータ, &H4000, &H4000)
            PRGサイズ = PRGサイズ * 2
        End If

        'タイマー表示
        タイマー初期設定(120)
        ''プログラムエリア削除
        ＲＯＭバンク切替(&H8000, 7, 3)
        ＲＯＭバンク切替(&H8001, 0, 3)
        ' The PRG area is erased with bank register 7 selected, and the CHR area with register 0
        ' at bank 0. Either failure aborts before anything is written.
        r = イレイズ書込(10, 15, ListView1)
        If (r <> 0) Then Return 1
        'BNK0
        ＲＯＭバンク切替(&H8000, 0, 3)
        ＲＯＭバンク切替(&H8001, 0, 3)
        r = イレイズ書込(12, 15, ListView1)
        If (r <> 0) Then Return 1

        LIST_MSG("PRG-書込み開始  全回数:4")

        r = ＲＡＭ４_FFサーチ(WRKデータ)

        ＲＯＭバンク切替(&H8000, 6, 3)
        ＲＯＭバンク切替(&H8001, 0, 3)

        書込アドレス = 0
        書込済回数 = 0

        ' Only the last four 8KB banks of the cartridge PRG are used. For example, with
        ' FROM_PRGサイズ = &H80000 there are 64 banks, so the loop runs banks 60 to 63 and takes
        ' WRKデータ offsets 0, &H2000, &H4000 and &H6000.
        For BNK_NO = (FROM_PRGサイズ \ &H2000) - 4 To (FROM_PRGサイズ \ &H2000) - 1
            ＲＯＭバンク切替(&H8001, BNK_NO, 3)
            r = カセット書込(WRKデータ, 書込アドレス, &H2000, 10, 15)
            If (r <> 0) Then
                Return 1
            End If
            書込アドレス = 書込アドレス + &H2000
            書込済回数 = 書込済回数 + 1

            r = LIST_MSG("PRG-書込み回数 : " & 書込済回数 & "/4")
            If 書込アドレス = &H8000 Then 書込アドレス = 0
            If r <> 0 Then Return 1
        Next

        LIST_MSG("PRG書込み完了")

        '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■

        LIST_MSG("CHR-書込み開始  全回数:" & CHRサイズ \ &H800)

        書込アドレス = 0
        書込済回数 = 0

        ' Each 0x800-byte CHR block is written with register 0 set to twice the block index. For
        ' example, CHRサイズ = &H8000 gives 16 blocks with bank values 0, 2, …, 30.
        For BNK_NO = 0 To CHRサイズ \ &H800 - 1
            '=====================================
            ＲＯＭバンク切替(&H8000, 0, 3)
            ＲＯＭバンク切替(&H8001, BNK_NO * 2, 3)
            r = カセット書込(CHRデータ, 書込アドレス, &H800, 12, 15)
            If r <> 0 Then Return 1
            書込アドレス = 書込アドレス + &H800
            書込済回数 = 書込済回数 + 1

            If 書込アドレス = CHRサイズ Then 書込アドレス = 0
            r = LIST_MSG("CHR-書込み回数 : " & 書込済回数 & "/" & CHRサイズ \ &H800)
            If r <> 0 Then Return 1
        Next

        LIST_MSG("CHR書込み完了")
        ' The template is R4_003 for mapper 3 and R4_087 for every other mapper that reaches this
        ' point. Only its first 512 bytes go into Address6000Data.
        If マッパー番号 = 3 Then
            r = ロードＦＬＤ("R4_003", FieldDefinitions.R4_003)
            MemCopy2(FieldDefinitions.R4_003, 0, Address6000Data, 0, 512)
        Else
            r = ロードＦＬＤ("R4_087", FieldDefinitions.R4_087)
            MemCopy2(FieldDefinitions.R4_087, 0, Address6000Data, 0, 512)
        End If

        Address6000Data(4) = 旧アドレス1
        Address6000Data(5) = 旧アドレス2

        ' Bit 0 of header byte 6 is inverted: 0 becomes 1 and 1 becomes 0.
        Address6000Data(6) = ((NESヘダー(6) And 1) + 1) And 1
        ' Bytes 7 and 8 record the first two of the four PRG banks written above, for example 60
        ' and 61 with 64 banks. The same values are loaded into registers 6 and 7 at the end.
        Address6000Data(7) = (FROM_PRGサイズ \ &H2000) - 4
        Address6000Data(8) = (FROM_PRGサイズ \ &H2000) - 3
        Address6000Data(9) = 1

        If ＮＭＩアドレス = 0 Then
            Address6000Data(10) = 0
        Else
            Address6000Data(10) = 1
        End If

        ＲＯＭバンク切替(&HA001, &H80, 3)

        ' The 0x200-byte block is sent to $6000 between the &H80 and &HC0 writes to $A001, and it
        ' is read back and compared in the RAM verify step.
        rom_ram_put_string(Address6000Data, &H6000, &H200)

        '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
        '//////////////////////////////////////////////
        '//
        '//  PRG再読込してベリファイ
        '//
        '//////////////////////////////////////////////
        信号線値 = 11
        書込アドレス = 0
        ＲＯＭバンク切替(&H8000, 7, 3)

        書込アドレス = 0

        ' Verify failures are only logged. The routine still returns 0 when the read-back differs.
        For BNK_NO = (FROM_PRGサイズ \ &H2000) - 4 To (FROM_PRGサイズ \ &H2000) - 1
            ＲＯＭバンク切替(&H8001, BNK_NO, 3)
            アドレス設定(&HA000)
            データ読取(読取データ, &H2000)
            r = MemComp(読取データ, 0, WRKデータ, 書込アドレス, &H2000)
            If (r <> 0) Then LIST_MSG("PRG 書込内容と読取内容が一致しません")
            書込アドレス = 書込アドレス + &H2000
        Next

        '//////////////////////////////////////////////
        '//
        '//  CHR再読込してベリファイ
        '//
        '//////////////////////////////////////////////
        信号線値 = 13
        書込アドレス = 0

        For BNK_NO = 0 To CHRサイズ \ &H800 - 1
            ＲＯＭバンク切替(&H8000, 0, 3)
            ＲＯＭバンク切替(&H8001, BNK_NO * 2, 3)
            アドレス設定(&H0)
            データ読取(読取データ, &H800)
            r = MemComp(読取データ, 0, CHRデータ, 書込アドレス, &H800)
            If (r <> 0) Then LIST_MSG("CHR 書込内容と読取内容が一致しません")
            書込アドレス = 書込アドレス + &H800
            If 書込アドレス = CHRサイズ Then 書込アドレス = 0
        Next

        '//////////////////////////////////////////////
        '//
        '//  RAM再読込してベリファイ
        '//
        '//////////////////////////////////////////////
        信号線値 = 15
        アドレス設定(&H6000)
        データ読取(読取データ, &H200)
        r = MemComp(読取データ, 0, Address6000Data, 0, &H200)
        If (r <> 0) Then LIST_MSG("RAM 書込内容と読取内容が一致しません")

        ＲＯＭバンク切替(&H8000, 6, 3)
        ＲＯＭバンク切替(&H8001, (FROM_PRGサイズ \ &H2000) - 4, 3)
        ＲＯＭバンク切替(&H8000, 7, 3)
        ＲＯＭバンク切替(&H8001, (FROM_PRGサイズ \ &H2000) - 3, 3)
        ＲＯＭバンク切替(&HA001, &HC0, 3)

        Return 0
    End Function
    ''' <summary>
    ''' For mapper 4. The CHR checks require the file to carry CHR data exactly when the cartridge
    ''' has a CHR area.
    ''' </summary>
    Private Function ＲＡＭ４＿４書込() As Integer
        Dim i As Integer
        Dim adr_wk(64) As Byte
        Dim adr_bk(64) As Byte
        Dim r As Integer
        Dim N2 As Integer
        Dim BNK_NO As Integer
        Dim 書込アドレス As Integer
        Dim 読取アドレス As Integer
        Dim ブロックサイズ As Integer
        Dim NMIオート As Integer

        Dim NMIアドレス１ As Integer
        Dim NMIアドレス２ As Integer
        Dim NMI読出アドレス As Integer
        Dim NMI読出アドレス２ As Integer


        If FROM_CHRサイズ <> 0 Then
            If (CHRサイズ = 0) Then
                MsgBox("CHRサイズがゼロなので書込みできません")
                Return 1
            End If
        Else
            If (CHRサイズ <> 0) Then
                MsgBox("CHRサイズがゼロで無いので書込みできません")
                Return 1
            End If
        End If

        旧アドレス1 = PRGデータ(PRGサイズ - 4)
        旧アドレス2 = PRGデータ(PRGサイズ - 3)

        MemCopy(PRGデータ, WRKデータ, PRGサイズ)

        NMIオート = 0

        ' The patching is considered only when CHRサイズ is strictly between &H2000 and &H20000.
        If (CHRサイズ < &H20000 And CHRサイズ > &H2000) Then

            NMIアドレス１ = 文字列検索(PRGデータ, PRGサイズ, "A9,01,8d,00,A0", 5)
            NMIアドレス２ = 文字列検索(PRGデータ, PRGサイズ, "A9,00,8d,00,A0", 5)
            NMI読出アドレス = 文字列検索(PRGデータ, PRGサイズ, "A2,01,8E,00,A0", 5)
            NMI読出アドレス２ = 文字列検索(PRGデータ, PRGサイズ, "A2,00,8E,00,A0", 5)

            ' The search returns 0 for a pattern that is not found. The stub is added when any
            ' pattern is missing.
            If (NMIアドレス１ = 0 Or NMIアドレス２ = 0 Or NMI読出アドレス = 0 Or NMI読出アドレス２ = 0) Then
                r = ＲＡＭ４_FFサーチ(WRKデータ)
                If (r <> 0) Then
                    ' Offset r is turned into a CPU address as (r − &H4000 + &HC000) And &HFFFF,
                    ' split into low and high bytes. For example, r = &H7F00 gives &HFF00, stored
                    ' as &H00 then &HFF in the two bytes that 旧アドレス1/2 were read from.
                    WRKデータ(PRGサイズ - 4) = ((((r - &H4000) + &HC000) And &HFFFF) Mod 256)
                    WRKデータ(PRGサイズ - 3) = ((((r - &H4000) + &HC000) And &HFFFF) \ 256)

                    WRKデータ(r + 0) = &HA9 '' LDA #
                    ' The stub stores the inverted header bit 0 to $A000 and then jumps to the
                    ' original address saved in 旧アドレス1/2.
                    WRKデータ(r + 1) = (((NESヘダー(6) And 1) + 1) And 1)
                    WRKデータ(r + 2) = &H8D ''STA $A000
                    WRKデータ(r + 3) = &H0
                    WRKデータ(r + 4) = &HA0
                    WRKデータ(r + 5) = &H4C ''JMP
                    WRKデータ(r + 6) = 旧アドレス1
                    WRKデータ(r + 7) = 旧アドレス2

                    NMIオート = 1
                End If

                ' This message is logged whenever a pattern is missing, including when ＲＡＭ４_FFサーチ
                ' returned 0 and no stub was written.
                LIST_MSG("*** H/Vの自動切替命令が無いので旧チップが使用されているタイトルと思われます。 ***")

            End If
        End If

        If (拡張コントローラ使用ボタン.Checked = True) Then

            '//---拡張コントローラ使用設定-----------------------------------------

            N2 = 拡張コントローラ命令検索(WRKデータ, PRGサイズ)
            ファイル空アドレス位置 = ＲＡＭ_空サーチ(WRKデータ, PRGサイズ, &H2000, N2)

            ' A zero position from ＲＡＭ_空サーチ means no free space was found, so WRKデータ is left
            ' unchanged.
            If (ファイル空アドレス位置 = 0) Then
                LIST_MSG("*** 空メモリーが無いので拡張コントローラ使用は出来ません")
            Else
                拡張コントローラ変更２(WRKデータ, ファイル空アドレス位置)
            End If

            '//---------------------------------------------------------------------


        End If

            NMIオート = 0

            If (フル書込モード_SW = True) Then
                フルモード = 1
            Else
                フルモード = 0
            End If

            書込アドレス = 0

            If (フルモード = 1) Then
                ' In full mode the image is tiled across the whole cartridge size. For example,
                ' PRG &H20000 in FROM &H80000 is copied to 0, &H20000, &H40000 and &H60000, where
                ' the copy at 0 is onto itself.
                For i = 0 To FROM_PRGサイズ - PRGサイズ Step PRGサイズ
                    MemCopy2(WRKデータ, 0, WRKデータ, i, PRGサイズ)
                Next
            Else
                ' Otherwise only the last 32KB of PRG is duplicated to the top 32KB of each 256KB
                ' half, or of the upper half only when PRG is 256KB. For PRG &H20000 the source
                ' offset is &H18000.
                If PRGサイズ < &H20000 Then
                    MemCopy2(WRKデータ, PRGサイズ - &H8000, WRKデータ, &H38000, &H8000)
                    MemCopy2(WRKデータ, PRGサイズ - &H8000, WRKデータ, &H78000, &H8000)
                End If
                If PRGサイズ = &H20000 Then
                    MemCopy2(WRKデータ, PRGサイズ - &H8000, WRKデータ, &H38000, &H8000)
                    MemCopy2(WRKデータ, PRGサイズ - &H8000, WRKデータ, &H78000, &H8000)
                End If
                If PRGサイズ = &H40000 Then
                    MemCopy2(WRKデータ, PRGサイズ - &H8000, WRKデータ, &H78000, &H8000)
                End If

            End If

            If CHRサイズ <> 0 Then

                If (フルモード = 1) Then
                    For i = 0 To FROM_CHRサイズ - CHRサイズ Step CHRサイズ
                        MemCopy2(CHRデータ, 0, CHRデータ, i, CHRサイズ)
                    Next
                End If
            End If


            SVXモードSW = 0

            If (SVXモード.Checked = True) Then
                ' SVX is refused for 4Mbit PRG (&H80000) and for CHR-less files, and these
                ' refusals return −1 rather than 1. The routine returns 0 without writing when
                ' オープンＳＷ is 0 after the SVX read.
                If (PRGサイズ = &H80000) Then
                    MsgBox("プログラムサイズが４Ｍの場合はＳＶＸ機能は使用できません")
                    Return -1
                End If
                If (CHRサイズ = 0) Then
                    MsgBox("ＣＨＲサイズが０Ｍの場合はＳＶＸ機能は使用できません")
                    Return -1
                End If

                r = SVXファイル読取４(フルファイル名)
                If (r <> 0) Then Return -1
                If オープンＳＷ = 0 Then Return 0
            End If

            プログレスＳＷ = 1

            タイマー初期設定(書込予想時間算出())

            '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■

            If (PrgSkip = 0) Then

                ＲＯＭバンク切替(&H8000, &H6, 3)

                ＲＯＭバンク切替(&H8001, 0, 3)

                ''消去処理
                r = イレイズ書込(10, 15, ListView1)
                If (r <> 0) Then
                    Return 1
                End If
            End If


            If ChrSkip = 0 Then

                ' The CHR area is erased only when the cartridge has one, and PrgSkip/ChrSkip skip
                ' each erase independently.
                If (FROM_CHRサイズ <> 0) Then

                    ＲＯＭバンク切替(&H8000, 0, 3)
                    ＲＯＭバンク切替(&H8001, 0, 3)

                    ''消去処理
                    r = イレイズ書込(12, 15, ListView1)
                    If (r <> 0) Then
                        Return 1
                    End If
                End If
            End If

            If (PrgSkip <> 0) Then GoTo jp50


        書込アドレス = 0
        読取アドレス = 0

        max_bnk_no = FROM_PRGサイズ \ &H2000

        ＲＯＭバンク切替(&H8000, &H6, 3)

        ＲＯＭバンク切替(&H8001, 0, 3)

        LIST_MSG("PRG-書込み開始 書込回数 : " & max_bnk_no)

        ' Blocks identical to FFデータ are not written, so after the erase only blocks that differ
        ' cost a write. The progress count still advances for skipped blocks.
        For BNK_NO = 0 To (max_bnk_no - 1)
            ＲＯＭバンク切替(&H8000, &H6, 3)

            ＲＯＭバンク切替(&H8001, BNK_NO, 3)
            ''書込み処理
            r = MemComp(WRKデータ, BNK_NO * &H2000, FFデータ, 0, &H2000)
            If (r <> 0) Then
                r = カセット書込(WRKデータ, BNK_NO * &H2000, &H2000, 10, 15)
                If (r <> 0) Then
                    Return 1
                End If
            End If

            r = LIST_MSG("PRG-書込回数 : " & (BNK_NO + 1) & "/" & max_bnk_no)
            If (r <> 0) Then
                Return 1
            End If
        Next

        LIST_MSG("PRG書込み完了")
jp50:

        ''''''■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■

        If (ChrSkip = 0) Then

            If (CHRサイズ <> 0) Then


                ブロックサイズ = &H2000

                書込アドレス = 0
                読取アドレス = 0

                If (フルモード = 1) Then
                    max_bnk_no = FROM_CHRサイズ \ ブロックサイズ
                Else
                    max_bnk_no = CHRサイズ \ ブロックサイズ
                End If


                LIST_MSG("CHR-書込み開始  書込回数 :　" & max_bnk_no)

                書込アドレス = 0

                ' Each 8KB CHR block selects bank values 8n+0, 2, 4, 5, 6 and 7 in registers 0 to
                ' 5. For example, block 1 uses 8, 10, 12, 13, 14 and 15.
                For BNK_NO = 0 To (max_bnk_no - 1)

                    ＲＯＭバンク切替(&H8000, 0, 3)
                    ＲＯＭバンク切替(&H8001, (&H8 * BNK_NO) + 0, 3)
                    ＲＯＭバンク切替(&H8000, 1, 3)
                    ＲＯＭバンク切替(&H8001, (&H8 * BNK_NO) + 2, 3)
                    ＲＯＭバンク切替(&H8000, 2, 3)
                    ＲＯＭバンク切替(&H8001, (&H8 * BNK_NO) + 4, 3)
                    ＲＯＭバンク切替(&H8000, 3, 3)
                    ＲＯＭバンク切替(&H8001, (&H8 * BNK_NO) + 5, 3)
                    ＲＯＭバンク切替(&H8000, 4, 3)
                    ＲＯＭバンク切替(&H8001, (&H8 * BNK_NO) + 6, 3)
                    ＲＯＭバンク切替(&H8000, 5, 3)
                    ＲＯＭバンク切替(&H8001, (&H8 * BNK_NO) + 7, 3)


                    r = MemComp(CHRデータ, 書込アドレス, FFデータ, 0, ブロックサイズ)
                    If (r <> 0) Then
                        r = カセット書込(CHRデータ, 書込アドレス, ブロックサイズ, 12, 15)
                        If (r <> 0) Then Return 1
                    End If

                    r = LIST_MSG("CHR-書込み回数 : " & (BNK_NO + 1) & "/" & max_bnk_no)
                    If (r <> 0) Then
                        Return 1
                    End If

                    書込アドレス = 書込アドレス + ブロックサイズ
                    ' The source wraps at CHRサイズ, so when max_bnk_no comes from FROM_CHRサイズ in
                    ' full mode the same CHR data repeats.
                    If 書込アドレス = CHRサイズ Then 書込アドレス = 0

                Next
                LIST_MSG("CHR書込み完了")
            End If

        End If

        ''''''■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
        ＲＯＭバンク切替(&HA001, &H80, 3)
        r = ロードＦＬＤ("R4_004", FieldDefinitions.R4_004)

        ' The whole R4_004 template is copied into Address6000Data, but only the first &H100 bytes
        ' are written to $6000.
        MemCopy2(FieldDefinitions.R4_004, 0, Address6000Data, 0, FieldDefinitions.R4_004.Length)


        Address6000Data(4) = 旧アドレス1
        Address6000Data(5) = 旧アドレス2

        Address6000Data(6) = ((NESヘダー(6) And 1) + 1) And 1

        rom_ram_put_string(Address6000Data, &H6000, &H100)

        ＲＯＭバンク切替(&HA001, &HC0, 3)

        If PrgSkip = 0 Then

            書込アドレス = 0
            読取アドレス = 0

            信号線値 = 11

            max_bnk_no = FROM_PRGサイズ \ &H2000

            ' Every PRG bank is read back through register 7 at $A000 and compared with WRKデータ at
            ' the same offset. A mismatch logs the 1-based bank number.
            For BNK_NO = 0 To max_bnk_no - 1
                ＲＯＭバンク切替(&H8000, 7, 3)
                ＲＯＭバンク切替(&H8001, BNK_NO, 3)

                アドレス設定(&HA000)
                データ読取(読取データ, &H2000)

                r = MemComp(読取データ, 0, WRKデータ, BNK_NO * &H2000, &H2000)
                If (r <> 0) Then LIST_MSG("PRG 書込内容と読取内容が一致しません" & (BNK_NO + 1))
            Next

        End If


        '//////////////////////////////////////////////
        '//
        '//  CHR再読込してベリファイ
        '//
        '//////////////////////////////////////////////
        If ChrSkip = 0 Then

            If (CHRサイズ <> 0) Then

                信号線値 = 13

                書込アドレス = 0
                読取アドレス = 0

                If (フルモード = 1) Then
                    max_bnk_no = FROM_CHRサイズ \ &H2000
                Else
                    max_bnk_no = CHRサイズ \ &H2000
                End If


                ' BNK_NO steps by 2 through max_bnk_no × 8 bank values, giving four 0x800 reads
                ' per 8KB block. For example, max_bnk_no = 2 gives bank values 0 to 14, which is 8
                ' reads or &H4000 bytes. BNK_NO \ 2 + 1 is the 1-based read number in the log
                ' message.
                For BNK_NO = 0 To max_bnk_no * 8 - 2 Step 2
                    ＲＯＭバンク切替(&H8000, 0, 3)
                    ＲＯＭバンク切替(&H8001, BNK_NO, 3)

                    アドレス設定(&H0)
                    データ読取(読取データ, &H800)

                    r = MemComp(読取データ, 0, CHRデータ, 書込アドレス, &H800)
                    If (r <> 0) Then LIST_MSG("CHR 書込内容と読取内容が一致しません " & (BNK_NO \ 2) + 1)

                    書込アドレス = 書込アドレス + &H800
                    読取アドレス = 読取アドレス + &H800

                    If 書込アドレス = CHRサイズ Then 書込アドレス = 0
                Next

            End If
        End If


        ' $A000 receives 1 when header bit 0 is 0, and 0 otherwise. This matches the value the
        ' stub writes.
        If (NESヘダー(6) And 1) = 0 Then
            ＲＯＭバンク切替(&HA000, 1, 3)
        Else
            ＲＯＭバンク切替(&HA000, 0, 3)
        End If
        ＲＯＭバンク切替(&HA001, &HC0, 3)
        ' Verify mismatches are only logged, so 0 is returned after any completed run.
        Return 0
    End Function

End Class
