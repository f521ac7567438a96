' Writes a loaded cartridge image into the flash of a writable cartridge for three layouts. Each
' function checks the CHR size, prepares WRKデータ from PRGデータ, erases, then writes PRG (and CHR
' where used) in fixed-size chunks with a bank-select call before each chunk. It then builds a
' loader block from a loaded field definition plus header-derived bytes, writes it, and reads
' everything back for comparison. The functions share form-level state: the data arrays and their
' sizes, 書込回数/全書込回数 for progress, and 信号線値, which is set before each read-back group. Each returns
' 1 when a check fails or when an erase, write or LIST_MSG call returns nonzero, and 0 otherwise;
' read-back mismatches are only logged.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "関数"

    '*******************************************************************************
    '*　機能      : マッパー番号６６の書込
    '*　returm    : 0:正常
    '*　備考      : なし
    '*******************************************************************************
    Private Function ＲＡＭ１＿６６書込() As Integer
        ' ROM_Address is the read offset into the source array for each chunk; it wraps to 0 when
        ' it reaches the source size.
        Dim ROM_Address As Integer
        Dim FROM_Address As Integer
        Dim ret As Integer
        Dim i As Integer


        ' This layout needs CHR data, so a zero CHR size stops before anything is erased.
        If CHRサイズ = 0 Then
            MsgBox("CHRサイズがゼロなので書込みできません")
            Return 1
        End If

        MemCopy(PRGデータ, WRKデータ, PRGサイズ)

        '拡張コントローラのデータ変更(+4)
        If 拡張コントローラ使用ボタン.Checked = True Then
            拡張コントローラ変更(WRKデータ, &H61E4)
        End If

        'バンクアドレス設定
        バンクアドレス変更Ｈ = &H61
        ' The program-change check runs only when bank-address setup returns 0; a nonzero setup
        ' result skips the check and the write goes on.
        ret = バンクアドレス設定処理(フルファイル名)
        If ret = 0 Then
            'PRG-ROMデータ変更
            バンクアドレス変更Ｈ = &H61
            ' A nonzero result means the file is rejected here, before any erase touches the
            ' cartridge.
            ret = Mapper66Checks.CheckProgramChange()
            If ret <> 0 Then
                MsgBox("このファイルは対応していません")
                Return 1
            End If
        End If


        'プログレスＳＷ設定

        プログレスＳＷ = 1

        '書込み時間予想
        タイマー初期設定(書込予想時間算出())

        '書込処理-------------------------------------------------------
        LIST_MSG("マッパー１ＲＡＭカセットにマッパー６６を書き込みます。")


        ＲＯＭバンク切替(&H9FFF, &H80, 3)
        ＲＯＭバンク切替(&HBFFF, &H80, 3)
        ＲＯＭバンク切替(&HDFFF, &H80, 3)
        ＲＯＭバンク切替(&HFFFF, &H80, 3)

        ＲＯＭマッパー１_バンク切替(&H9FFF, &H1C, 3)

        'FROMﾌﾟﾛｸﾞﾗﾑデータ消去

        ret = イレイズ書込(10, 15, Me.ListView1)
        ' An erase failure returns at once, so no PRG or CHR write follows a failed erase.
        If ret <> 0 Then
            Return 1
        End If

        '---------------------------------------


        ＲＯＭバンク切替(&H9FFF, &H80, 3)
        ＲＯＭバンク切替(&HBFFF, &H80, 3)
        ＲＯＭバンク切替(&HDFFF, &H80, 3)
        ＲＯＭバンク切替(&HFFFF, &H80, 3)

        ＲＯＭマッパー１_バンク切替(&H9FFF, &H1C, 3)

        'FROMチップデータ消去

        ret = イレイズ書込(12, 15, Me.ListView1)
        If ret <> 0 Then
            Return 1
        End If

        'プログラムデータ書き込み---------------------------------------

        全書込回数 = 8
        ' Exactly eight 16 KB (&H4000) PRG banks are written whatever PRGサイズ is.
        LIST_MSG("PRG-書込み開始  全書込回数:" & 全書込回数)

        ROM_Address = 0
        FROM_Address = 0

        ＲＯＭマッパー１_バンク切替(&H9FFF, &H1C, 3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, 3)

        '書込み
        書込回数 = 0
        ' Bank i takes WRKデータ from ROM_Address, which wraps only on exact equality with PRGサイズ.
        ' With PRGサイズ = &H8000 the offsets run 0, &H4000, 0, &H4000, …, so a smaller image is
        ' repeated to fill all eight banks. A size that is not a multiple of &H4000 never wraps.
        For i = 0 To 7

            ＲＯＭマッパー１_バンク切替(&HFFFF, i, 3)

            ret = カセット書込(WRKデータ, ROM_Address, &H4000, 10, 15)
            If ret <> 0 Then
                Return 1
            End If

            ROM_Address = ROM_Address + &H4000
            FROM_Address = FROM_Address + &H4000

            書込回数 = 書込回数 + 1
            If ROM_Address = PRGサイズ Then ROM_Address = 0

            ret = LIST_MSG("PRG-書込回数 :" & 書込回数 & "/" & 全書込回数)
            If ret <> 0 Then
                Return 1
            End If

        Next
        LIST_MSG("PRG書込み完了")

        If CHRサイズ = 0 Then
            GoTo ERR_END
        End If

        '-----------------------------------------------------------------
        'CHRデータ書込み
        '-----------------------------------------------------------------

        全書込回数 = CHRサイズ \ &H1000
        LIST_MSG("CHR-書込み開始  全書込回数:" & 全書込回数)

        ROM_Address = 0
        FROM_Address = 0

        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)

        '書込み
        書込回数 = 0
        ' CHR goes out in 4 KB (&H1000) units with one bank number per unit. CHRサイズ = &H8000 gives
        ' eight writes to banks 0–7, and integer division drops any trailing partial unit.
        For i = 0 To (CHRサイズ \ &H1000) - 1

            ＲＯＭマッパー１_バンク切替(&HBFFF, i, 3)

            ret = カセット書込(CHRデータ, ROM_Address, &H1000, 12, 15)
            If ret <> 0 Then
                Return 1
            End If

            ROM_Address = ROM_Address + &H1000
            FROM_Address = FROM_Address + &H1000

            書込回数 = 書込回数 + 1
            If ROM_Address = CHRサイズ Then ROM_Address = 0

            ret = LIST_MSG("CHR-書込回数 :" & 書込回数 & "/" & 全書込回数)
            If ret <> 0 Then
                Return 1
            End If


        Next
        LIST_MSG("CHR書込み完了")

        'PRG-ROM書込み-------------------------------------------------------

        MemSet(TMPデータ, 0, &H4000)

        ''ＰＲＧ-ＲＯＭローダーライト
        ret = ロードＦＬＤ("R1_066", FieldDefinitions.R1_066)
        ' The loader field is copied to the start of Address6000Data, then byte 6 is replaced with
        ' &H2 ORed with the inverted bit 0 of header byte 6. Header bit 0 = 1 gives &H2, and bit 0
        ' = 0 gives &H3.
        MemCopy2(FieldDefinitions.R1_066, 0, Address6000Data, 0, FieldDefinitions.R1_066.Length)    'ローダーデータコピー

        'ミラーエリアデータセット
        Address6000Data(6) = &H2 Or (((NESヘダー(6) And &H1) + 1) And &H1)


        ' The loader block fills TMPデータ from &H2000 to &H3FFF; the lower half stays zero from
        ' MemSet.
        MemCopy2(Address6000Data, 0, TMPデータ, &H2000, &H2000)

        ''ＷＲＲＮデータライト
        ret = ロードＦＬＤ("R1_MHDR", FieldDefinitions.R1_MHDR)
        ' This copy and the next one overwrite the ranges &H3F00 and &H3D00 inside the loader
        ' copy, so they must come after it.
        MemCopy2(FieldDefinitions.R1_MHDR, 0, TMPデータ, &H3F00, &H100)

        ''MEMRYデータライト
        ret = ロードＦＬＤ("R1_MEMRY", FieldDefinitions.R1_MEMRY)
        MemCopy2(FieldDefinitions.R1_MEMRY, 0, TMPデータ, &H3D00, &H100)

        ＲＯＭマッパー１_バンク切替(&HFFFF, (FROM_PRGサイズ \ &H4000) - 1, 3)

        ' TMPデータ is written to bank (FROM_PRGサイズ \ &H4000) - 1, selected just above; FROM_PRGサイズ =
        ' &H20000 gives bank 7.
        ret = カセット書込(TMPデータ, 0, &H4000, 10, 15)
        If ret <> 0 Then
            Return 1
        End If

        LIST_MSG("PRG書込み完了")

        '--------------------------------------------------------------------

        '書込内容確認

        信号線値 = 11

        For i = 0 To 7
            ＲＯＭマッパー１_バンク切替(&HFFFF, i, 3)

            アドレス設定(&H8000)

            データ読取(読取データ, &H4000)

            ' Bank i is compared with WRKデータ at i * &H4000, wrapped at PRGサイズ as the write loop
            ' does, so with PRGサイズ = &H8000 bank 7 is checked against offset &H4000.
            ret = MemComp(読取データ, 0, WRKデータ, (i * &H4000) Mod PRGサイズ, &H4000)
            If ret <> 0 Then
                LIST_MSG("PRG 書込内容と読取内容が一致しません " & i + 1)
            End If
        Next

        '------------------------------------------------------------

        信号線値 = 13

        ＲＯＭマッパー１_バンク切替(&HBFFF, 0, 3)

        ROM_Address = 0


        ' The bank number steps by 2 and each pass reads &H2000 bytes, but only the first &H1000
        ' is compared, at a source offset that advances &H2000. With CHRサイズ = &H8000, banks 0, 2,
        ' 4 and 6 are checked against offsets 0, &H2000, &H4000 and &H6000.
        For i = 0 To ((CHRサイズ \ &H2000) * 2) - 1 Step 2

            ＲＯＭマッパー１_バンク切替(&HBFFF, i, 3)

            アドレス設定(&H0)

            データ読取(読取データ, &H2000)

            ret = MemComp(読取データ, 0, CHRデータ, ROM_Address, &H1000)
            If ret <> 0 Then
                LIST_MSG("CHR 書込内容と読取内容が一致しません " & i + 1)
            End If

            ROM_Address = ROM_Address + &H2000
        Next

        '----------------------------------------------------------

        ＲＯＭバンク切替(&H9FFF, &H80, 3)
        ＲＯＭバンク切替(&HBFFF, &H80, 3)
        ＲＯＭバンク切替(&HDFFF, &H80, 3)
        ＲＯＭバンク切替(&HFFFF, &H80, 3)


        ＲＯＭマッパー１_バンク切替(&H9FFF, 29, 3)

ERR_END:

        Return 0

    End Function


    '*******************************************************************************
    '*　機能      : マッパー番号０の書込
    '*　returm    : 0:正常
    '*　備考      : なし
    '*******************************************************************************
    Private Function ＲＡＭ４＿０書込() As Integer
        Dim ret As Integer
        Dim PRG_Address As Integer
        Dim CHR_Address As Integer
        Dim FROM_Address As Integer
        Dim i As Integer
        Dim l_version As Integer

        ' This layout also needs CHR data; the flash CHR area is used only when FROM_CHRサイズ is
        ' nonzero.
        If CHRサイズ = 0 Then
            MsgBox("CHRサイズがゼロなので書込みできません")
            Return 1
        End If

        '書込み時間予想
        プログレスＳＷ = 1

        If CHRサイズ <> 0 Then
            l_version = 10
        Else
            l_version = 0
        End If

        タイマー初期設定(書込予想時間算出())

        'FROMﾌﾟﾛｸﾞﾗﾑデータ消去
        ＲＯＭバンク切替(&H8000, &H7, 3)
        ＲＯＭバンク切替(&H8001, &H0, 3)

        ret = イレイズ書込(10, 15, Me.ListView1)
        If ret <> 0 Then
            Return 1
        End If

        ' The CHR flash area is erased only when it exists; without it, CHR data is later placed
        ' in a PRG bank.
        If FROM_CHRサイズ <> 0 Then
            ＲＯＭバンク切替(&H8000, &H0, 3)
            ＲＯＭバンク切替(&H8001, &H0, 3)
            ret = イレイズ書込(12, 15, Me.ListView1)
            If ret <> 0 Then
                Return 1
            End If
        End If

        'プログラムデータ書初期設定-------------------------------------------

        LIST_MSG("PRG-書込み開始  全書込回数:4")

        ' A fixed &H8000 bytes are copied. The two bytes at &H7FFC/&H7FFD are read from PRGデータ,
        ' not WRKデータ, and later become loader bytes 4 and 5.
        MemCopy(PRGデータ, WRKデータ, &H8000)

        '8000,8001のアドレスの値を取得
        旧アドレス1 = PRGデータ(&H7FFC)
        旧アドレス2 = PRGデータ(&H7FFD)

        '拡張コントローラのデータ変更(+4)
        If 拡張コントローラ使用ボタン.Checked = True Then
            拡張コントローラ変更(WRKデータ, &H61E4)
        End If

        ' A 16 KB image is copied into the upper half so WRKデータ holds 32 KB for the four 8 KB
        ' writes below.
        If PRGサイズ = &H4000 Then
            MemCopy2(WRKデータ, 0, WRKデータ, &H4000, &H4000)
        End If

        'NMIアドレス取得
        ret = ＲＡＭ４_FFサーチ(WRKデータ)

        ' This block copies PRGデータ from offset &H40000 in &H2000 chunks to consecutive bank
        ' numbers starting at 0. The loop bound is inclusive, so NSF_FIL_SIZ = &H4000 gives three
        ' chunks (i = 0, &H2000, &H4000).
        If NsfSwitch = 1 And NSF_BNK_変更総件数 <> 0 Then


            ＲＯＭバンク切替(&H8000, &H6, 3)

            '書込
            PRG_Address = 0
            For i = 0 To NSF_FIL_SIZ Step &H2000

                ＲＯＭバンク切替(&H8001, PRG_Address, 3)

                ret = カセット書込(PRGデータ, &H40000 + i, &H2000, 10, 15)
                If ret <> 0 Then
                    Return 1
                End If

                PRG_Address = PRG_Address + 1

            Next
        End If
        ＲＯＭバンク切替(&H8000, &H6, 3)
        ＲＯＭバンク切替(&H8001, &H0, 3)

        PRG_Address = 0
        書込回数 = 0
        ' The four 8 KB chunks go to the last four banks of the flash PRG area. For example,
        ' FROM_PRGサイズ = &H40000 gives 32 banks, so banks 28–31 receive WRKデータ offsets 0, &H2000,
        ' &H4000 and &H6000.
        For i = (FROM_PRGサイズ \ &H2000) - 4 To (FROM_PRGサイズ \ &H2000) - 1

            ＲＯＭバンク切替(&H8001, i, 3)

            ret = カセット書込(WRKデータ, PRG_Address, &H2000, 10, 15)
            If ret <> 0 Then
                Return 1
            End If

            PRG_Address = PRG_Address + &H2000

            書込回数 = 書込回数 + 1
            ret = LIST_MSG("PRG-書込回数: " & 書込回数 & "/4")
            If ret <> 0 Then
                Return 1
            End If

        Next

        ' When there is no flash CHR area, the first &H2000 bytes of CHR data are written to
        ' PRG-side bank 0.
        If FROM_CHRサイズ = 0 Then
            ＲＯＭバンク切替(&H8000, &H6, 3)
            ＲＯＭバンク切替(&H8001, &H0, 3)

            ret = カセット書込(CHRデータ, 0, &H2000, 10, 15)
            If ret <> 0 Then
                Return 1
            End If
        End If

        LIST_MSG("PRG書込み完了")


        ＲＯＭバンク切替(&H8000, &H6, 3)
        ＲＯＭバンク切替(&H8001, (FROM_PRGサイズ \ &H2000) - 4, 3)
        ＲＯＭバンク切替(&H8000, &H7, 3)
        ＲＯＭバンク切替(&H8001, (FROM_PRGサイズ \ &H2000) - 3, 3)

        If FROM_CHRサイズ <> 0 Then

            LIST_MSG("CHR-書込み開始  全書込回数 : 4")

            '書込初期設定
            CHR_Address = 0

            FROM_Address = 0


            書込回数 = 0
            ' Bank numbers 0, 2, 4 and 6 each receive &H800 bytes, and the source offset wraps at
            ' CHRサイズ. A &H1000-byte CHR is therefore written as 0, &H800, 0, &H800.
            For i = 0 To 6 Step 2
                ＲＯＭバンク切替(&H8000, &H0, 3)
                ＲＯＭバンク切替(&H8001, i, 3)

                ret = カセット書込(CHRデータ, CHR_Address, &H800, 12, 15)
                If ret <> 0 Then
                    Return 1
                End If

                CHR_Address = CHR_Address + &H800
                FROM_Address = FROM_Address + &H800

                書込回数 = 書込回数 + 1
                If CHR_Address = CHRサイズ Then CHR_Address = 0

                ret = LIST_MSG("CHR-書込回数: " & 書込回数 & "/4")
                If ret <> 0 Then
                    Return 1
                End If

            Next
            LIST_MSG("CHR書込み完了")

        End If

        'ローダー書込み----------------------------------------------------

        ＲＯＭバンク切替(&HA001, &H80, 3)

        ' The block is cleared so bytes the loader field does not cover are zero. Bytes 4–9 are
        ' then set to the two saved vector bytes, the inverted header bit 0, the first two of the
        ' four PRG bank numbers, and 0 or 1 depending on whether flash CHR is used.
        MemSet(Address6000Data, 0, &H2000)

        ret = ロードＦＬＤ("R4_000", FieldDefinitions.R4_000)
        MemCopy2(FieldDefinitions.R4_000, 0, Address6000Data, 0, FieldDefinitions.R4_000.Length)

        Address6000Data(4) = 旧アドレス1
        Address6000Data(5) = 旧アドレス2

        Address6000Data(6) = ((NESヘダー(6) And &H1) + 1) And &H1
        Address6000Data(7) = (FROM_PRGサイズ \ &H2000) - 4
        Address6000Data(8) = (FROM_PRGサイズ \ &H2000) - 3


        If FROM_CHRサイズ <> 0 Then
            Address6000Data(9) = &H0
        Else
            Address6000Data(9) = &H1
        End If

        ' When NsfSwitch is set, &H800 bytes of NSFRTN_REC go to offset &H1800 of the block before
        ' it is written at &H6000.
        If NsfSwitch <> 0 Then

            MemCopy2(NSFRTN_REC, 0, Address6000Data, &H1800, &H800)

        End If

        ''ここからデータライト

        rom_ram_put_string(Address6000Data, &H6000, &H2000) ''データ書込み

        'ベリファイデータ読み込み/比較--------------------------------

        信号線値 = 11
        PRG_Address = 0

        ＲＯＭバンク切替(&H8000, &H7, 3)

        PRG_Address = 0
        ' Read-back uses the same four bank numbers as the write loop and compares each &H2000
        ' read with the matching WRKデータ offset.
        For i = (FROM_PRGサイズ \ &H2000) - 4 To (FROM_PRGサイズ \ &H2000) - 1
            ＲＯＭバンク切替(&H8001, i, 3)

            アドレス設定(&HA000)

            データ読取(読取データ, &H2000)

            ret = MemComp(読取データ, 0, WRKデータ, PRG_Address, &H2000)
            If ret <> 0 Then
                LIST_MSG("PRG 書込内容と読取内容が一致しません " & i + 1)
            End If
            PRG_Address = PRG_Address + &H2000
        Next

        'MAPPER3B--------------------------------------------------

        If FROM_CHRサイズ <> 0 Then

            信号線値 = 13

            CHR_Address = 0
            ' The CHR read-back repeats the write loop's bank numbers and its wrap of CHR_Address
            ' at CHRサイズ, so a repeated image compares equal.
            For i = 0 To 6 Step 2
                ＲＯＭバンク切替(&H8000, &H0, 3)
                ＲＯＭバンク切替(&H8001, i, 3)

                アドレス設定(&H0)

                データ読取(読取データ, &H800)

                ret = MemComp(読取データ, 0, CHRデータ, CHR_Address, &H800)
                If ret <> 0 Then
                    LIST_MSG("CHR 書込内容と読取内容が一致しません")
                End If


                CHR_Address = CHR_Address + &H800
                If CHR_Address = CHRサイズ Then CHR_Address = 0

            Next

        End If

        '----------------------------------------------------------

        信号線値 = 15

        'win squirrel version-------

        アドレス設定(&H6000)

        データ読取(読取データ, &H100)

        ' Only the first &H100 bytes of the &H2000-byte block are read back and compared.
        ret = MemComp(読取データ, 0, Address6000Data, 0, &H100)
        If ret <> 0 Then
            LIST_MSG("RAM 書込内容と読取内容が一致しません")
        End If


        ＲＯＭバンク切替(&H8000, &H6, 3)
        ＲＯＭバンク切替(&H8001, (FROM_PRGサイズ \ &H2000) - 4, 3)
        ＲＯＭバンク切替(&H8000, &H7, 3)
        ＲＯＭバンク切替(&H8001, (FROM_PRGサイズ \ &H2000) - 3, 3)

        ＲＯＭバンク切替(&HA001, &HC0, 3)

        Return 0

    End Function


    '*******************************************************************************
    '*　機能      : マッパー番号２の書込
    '*　returm    : 0:正常
    '*　備考      : なし
    '*******************************************************************************
    Private Function ＲＡＭ４Ｘ＿２書込() As Integer
        Dim ret As Integer
        Dim i As Integer
        Dim ROM_Address As Integer
        Dim l_bank As Integer

        ' Unlike the other two layouts, this one accepts only images with no CHR data.
        If CHRサイズ <> 0 Then
            MsgBox("CHRサイズがゼロでないので書込みできません")
            Return 1
        End If

        'データー作成-------------------------------------

        MemCopy(PRGデータ, WRKデータ, PRGサイズ)

        '拡張コントローラのデータ変更(+4)
        If 拡張コントローラ使用ボタン.Checked = True Then
            拡張コントローラ変更(WRKデータ, &H61E4)
        End If

        'バンクアドレス設定
        バンクアドレス変更Ｈ = &H61
        ret = バンクアドレス設定処理(フルファイル名)
        ' The program-change check runs only for mapper number 2. For any other mapper, ret is
        ' still 0 from the setup call, so nothing is rejected.
        If ret = 0 Then

            If マッパー番号 = 2 Then
                バンクアドレス変更Ｈ = &H61
                ret = Mapper2.マッパー２_プログラム変更チェック()
            End If

            If ret <> 0 Then
                MsgBox("このファイルは対応していません")
                Return 1
            End If

        End If

        '書込み時間初期設定
        プログレスＳＷ = 1

        タイマー初期設定(書込予想時間算出())

        'FROMプログラム・キャラクターデータ消去----------------------

        ＲＯＭバンク切替(&H8000, &H7, 3)
        ＲＯＭバンク切替(&H8001, &H0, 3)

        ret = イレイズ書込(10, 15, Me.ListView1)
        If ret <> 0 Then
            Return 1
        End If

        'プログラムー書初期設定---------------------

        旧アドレス1 = PRGデータ(PRGサイズ - 4)
        旧アドレス2 = PRGデータ(PRGサイズ - 3)

        ＮＭＩアドレス = 0

        ' ＮＭＩアドレス is cleared just above, so loader byte 10 becomes 1 only if it is nonzero after
        ' this search.
        ret = ＲＡＭ４_FFサーチ(WRKデータ)

        LIST_MSG("PRG-書込み開始  全回数:18")

        ＲＯＭバンク切替(&H8000, &H6, 3)
        ＲＯＭバンク切替(&H8001, &H0, 3)

        ROM_Address = 0
        i = 0
        ' Sixteen &H2000 chunks cover the first &H20000 bytes of WRKデータ in banks 0–&HF. The two
        ' writes after the loop add the image's last 16 KB to banks &H3E and &H3F, for 18 writes
        ' in all. For example, PRGサイズ = &H40000 puts offsets &H3C000 and &H3E000 in those two
        ' banks.
        For l_bank = 0 To &HF
            ＲＯＭバンク切替(&H8001, l_bank, 3)

            ret = カセット書込(WRKデータ, ROM_Address, &H2000, 10, 15)
            If ret <> 0 Then
                Return 1
            End If

            ROM_Address = ROM_Address + &H2000

            i = i + 1
            ret = LIST_MSG("PRG-書込み回数 : " & i & "/18")
            If ret <> 0 Then
                Return 1
            End If

        Next

        ＲＯＭバンク切替(&H8001, &H3E, 3)

        ret = カセット書込(WRKデータ, PRGサイズ - &H4000, &H2000, 10, 15)
        If ret <> 0 Then
            Return 1
        End If

        ret = LIST_MSG("PRG-書込み回数 : 17/18")

        ＲＯＭバンク切替(&H8001, &H3F, 3)

        ret = カセット書込(WRKデータ, PRGサイズ - &H2000, &H2000, 10, 15)
        If ret <> 0 Then
            Return 1
        End If

        ret = LIST_MSG("PRG-書込み回数 : 18/18")

        LIST_MSG("PRG書込み完了")

        ''ここからデータライト
        ret = ロードＦＬＤ("R4X_002", FieldDefinitions.R4X_002)

        ' A fixed &H200 bytes are copied whatever the field's length, and that same range is what
        ' the final read-back compares.
        MemCopy2(FieldDefinitions.R4X_002, 0, Address6000Data, 0, &H200)

        ' These two bytes come from PRGサイズ - 4 and - 3 of the unmodified PRGデータ.
        Address6000Data(4) = 旧アドレス1
        Address6000Data(5) = 旧アドレス2

        ' Header bit 0 is inverted here with no extra bits: 1 gives 0, and 0 gives 1.
        Address6000Data(6) = ((NESヘダー(6) And &H1) + 1) And &H1

        Address6000Data(7) = (FROM_PRGサイズ \ &H2000) - 4
        Address6000Data(8) = (FROM_PRGサイズ \ &H2000) - 3

        ' This byte is always 1 here because this layout never has CHR data.
        Address6000Data(9) = &H1

        If ＮＭＩアドレス = 0 Then
            Address6000Data(10) = &H0
        Else
            Address6000Data(10) = &H1
        End If

        ＲＯＭバンク切替(&HA001, &H80, 3)

        ' Sixteen bytes of データ_6FE0 are placed at offset &HFE0, outside the &H200 range that is
        ' verified later.
        MemCopy2(データ_6FE0, 0, Address6000Data, &HFE0, &H10)

        rom_ram_put_string(Address6000Data, &H6000, &H2000) ''データ書込み


        'ベリファイデータ読み込み/比較--------------------------------
        信号線値 = 11
        ROM_Address = 0

        ＲＯＭバンク切替(&H8000, &H7, 3)

        ROM_Address = 0
        ' Only banks 0–&HF are read back; banks &H3E and &H3F are written but not compared.
        For l_bank = 0 To &HF
            ＲＯＭバンク切替(&H8001, l_bank, 3)

            アドレス設定(&HA000)

            データ読取(読取データ, &H2000)

            ret = MemComp(読取データ, 0, WRKデータ, ROM_Address, &H2000)
            If ret <> 0 Then
                LIST_MSG("PRG 書込内容と読取内容が一致しません")
            End If
            ROM_Address = ROM_Address + &H2000
        Next

        '-------------------------------------------------------------

        信号線値 = 15

        'win squirrel version-------

        アドレス設定(&H6000)

        データ読取(読取データ, &H200)

        ret = MemComp(読取データ, 0, Address6000Data, 0, &H200)
        If ret <> 0 Then
            LIST_MSG("RAM 書込内容と読取内容が一致しません")
        End If

        ＲＯＭバンク切替(&HA001, &HC0, 3)

        Return 0

    End Function

#End Region

End Class
