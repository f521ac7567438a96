' Writes a loaded program image into a mapper-1 RAM cartridge by bank switching, in three
' variants: a fixed 32 KiB layout, a bank-by-bank copy sized by the image or by the whole chip,
' and a mapper 3 or 87 image placed on the cartridge. Each variant selects banks with ＲＯＭバンク切替 and
' ＲＯＭマッパー１_バンク切替, erases with イレイズ書込, and writes 16 KiB PRG blocks and 8 KiB CHR blocks with
' カセット書込. It then reads each block back with アドレス設定 and データ読取 and compares it with MemComp. Form
' fields such as PRGデータ, CHRデータ, WRKデータ, TMPデータ, Address6000Data and max_bnk_no carry data from
' one step to the next. Any failed step returns 1, while a verify mismatch is only logged.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes exactly two PRG banks (32 KiB) and one 8 KiB CHR block, then places an extra 16 KiB
    ''' block in the last PRG bank. Success returns 0 only because an Integer function that falls
    ''' off its end returns its default value.
    ''' </summary>
    Private Function ＲＡＭ１＿０書込() As Integer
        Dim ret As Integer
        If CHRサイズ = 0 Then
            MsgBox("CHRサイズがゼロなので書込みできません")
            Return 1
        End If
        プログレスＳＷ = 1
        タイマー初期設定(書込予想時間算出())
        'バンク切り替え
        ＲＯＭバンク切替(&HA000 - 1, &H80, 3)
        ＲＯＭバンク切替(&HC000 - 1, &H80, 3)
        ＲＯＭバンク切替(&HE000 - 1, &H80, 3)
        ＲＯＭバンク切替(&H10000 - 1, &H80, 3)
        ＲＯＭマッパー１_バンク切替(&HA000 - 1, &HC, 3) '&HC
        ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
        ＲＯＭマッパー１_バンク切替(&HE000 - 1, 0, 3)
        ＲＯＭマッパー１_バンク切替(&H10000 - 1, 0, 3)
        'PRG消去
        ret = イレイズ書込(2 + 8, 15, ListView1)
        ' The erases must finish before any data is written. A failure stops the run with 1, and
        ' nothing has been written at that point.
        If ret <> 0 Then Return 1
        'CHR消去
        ret = イレイズ書込(4 + 8, 15, ListView1)
        If ret <> 0 Then Return 1
        'PRG書込み
        LIST_MSG("PRG書込み開始")
        ' Works on a 32 KiB copy, so the extension-controller patch changes WRKデータ and leaves
        ' PRGデータ as it was.
        MemCopy(PRGデータ, WRKデータ, &H8000)
        If 拡張コントローラ使用ボタン.Checked = True Then
            拡張コントローラ変更(WRKデータ, &H61E4)
        End If
        If PRGサイズ = &H4000 Then
            ' A 16 KiB image is mirrored into the upper half, so banks 0 and 1 hold the same data
            ' and the verify below can compare against the whole 32 KiB.
            Call MemCopy2(WRKデータ, 0, WRKデータ, &H4000, &H4000)
        End If
        ＲＯＭマッパー１_バンク切替(&HFFFF, 0, 3)
        ret = カセット書込(WRKデータ, &H0, &H4000, 10, 15)
        If ret <> 0 Then Return 1
        ' LIST_MSG's result is checked as well, so a non-zero result from it also aborts the run
        ' with 1.
        ret = LIST_MSG("PRG-書込みサイズ : 0x" + Hex(&H4000))
        If ret <> 0 Then Return 1
        ＲＯＭマッパー１_バンク切替(&HFFFF, 1, 3)
        ret = カセット書込(WRKデータ, &H4000, &H4000, 10, 15)
        If ret <> 0 Then Return 1
        ret = LIST_MSG("PRG-書込みサイズ : 0x" + Hex(&H8000))
        If ret <> 0 Then Return 1
        '０バンク変更(前のバンク書込み）
        Call MemSet(TMPデータ, 0, &H4000)
        ret = ロードＦＬＤ("R1_000", FieldDefinitions.R1_000)
        Call MemCopy2(FieldDefinitions.R1_000, 0, Address6000Data, 0, FieldDefinitions.R1_000.Length)
        If PRGサイズ = &H4000 Then
            ' VB evaluates + before And, so bit 0 of header byte 6 is inverted: bit 0 = 1 gives
            ' (1+1) And 1 = 0, and the result is &HA. Bit 0 = 0 gives 1, and the result is &HB.
            ' The 32 KiB branch gives 2 or 3 in the same way.
            Address6000Data(6) = &HA Or ((NESヘダー(6) And 1) + 1 And 1)
        Else
            Address6000Data(6) = 2 Or ((NESヘダー(6) And 1) + 1 And 1)
        End If
        ' Address6000Data fills offsets &H2000–&H3FFF first. The R1_MEMRY block (&H3D00–&H3EFF)
        ' and the R1_MHDR block (&H3F00–&H3FFF) are then laid over it, so changing this order
        ' would let this copy wipe them out.
        Call MemCopy2(Address6000Data, 0, TMPデータ, &H2000, &H2000)
        ret = ロードＦＬＤ("R1_MHDR", FieldDefinitions.R1_MHDR)
        Call MemCopy2(FieldDefinitions.R1_MHDR, 0, TMPデータ, &H3F00, &H100)
        ret = ロードＦＬＤ("R1_MEMRY", FieldDefinitions.R1_MEMRY)
        Call MemCopy2(FieldDefinitions.R1_MEMRY, 0, TMPデータ, &H3D00, &H200)
        ＲＯＭマッパー１_バンク切替(&HFFFF, FROM_PRGサイズ \ &H4000 - 1, 3)
        ' The bank chosen above is the chip's last bank: with a 256 KiB FROM_PRGサイズ that is 256K \
        ' 16K − 1 = 15.
        ret = カセット書込(TMPデータ, &H0, &H4000, 10, 15)
        If ret <> 0 Then Return 1
        LIST_MSG("PRG書込み完了")
        LIST_MSG("CHR-書込み開始  サイズ:" + Hex(CHRサイズ))

        ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
        ret = カセット書込(CHRデータ, &H0, &H2000, 12, 15)
        If ret <> 0 Then Return 1
        ret = LIST_MSG("CHR-書込みサイズ : 0x" + Hex(&H2000))
        If ret <> 0 Then Return 1
        LIST_MSG("CHR書込み完了")
        信号線値 = 8 + 3 '11
        '$E000 - 0ffff verify
        ＲＯＭマッパー１_バンク切替(&HFFFF, 0, 3)
        アドレス設定(&H8000)
        データ読取(読取データ, &H4000)
        ' Bank 0 is compared with the first 16 KiB of WRKデータ and bank 1 with the second. A
        ' mismatch only writes a message and does not change the return value.
        ret = MemComp(読取データ, 0, WRKデータ, &H0, &H4000)
        If ret <> 0 Then
            LIST_MSG("PRG 書込内容と読取内容が一致しません")
        End If
        ＲＯＭマッパー１_バンク切替(&HFFFF, 1, 3)
        アドレス設定(&H8000)
        データ読取(読取データ, &H4000)
        ret = MemComp(読取データ, 0, WRKデータ, &H4000, &H4000)
        If ret <> 0 Then
            LIST_MSG("PRG 書込内容と読取内容が一致しません")
        End If
        '  $8000 - 0dfff verify
        信号線値 = 8 + 5 '13
        ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
        アドレス設定(&H0)
        データ読取(読取データ, &H2000)
        ' The CHR read-back runs with 信号線値 13, and the PRG read-back above runs with 11.
        ret = MemComp(読取データ, 0, CHRデータ, &H0, &H2000)
        If ret <> 0 Then
            LIST_MSG("CHR 書込内容と読取内容が一致しません")
        End If
        ＲＯＭバンク切替(&HA000 - 1, &H80, 3)
        ＲＯＭバンク切替(&HC000 - 1, &H80, 3)
        ＲＯＭバンク切替(&HE000 - 1, &H80, 3)
        ＲＯＭバンク切替(&H10000 - 1, &H80, 3)

        ＲＯＭマッパー１_バンク切替(&HA000 - 1, &H1D, 3)
    End Function

    ''' <summary>
    ''' Writes every PRG and CHR bank in a loop, and PrgSkip or ChrSkip can leave out either side.
    ''' In full mode the banks are counted from the chip sizes (FROM_*), otherwise from the image
    ''' sizes.
    ''' </summary>
    Private Function ＲＡＭ１＿１書込() As Integer
        Dim ret As Integer
        Dim bnk_no As Integer
        Dim prg_cnt, chr_cnt As Integer
        If CHRサイズ = 0 Then
            MsgBox("CHRサイズがゼロなので書込みできません")
            Return 1
        End If
        If フル書込モード_SW = True Then
            フルモード = 1
        Else
            フルモード = 0
        End If
        プログレスＳＷ = 1
        タイマー初期設定(書込予想時間算出())
        ' Both regions get the same bank setup before their erase, so each erase runs with a known
        ' bank state even when the other side is skipped.
        If PrgSkip = 0 Then
            'バンク切り替え
            ＲＯＭバンク切替(&HA000 - 1, &H80, 3)
            ＲＯＭバンク切替(&HC000 - 1, &H80, 3)
            ＲＯＭバンク切替(&HE000 - 1, &H80, 3)
            ＲＯＭバンク切替(&H10000 - 1, &H80, 3)
            ＲＯＭマッパー１_バンク切替(&HA000 - 1, &HC, 3) '&HC
            ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
            ＲＯＭマッパー１_バンク切替(&HE000 - 1, 0, 3)
            ＲＯＭマッパー１_バンク切替(&H10000 - 1, 0, 3)
            'PRG消去
            ret = イレイズ書込(2 + 8, 15, ListView1)
            If ret <> 0 Then Return 1
        End If
        If ChrSkip = 0 And CHRサイズ <> 0 Then
            'CHR消去
            ＲＯＭバンク切替(&HA000 - 1, &H80, 3)
            ＲＯＭバンク切替(&HC000 - 1, &H80, 3)
            ＲＯＭバンク切替(&HE000 - 1, &H80, 3)
            ＲＯＭバンク切替(&H10000 - 1, &H80, 3)
            ＲＯＭマッパー１_バンク切替(&HA000 - 1, &HC, 3) '&HC
            ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
            ＲＯＭマッパー１_バンク切替(&HE000 - 1, 0, 3)
            ＲＯＭマッパー１_バンク切替(&H10000 - 1, 0, 3)
            ret = イレイズ書込(4 + 8, 15, ListView1)
            If ret <> 0 Then Return 1
        End If
        ' Patches PRGデータ itself rather than a copy, so the PRG verify below compares against the
        ' patched data.
        If 拡張コントローラ使用ボタン.Checked = True Then
            拡張コントローラ変更(PRGデータ, &H61E4)
        End If
        If PrgSkip = 0 Then
            prg_cnt = 0
            chr_cnt = 0
            If フルモード = 1 Then
                ' Full mode fills the whole chip by repeating the image. For example, a 128 KiB
                ' PRG on a 256 KiB chip gives 16 banks, and because prg_cnt wraps at PRGサイズ, banks
                ' 8–15 get the same data as banks 0–7.
                max_bnk_no = FROM_PRGサイズ \ &H4000
            Else
                max_bnk_no = PRGサイズ \ &H4000
            End If
            LIST_MSG("PRG-書込み開始  全サイズ:" & max_bnk_no)
            'PRG書込み
            ＲＯＭマッパー１_バンク切替(&HFFFF, 0, 3)
            For bnk_no = 0 To max_bnk_no - 1
                ＲＯＭマッパー１_バンク切替(&HFFFF, bnk_no, 3)
                ret = カセット書込(PRGデータ, prg_cnt, &H4000, 10, 15)
                If ret <> 0 Then Return 1
                prg_cnt += &H4000
                chr_cnt += &H4000
                If prg_cnt = PRGサイズ Then prg_cnt = 0
                ret = LIST_MSG("PRG-書込み回数 : " & bnk_no + 1 & "/" & max_bnk_no)
                If ret <> 0 Then Return 1
            Next
            If フルモード = 0 Then
                ' Without full mode, a PRG image of 128 KiB or less on a 256 KiB chip does not
                ' reach bank 15. This step writes the image's last 16 KiB there as well.
                If FROM_PRGサイズ = 256 * 1024 And PRGサイズ <= 128 * 1024 Then
                    ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
                    ＲＯＭマッパー１_バンク切替(&HE000 - 1, 0, 3)
                    ＲＯＭマッパー１_バンク切替(&H10000 - 1, 15, 3)
                    ret = カセット書込(PRGデータ, PRGサイズ - &H4000, &H4000, 10, 15)
                    If ret <> 0 Then Return 1
                    ret = LIST_MSG("PRG-書込最終バンク")
                End If
            End If
            LIST_MSG("PRG-書込み完了")
            LIST_MSG("")
        End If
        If ChrSkip = 0 Then
            If CHRサイズ = 0 Then GoTo END_PROC
            prg_cnt = 0
            chr_cnt = 0
            If フルモード = 1 Then
                max_bnk_no = FROM_CHRサイズ \ &H2000
            Else
                max_bnk_no = CHRサイズ \ &H2000
            End If
            LIST_MSG("CHR-書込み開始  全回数:" & max_bnk_no)
            ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
            For bnk_no = 0 To max_bnk_no - 1
                ＲＯＭマッパー１_バンク切替(&HC000 - 1, bnk_no * 2, 3)
                ret = カセット書込(CHRデータ, prg_cnt, &H2000, 12, 15)
                If ret <> 0 Then Return 1
                prg_cnt += &H2000
                chr_cnt += &H2000
                If prg_cnt = CHRサイズ Then prg_cnt = 0
                ret = LIST_MSG("CHR-書込み回数 : " & bnk_no + 1 & "/" & max_bnk_no)
                If ret <> 0 Then Return 1
            Next
            LIST_MSG("書込み完了")
        End If
        If PrgSkip = 0 Then
            信号線値 = 8 + 3 '11
            '$E000 - 0ffff verify
            If フルモード = 1 Then
                max_bnk_no = FROM_PRGサイズ \ &H4000
            Else
                max_bnk_no = PRGサイズ \ &H4000
            End If
            prg_cnt = 0
            ' The read-back uses the same bank count and the same wrap as the write, so every bank
            ' is compared with the data that was written to it. A mismatch is logged with its
            ' 1-based bank number.
            For bnk_no = 0 To max_bnk_no - 1
                ＲＯＭマッパー１_バンク切替(&HFFFF, bnk_no, 3)
                アドレス設定(&H8000)
                データ読取(読取データ, &H4000)
                ret = MemComp(読取データ, 0, PRGデータ, prg_cnt, &H4000)
                If ret <> 0 Then
                    LIST_MSG("PRG 書込内容と読取内容が一致しません : " & bnk_no + 1)
                End If
                prg_cnt += &H4000
                If prg_cnt = PRGサイズ Then prg_cnt = 0
            Next
        End If
        If ChrSkip = 0 Then
            '  $8000 - 0dfff verify
            信号線値 = 8 + 5 '13
            If フルモード = 1 Then
                max_bnk_no = FROM_CHRサイズ \ &H2000
            Else
                max_bnk_no = CHRサイズ \ &H2000
            End If
            ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
            For bnk_no = 0 To max_bnk_no - 1
                ＲＯＭマッパー１_バンク切替(&HC000 - 1, bnk_no * 2, 3)
                アドレス設定(&H0)
                データ読取(読取データ, &H2000)
                ret = MemComp(読取データ, 0, CHRデータ, prg_cnt, &H2000)
                If ret <> 0 Then
                    LIST_MSG("CHR 書込内容と読取内容が一致しません : " & bnk_no + 1)
                End If
                prg_cnt += &H2000
                If prg_cnt = CHRサイズ Then prg_cnt = 0
            Next
        End If
        ' Builds the control block as ＲＡＭ１＿０書込 does, except for its 16 KiB PRG variant. The copy
        ' length here is the count that ロードＦＬＤ returns.
        If 拡張コントローラ使用ボタン.Checked = True Then
            Call MemSet(TMPデータ, 0, &H4000)
            ret = ロードＦＬＤ("R1_001", FieldDefinitions.R1_001)
            Call MemCopy2(FieldDefinitions.R1_001, 0, Address6000Data, 0, ret)
            Address6000Data(6) = 2 Or ((NESヘダー(6) And 1) + 1 And 1)
            Call MemCopy2(Address6000Data, 0, TMPデータ, &H2000, &H2000)
            ret = ロードＦＬＤ("R1_MHDR", FieldDefinitions.R1_MHDR)
            Call MemCopy2(FieldDefinitions.R1_MHDR, 0, TMPデータ, &H3F00, &H100)
            ret = ロードＦＬＤ("R1_MEMRY", FieldDefinitions.R1_MEMRY)
            Call MemCopy2(FieldDefinitions.R1_MEMRY, 0, TMPデータ, &H3D00, &H200)

            ' Only Address6000Data is sent, as &H2000 bytes starting at address &H6000.
            rom_ram_put_string(Address6000Data, &H6000, &H2000)

        End If
END_PROC:
    End Function

    ''' <summary>
    ''' Places a mapper 3 or mapper 87 image on the mapper-1 cartridge. It accepts the file only
    ''' after the bank-address and program-change checks, then writes two PRG banks, the CHR data
    ''' and a control block chosen by mapper number.
    ''' </summary>
    Private Function ＲＡＭ１＿３書込() As Integer
        Dim ret As Integer
        If CHRサイズ = 0 Then
            MsgBox("CHRサイズがゼロなので書込みできません")
            Return 1
        End If
        Call MemCopy(PRGデータ, WRKデータ, PRGサイズ)
        If 拡張コントローラ使用ボタン.Checked = True Then
            拡張コントローラ変更(WRKデータ, &H61E4)
        End If
        バンクアドレス変更Ｈ = &H61
        ret = バンクアドレス設定処理(フルファイル名)
        ' The checks below run only when バンクアドレス設定処理 returns 0. If it returns non-zero, the code
        ' goes straight on to NEXT1 without them.
        If ret <> 0 Then
        Else
            If マッパー番号 = 3 Then
                バンクアドレス変更Ｈ = &H61
                ret = Mapper3Data.CheckProgramChange()
                If ret = 0 Then GoTo NEXT1
            End If
            If マッパー番号 = 87 Then
                バンクアドレス変更Ｈ = &H61
                ret = Mapper87Checks.ProgramChangeCheck87()
                If ret = 0 Then GoTo NEXT1
            End If
            ' Reached only when the mapper 3 or mapper 87 check returned non-zero. Any other
            ' mapper number keeps ret = 0 and carries on.
            If ret <> 0 Then
                MsgBox("このファイルは対応していません")
                Return 1
            End If
        End If
NEXT1:
        ' A 16 KiB image is mirrored into the upper half, as in ＲＡＭ１＿０書込.
        If PRGサイズ = &H4000 Then
            Call MemCopy2(WRKデータ, 0, WRKデータ, &H4000, &H4000)
        End If
        プログレスＳＷ = 1
        タイマー初期設定(書込予想時間算出())
        LIST_MSG("マッパー１ＲＡＭカセットにマッパー３を書き込みます。")
        'バンク切り替え
        ＲＯＭバンク切替(&HA000 - 1, &H80, 3)
        ＲＯＭバンク切替(&HC000 - 1, &H80, 3)
        ＲＯＭバンク切替(&HE000 - 1, &H80, 3)
        ＲＯＭバンク切替(&H10000 - 1, &H80, 3)
        ＲＯＭマッパー１_バンク切替(&HA000 - 1, &HC, 3) '&HC
        ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
        ＲＯＭマッパー１_バンク切替(&HE000 - 1, 0, 3)
        ＲＯＭマッパー１_バンク切替(&H10000 - 1, 0, 3)
        'PRG消去
        ret = イレイズ書込(2 + 8, 15, ListView1)
        If ret <> 0 Then Return 1
        'CHR消去
        ret = イレイズ書込(4 + 8, 15, ListView1)
        If ret <> 0 Then Return 1
        'PRG書込み
        LIST_MSG("PRG書込み開始")
        max_bnk_no = FROM_PRGサイズ \ &H4000
        Dim ptr, prg_cnt As Integer
        prg_cnt = 0
        ptr = 0
        ' Runs for ptr 0 and 1 only, so exactly two 16 KiB banks are written, whatever FROM_PRGサイズ
        ' is.
        Do
            ＲＯＭマッパー１_バンク切替(&HFFFF, ptr, 3)
            ret = カセット書込(WRKデータ, prg_cnt, &H4000, 10, 15)
            If ret <> 0 Then Return 1
            prg_cnt += &H4000
            ret = LIST_MSG("PRG-書込みサイズ : 0x" + Hex(prg_cnt))
            If ret <> 0 Then Return 1
            ptr += 1
        Loop Until ptr > 1
        LIST_MSG("PRG書込み完了")
        LIST_MSG("CHR-書込み開始  サイズ:" + Hex(CHRサイズ))

        ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
        prg_cnt = 0
        ' The bank value steps by 2 for each 8 KiB block. A 32 KiB CHR gives 4 × 2 − 1 = 7, so the
        ' values are 0, 2, 4 and 6.
        For ptr = 0 To (CHRサイズ \ &H2000) * 2 - 1 Step 2
            ＲＯＭマッパー１_バンク切替(&HC000 - 1, ptr, 3)
            ret = カセット書込(CHRデータ, prg_cnt, &H2000, 12, 15)
            If ret <> 0 Then Return 1
            prg_cnt += &H2000
            ret = LIST_MSG("CHR-書込みサイズ : 0x" + Hex(prg_cnt))
            If ret <> 0 Then Return 1
        Next

        LIST_MSG("CHR書込み完了")
        Call MemSet(TMPデータ, 0, &H4000)
        ' Any mapper number other than 3 takes the R1_087 block.
        If マッパー番号 = 3 Then
            ret = ロードＦＬＤ("R1_003", FieldDefinitions.R1_003)
            Call MemCopy2(FieldDefinitions.R1_003, 0, Address6000Data, 0, FieldDefinitions.R1_003.Length)
        Else
            ret = ロードＦＬＤ("R1_087", FieldDefinitions.R1_087)
            Call MemCopy2(FieldDefinitions.R1_087, 0, Address6000Data, 0, FieldDefinitions.R1_087.Length)
        End If
        ' Same bit-0 inversion of header byte 6 as above, which gives 2 or 3.
        Address6000Data(6) = 2 Or ((NESヘダー(6) And 1) + 1 And 1)
        Call MemCopy2(Address6000Data, 0, TMPデータ, &H2000, &H2000)
        ret = ロードＦＬＤ("R1_MHDR", FieldDefinitions.R1_MHDR)
        Call MemCopy2(FieldDefinitions.R1_MHDR, 0, TMPデータ, &H3F00, &H100)
        ret = ロードＦＬＤ("R1_MEMRY", FieldDefinitions.R1_MEMRY)
        Call MemCopy2(FieldDefinitions.R1_MEMRY, 0, TMPデータ, &H3D00, &H200)
        ＲＯＭマッパー１_バンク切替(&HFFFF, FROM_PRGサイズ \ &H4000 - 1, 3)
        ' Written to the chip's last bank, just as in ＲＡＭ１＿０書込.
        ret = カセット書込(TMPデータ, &H0, &H4000, 10, 15)
        If ret <> 0 Then Return 1
        LIST_MSG("PRG書込み完了")
        信号線値 = 8 + 3
        max_bnk_no = FROM_PRGサイズ \ &H4000
        '$E000 - 0ffff verify
        prg_cnt = 0
        ＲＯＭマッパー１_バンク切替(&HFFFF, 0, 3)
        アドレス設定(&H8000)
        データ読取(読取データ, &H4000)
        ret = MemComp(読取データ, 0, WRKデータ, &H0, &H4000)
        If ret <> 0 Then
            LIST_MSG("PRG 書込内容と読取内容が一致しません")
        End If
        ＲＯＭマッパー１_バンク切替(&HFFFF, 1, 3)
        アドレス設定(&H8000)
        データ読取(読取データ, &H4000)
        ret = MemComp(読取データ, 0, WRKデータ, &H4000, &H4000)
        If ret <> 0 Then
            LIST_MSG("PRG 書込内容と読取内容が一致しません")
        End If
        '  $8000 - 0dfff verify

        信号線値 = 8 + 5
        max_bnk_no = CHRサイズ \ &H1000
        ＲＯＭマッパー１_バンク切替(&HC000 - 1, 0, 3)
        prg_cnt = 0
        ' prg_cnt is reset first, so the CHR read-back goes through the same offsets and bank
        ' values as the write loop.
        For ptr = 0 To (CHRサイズ \ &H2000) * 2 - 1 Step 2
            ＲＯＭマッパー１_バンク切替(&HC000 - 1, ptr, 3)
            アドレス設定(&H0)
            データ読取(読取データ, &H2000)
            ret = MemComp(読取データ, 0, CHRデータ, prg_cnt, &H2000)
            If ret <> 0 Then
                LIST_MSG("CHR 書込内容と読取内容が一致しません")
            End If
            prg_cnt += &H2000
        Next

        信号線値 = 8 + 3
        '$E000 - 0ffff verify
        ＲＯＭマッパー１_バンク切替(&HFFFF, FROM_PRGサイズ \ &H4000 - 1, 3)
        アドレス設定(&H8000)
        データ読取(読取データ, &H4000)
        ' The last bank is compared with the whole of TMPデータ, zero-filled gaps included.
        ret = MemComp(読取データ, 0, TMPデータ, &H0, &H4000)
        If ret <> 0 Then
            LIST_MSG("RAM 書込内容と読取内容が一致しません")
        End If
        ＲＯＭマッパー１_バンク切替(&HA000 - 1, &HC, 3)
    End Function
End Class
