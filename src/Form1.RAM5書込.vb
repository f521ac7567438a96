' Writes the cartridge image held in PRGデータ and CHRデータ to a flash-memory cassette through
' bank-register writes, in two variants. Each variant programs the same six-register setup, erases
' the PRG area (mode argument 3) and, when both image and chip have CHR, the CHR area (mode
' argument 12). It then writes 8 KiB blocks with カセット書込 and finally reads every block back with
' データ読取 and compares it with the source. ＲＡＭ５＿Ｘ書込 also checks mapper support and writes a header
' block into the last PRG bank. ＲＡＭ５＿５書込 can patch the image for an extended controller and
' repeats a smaller image to fill the chip. Both share form-level state such as PRGサイズ, WRKデータ,
' 書込回数 and 信号線値, and return 1 when an erase, write or checked log call fails.
Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' -------------------------------------------------------------------------------------
    ' フラッシュメモリーカセット書込

    Private Function ＲＡＭ５＿Ｘ書込() As Integer
        ' Runs erase, PRG write, header write, CHR write and read-back verification in that order.
        ' Most hardware and log results land in codes, and a nonzero one aborts with return 1.
        ' Verification mismatches are only logged, and the function then ends with the Integer
        ' default of 0.
        Dim codes As Integer
        Dim tadr As Integer
        Dim CHRtop As Integer
        Dim n As Integer
        Dim str As String
        ' When the chip has no CHR area, only mappers 0 and 2 are accepted; for mapper 0 the CHR
        ' data is later stored in a PRG bank instead.
        If FROM_CHRサイズ = 0 Then
            If マッパー番号 <> 0 And マッパー番号 <> 2 Then
                MsgBox("このＲＡＭカセットにはこのマッパー番号の書き込みは出来ません")
                ＲＡＭ５＿Ｘ書込 = 1
                Exit Function
            End If
        End If
        ' n counts the chip's 8 KiB PRG banks and later places the header in the last one. For
        ' example, a 524288-byte chip gives n = 64, and the header goes to bank 63.
        n = FROM_PRGサイズ \ 8192
        プログレスＳＷ = 1
        タイマー初期設定(書込予想時間算出())
        ' ＰＲＧ書込みのためアドレス線３にする
        Call ＲＯＭバンク切替(20736, 3, 3)
        ' The same six-register setup is repeated before every erase, write and verify phase, so
        ' each phase starts from the same register state. Register 20756 is the one the loops
        ' below use to choose the PRG bank.
        Call ＲＯＭバンク切替(20740, 3, 3)        '0000：８０００ーＢＦＦＦ　スロットマスク
        Call ＲＯＭバンク切替(20996, 0, 3)          ' A000:  &H5000
        Call ＲＯＭバンク切替(20737, 0, 3)    '1000:
        Call ＲＯＭバンク切替(20756, 0, 3)    ' よどみ 4000
        Call ＲＯＭバンク切替(20775, 0, 3)   ' CHR
        ' The PRG erase runs with register 20756 at 128. Its mode argument 3 matches the one
        ' passed to カセット書込 for PRG blocks, while CHR uses 12.
        Call ＲＯＭバンク切替(20756, 128, 3)
        codes = イレイズ書込(3, 15, ListView1)
        If codes <> 0 Then
            ＲＡＭ５＿Ｘ書込 = 1
            Exit Function
        End If

        ' Chips larger than 524288 bytes need a second erase after setting the bank register to
        ' 255.
        If FROM_PRGサイズ > 524288 Then
            ' 下位ＰＲＧのイレイズ
            Call ＲＯＭバンク切替(20756, 255, 3)
            codes = イレイズ書込(3, 15, ListView1)
            If codes <> 0 Then
                ＲＡＭ５＿Ｘ書込 = 1
                Exit Function
            End If
        End If

        ' CHR is erased only when both the image and the chip have a CHR area.
        If CHRサイズ <> 0 And FROM_CHRサイズ <> 0 Then
            '  アドレス線１

            Call ＲＯＭバンク切替(20736, 3, 3)
            Call ＲＯＭバンク切替(20740, 3, 3)
            Call ＲＯＭバンク切替(20996, 0, 3)
            Call ＲＯＭバンク切替(20737, 0, 3)
            Call ＲＯＭバンク切替(20756, 0, 3)
            Call ＲＯＭバンク切替(20775, 0, 3)
            codes = イレイズ書込(12, 15, ListView1)
            If codes <> 0 Then
                ＲＡＭ５＿Ｘ書込 = 1
                Exit Function
            End If
            If FROM_CHRサイズ > 524288 Then
                ' 下位ＣＨＲのイレイズ
                Call ＲＯＭバンク切替(20775, 255, 3)
                codes = イレイズ書込(12, 15, ListView1)
                If codes <> 0 Then
                    ＲＡＭ５＿Ｘ書込 = 1
                    Exit Function
                End If
            End If
        End If

        '=======================================================================
        '================  PROGRAMの書き込み =====================================

        全書込回数 = PRGサイズ \ 8192
        Call LIST_MSG("PRG-書込み開始  全書込回数:" & 全書込回数)
        ' Writes and verification read WRKデータ, which is loaded here from PRGデータ for PRGサイズ bytes.
        Call MemCopy(PRGデータ, WRKデータ, PRGサイズ)

        ' Only mappers 2, 3, 66, 87 and 75 get a program-change check. Each first sets バンクアドレス変更Ｈ
        ' to a high address byte: &H6800 \ 256 = &H68, or &H64 for mapper 75. Any other mapper
        ' keeps codes at 0 from the successful erase and passes.
        If マッパー番号 = 2 Then
            バンクアドレス変更Ｈ = (&H6800 \ 256)
            codes = Mapper2.マッパー２_プログラム変更チェック()
        End If

        If マッパー番号 = 3 Then
            バンクアドレス変更Ｈ = (&H6800 \ 256)
            codes = Mapper3Data.CheckProgramChange()
        End If

        If マッパー番号 = 66 Then
            バンクアドレス変更Ｈ = (&H6800 \ 256)
            codes = Mapper66Checks.CheckProgramChange()
        End If

        If マッパー番号 = 87 Then
            バンクアドレス変更Ｈ = (&H6800 \ 256)
            codes = Mapper87Checks.ProgramChangeCheck87()
        End If

        If マッパー番号 = 75 Then
            バンクアドレス変更Ｈ = &H6400 \ 256
            codes = Mapper75Integrity.CheckMapper75ProgramChange()
        End If
        ' A nonzero result from the selected check rejects the file before any block is written.
        If codes <> 0 Then
            MsgBox("このファイルは対応していません")
            ＲＡＭ５＿Ｘ書込 = 1
            Exit Function
        End If

        tadr = 0
        書込回数 = 0
        ' Every mapper except 2 skips 8 KiB blocks identical to FFデータ, which the erased chip
        ' already holds; mapper 2 writes every block.
        If マッパー番号 <> 2 Then
            ' A 16 KiB image is mirrored into the upper half and PRGサイズ becomes 32768. As a
            ' result, four blocks are processed here and the verification pass later compares all
            ' 32 KiB.
            If PRGサイズ = 16384 Then
                Call MemCopy2(WRKデータ, 0, WRKデータ, &H4000, &H4000)
                PRGサイズ = &H8000
            End If
            For i As Integer = 0 To ((PRGサイズ \ 8192) - 1)
                ' MemComp returns 0 on a match, so a block equal to FFデータ only advances tadr and
                ' is not counted in 書込回数.
                codes = MemComp(WRKデータ, tadr, FFデータ, 0, 8192)
                If codes = 0 Then
                    tadr = tadr + 8192
                Else
                    ' Block i goes to bank i, written from CPU address &H8000; tadr keeps the
                    ' matching offset into WRKデータ.
                    Call ＲＯＭバンク切替(20756, i, 3)
                    Call アドレス設定(&H8000)
                    codes = カセット書込(WRKデータ, tadr, 8192, 3, 15)
                    If codes <> 0 Then
                        ＲＡＭ５＿Ｘ書込 = 1
                        Exit Function
                    End If
                    書込回数 = 書込回数 + 1
                    tadr = tadr + 8192
                    ' The log call's result is checked here, so a nonzero return from LIST_MSG
                    ' also stops the write with return 1.
                    codes = LIST_MSG("PRG-書込回数 :" & 書込回数 & "/" & 全書込回数)
                    If codes <> 0 Then
                        ＲＡＭ５＿Ｘ書込 = 1
                        Exit Function
                    End If
                End If
            Next i
            ' Mapper 0 without chip CHR stores the single 8 KiB CHR block in PRG bank 4, written
            ' with the PRG mode argument 3.
            If マッパー番号 = 0 And FROM_CHRサイズ = 0 Then
                Call ＲＯＭバンク切替(20756, 4, 3)
                codes = カセット書込(CHRデータ, 0, 8192, 3, 15)
                If codes <> 0 Then
                    ＲＡＭ５＿Ｘ書込 = 1
                    Exit Function
                End If
            End If

        Else
            'マッパー２の時


            For i As Integer = 0 To ((PRGサイズ \ 8192) - 1)
                ' The mapper 2 path writes each bank unconditionally and without the 16 KiB
                ' mirroring, so PRGサイズ keeps its loaded value.
                Call ＲＯＭバンク切替(20756, i, 3)
                Call アドレス設定(&H8000)
                codes = カセット書込(WRKデータ, tadr, 8192, 3, 15)
                If codes <> 0 Then
                    ＲＡＭ５＿Ｘ書込 = 1
                    Exit Function
                End If
                書込回数 = 書込回数 + 1
                tadr = tadr + 8192
                codes = LIST_MSG("PRG-書込回数 :" & 書込回数 & "/" & 全書込回数)
                If codes <> 0 Then
                    ＲＡＭ５＿Ｘ書込 = 1
                    Exit Function
                End If
            Next i
        End If
        '=======================================================================
        '================  PROGRAM Header の書き込み =====================================
        '（ディスプレイを変更する）
        codes = ロードＦＬＤ("R5_000", FieldDefinitions.R5_000)
        ' The header is assembled in Address6000Data. R5_000 fills all 8192 bytes, then R5_000X
        ' overwrites 256 bytes at &H800 and R5_MAP75 overwrites 1024 bytes at &H400.
        Call MemCopy2(FieldDefinitions.R5_000, 0, Address6000Data, 0, 8192)

        codes = ロードＦＬＤ("R5_000X", FieldDefinitions.R5_000X)
        Call MemCopy2(FieldDefinitions.R5_000X, 0, Address6000Data, &H800, 256)
        codes = ロードＦＬＤ("R5_MAP75", FieldDefinitions.R5_MAP75)
        Call MemCopy2(FieldDefinitions.R5_MAP75, 0, Address6000Data, &H400, 1024)  'MAP出力

        ' Bit 0 of NES header byte 6 is stored inverted: 1 gives (1 + 1) And 1 = 0, and 0 gives 1.
        Address6000Data(4) = ((NESヘダー(6) And &H1) + 1) And 1  ' ﾐﾗｰ反転フラグ
        Address6000Data(5) = マッパー番号          ' ﾏｯﾊﾟｰ番号
        ' Byte 6 is 1 when the chip has a CHR area and 0 when CHR is kept in PRG space.
        If FROM_CHRサイズ = 0 Then
            Address6000Data(6) = 0         ' CHR-CODE
        Else
            Address6000Data(6) = 1
        End If
        ' Byte 7 is the CHR block count minus one, e.g. CHRサイズ 32768 gives 3.
        Address6000Data(7) = (CHRサイズ \ 8192) - 1  ' 全書込回数   初期値８ Header分

        'HeaderとMAPデータの書込み
        Call ＲＯＭバンク切替(20756, n - 1, 3)
        ' The header block is written to the chip's last PRG bank, n - 1, selected just above.
        Call アドレス設定(&H8000)
        codes = カセット書込(Address6000Data, 0, 8192, 3, 15)
        If codes <> 0 Then
            ＲＡＭ５＿Ｘ書込 = 1
            Exit Function
        End If

        '=======================================================================
        codes = LIST_MSG("PRG書込み完了")
        If codes <> 0 Then
            ＲＡＭ５＿Ｘ書込 = 1
            Exit Function
        End If
        '=======================================================================
        '================  ＣＨＲの書き込み =====================================
        If FROM_CHRサイズ <> 0 Then
            全書込回数 = CHRサイズ \ 8192
            Call LIST_MSG("CHR-書込み開始  全書込回数:" & 全書込回数)
            tadr = 0
            CHRtop = 0
            書込回数 = 0
            For i As Integer = 0 To (CHRサイズ \ 8192) - 1
                ' Blocks identical to FFデータ are skipped, as in the PRG loop.
                codes = MemComp(CHRデータ, tadr, FFデータ, 0, 8192)
                If codes = 0 Then
                    tadr = tadr + 8192
                Else
                    ' Each CHR block selects bank i with bit 7 set on register 20775 (i Or &H80,
                    ' so 2 becomes 130) and is written with mode argument 12.
                    Call ＲＯＭバンク切替(20775, i Or &H80, 3)
                    codes = カセット書込(CHRデータ, tadr, 8192, 12, 15)  '（カセット書込のときの設定はここでする）
                    If codes <> 0 Then
                        ＲＡＭ５＿Ｘ書込 = 1
                        Exit Function
                    End If
                    tadr = tadr + 8192
                    CHRtop = CHRtop + 8192
                    書込回数 = 書込回数 + 1
                    codes = LIST_MSG("CHR-書込回数 :" & 書込回数 & "/" & 全書込回数)
                    If codes <> 0 Then
                        ＲＡＭ５＿Ｘ書込 = 1
                        Exit Function
                    End If
                End If
            Next i
            Call LIST_MSG("CHR書込み完了")
        End If
        '=======================================================================
        '================  書き込みの確認 =====================================
        Call ＲＯＭバンク切替(20736, 3, 3)
        Call ＲＯＭバンク切替(20740, 3, 3)
        Call ＲＯＭバンク切替(20996, 0, 3)     '  A000:
        Call ＲＯＭバンク切替(20737, 0, 3)
        Call ＲＯＭバンク切替(20756, 0, 3)  ' 2000:
        Call ＲＯＭバンク切替(20775, 0, 3)      'CHR
        信号線値 = 11
        tadr = 0
        tadr = 0
        ' Each block is read back and compared with WRKデータ. A mismatch is logged with the hex
        ' offset, so the third block logs 4000, but it does not change the result.
        For i As Integer = 0 To ((PRGサイズ \ 8192) - 1)  ' 全ROMの比較
            ' Read-back selects bank i Or &H80 and address &H8000; 信号線値 is set to 11 before the
            ' PRG pass and 13 before the CHR pass.
            Call ＲＯＭバンク切替(20756, i Or &H80, 3)
            Call アドレス設定(&H8000)
            Call データ読取(読取データ, 8192)
            codes = MemComp(読取データ, 0, WRKデータ, tadr, 8192)
            If codes <> 0 Then
                Call LIST_MSG("PRG 書込内容と読取内容が一致しません " & Hex(tadr))
            End If
            tadr = tadr + 8192
        Next i
        If FROM_CHRサイズ <> 0 Then
            信号線値 = 13
            tadr = 0
            For i As Integer = 0 To ((CHRサイズ \ 8192) - 1)  ' 全ROMの比較
                Call ＲＯＭバンク切替(20775, i Or &H80, 3)
                ' CHR blocks are read from address &H0000 rather than &H8000.
                Call アドレス設定(&H0)
                Call データ読取(読取データ, 8192)
                codes = MemComp(読取データ, 0, CHRデータ, tadr, 8192)
                If codes <> 0 Then
                    Call LIST_MSG("CHR 書込内容と読取内容が一致しません " & Hex(tadr))
                End If
                tadr = tadr + 8192
            Next i
        End If

        ' This final register write runs after verification whether or not any mismatch was
        ' logged.
        Call ＲＯＭバンク切替(20755, 4, 3)    ' 画面表示
    End Function

    Private Function ＲＡＭ５＿５書込() As Integer
        ' Performs the same erase, write and verify cycle without mapper checks or a header, with
        ' each phase gated by PrgSkip and ChrSkip. It returns 0 at the end and also when the SVX
        ' step stops early, and 1 on a failed erase, write or checked log call.
        Dim CodeStr(64) As Byte
        Dim oldStr(64) As Byte
        Dim codes As Integer
        Dim waddr As Integer
        Dim tadr As Integer

        プログレスＳＷ = 1
        タイマー初期設定(書込予想時間算出())
        Call MemCopy(PRGデータ, WRKデータ, PRGサイズ)

        ' In SVX mode the image comes from SVXファイル読取 on フルファイル名. A nonzero result, or オープンＳＷ other
        ' than 1, leaves the function before any erase.
        If SVXモード.Checked = True Then
            ' ＳＶＸファイルの検索
            codes = SVXファイル読取(フルファイル名)
            If codes = 0 Then
                If オープンＳＷ <> 1 Then
                    Exit Function
                End If
            Else
                Exit Function
            End If
            '▼▼▼ 拡張コントローラ変更 ▼▼▼

        Else

            ' The extended-controller patch works on WRKデータ. The command-search result is passed
            ' to ＲＡＭ_空サーチ with an 8192 block size, and a returned position of 0 means no free
            ' space, so the patch is skipped with a message.
            If 拡張コントローラ使用ボタン.Checked = True Then
                '拡張コントローラが使えるコマンドの検出
                codes = 拡張コントローラ命令検索(WRKデータ, PRGサイズ)
                ファイル空アドレス位置 = ＲＡＭ_空サーチ(WRKデータ, PRGサイズ, 8192, codes)
                ' 計算した位置に書き込み
                If ファイル空アドレス位置 = 0 Then
                    Call LIST_MSG("*** 空メモリーが無いので拡張コントローラ使用は出来ません")
                Else
                    Call 拡張コントローラ変更２(WRKデータ, ファイル空アドレス位置)
                End If
                '△△△   全面書込みの時は、拡張コントローラ変更が出来ない 　 △△△
            End If
        End If

        '=======================================================================
        '================  初期設定 =====================================

        If PrgSkip = 0 Then
            信号線値 = 11
            ' The erase sequence matches ＲＡＭ５＿Ｘ書込: setup registers, then bank register 128, plus a
            ' second erase at 255 for chips over 524288 bytes.
            Call ＲＯＭバンク切替(20736, 3, 3)
            Call ＲＯＭバンク切替(20740, 3, 3)
            Call ＲＯＭバンク切替(20996, 0, 3)
            Call ＲＯＭバンク切替(20737, 0, 3)
            Call ＲＯＭバンク切替(20756, 0, 3)
            Call ＲＯＭバンク切替(20775, 0, 3)
            Call ＲＯＭバンク切替(20756, 128, 3)
            codes = イレイズ書込(3, 15, ListView1)
            If codes <> 0 Then
                ＲＡＭ５＿５書込 = 1
                Exit Function
            End If
            If FROM_PRGサイズ > 524288 Then
                ' 下位ＰＲＧのイレイズ
                Call ＲＯＭバンク切替(20756, 255, 3)
                codes = イレイズ書込(3, 15, ListView1)
                If codes <> 0 Then
                    ＲＡＭ５＿５書込 = 1
                    Exit Function
                End If
            End If
        End If

        ' CHRをイレイズし、書込みチェックを行う
        If ChrSkip = 0 Then
            If CHRサイズ <> 0 And FROM_CHRサイズ <> 0 Then
                信号線値 = 13
                Call ＲＯＭバンク切替(20736, 3, 3)
                Call ＲＯＭバンク切替(20740, 3, 3)
                Call ＲＯＭバンク切替(20996, 0, 3)
                Call ＲＯＭバンク切替(20737, 0, 3)
                Call ＲＯＭバンク切替(20756, 0, 3)
                Call ＲＯＭバンク切替(20775, 0, 3)
                codes = イレイズ書込(12, 15, ListView1)
                If codes <> 0 Then
                    ＲＡＭ５＿５書込 = 1
                    Exit Function
                End If
                If FROM_CHRサイズ > 524288 Then
                    ' 下位ＣＨＲのイレイズ
                    Call ＲＯＭバンク切替(20775, 255, 3)
                    codes = イレイズ書込(12, 15, ListView1)
                    If codes <> 0 Then
                        ＲＡＭ５＿５書込 = 1
                        Exit Function
                    End If
                End If
            ElseIf PrgSkip = 0 Then
                信号線値 = 11
                'PRG ROMイレイズの確認
                ' 全ＲＯＭを読込み、FFになるまで読み直す
                For b As Integer = 0 To 4
                    ' When no CHR erase is needed but PRG was erased, banks 0 to 4 are re-read
                    ' until each matches FFデータ. The write therefore waits here until the erased
                    ' content appears; the loop has no other exit.
                    Do
                        Call ＲＯＭバンク切替(20756, b Or &H80, 3)
                        Call アドレス設定(&H8000)
                        Call データ読取(読取データ, 8192)                 ' 8K Byte の読込み
                        codes = MemComp(読取データ, 0, FFデータ, 0, 8192)
                    Loop While codes <> 0
                Next
            End If
        End If
        If PrgSkip = 0 Then       ' ｢CHR領域は必要ない｣で PRGの書き込みは必要なの時
            '=======================================================================
            '================  PROGRAMの書き込み =====================================
            信号線値 = 11
            Call ＲＯＭバンク切替(20736, 3, 3)
            Call ＲＯＭバンク切替(20740, 3, 3)
            Call ＲＯＭバンク切替(20996, 0, 3)     '  A000:  &H5000
            Call ＲＯＭバンク切替(20737, 0, 3)
            Call ＲＯＭバンク切替(20756, 0, 3)  ' 2000: よどみ 4000
            Call ＲＯＭバンク切替(20775, 0, 3)      'CHR
            旧アドレス1 = PRGデータ(PRGサイズ - 4) ' ゲーム始動データ
            旧アドレス2 = PRGデータ(PRGサイズ - 3)
            ' Before this, the two bytes at PRGサイズ - 4 and PRGサイズ - 3 of PRGデータ are saved into
            ' 旧アドレス1 and 旧アドレス2.
            If フル書込モード.Checked = True Or SVXモード.Checked = True Then
                max_rom_no = FROM_PRGサイズ \ 8192
            Else
                max_rom_no = PRGサイズ \ 8192
            End If

            ' The block count comes from the chip size, e.g. FROM_PRGサイズ 524288 gives 64 blocks.
            max_rom_no = FROM_PRGサイズ \ 8192
            全書込回数 = max_rom_no
            Call LIST_MSG("PRG-書込み開始  全書込回数:" & 全書込回数)
            waddr = 0
            tadr = 0
            書込回数 = 0
            ' Blocks come from WRKデータ at waddr, which wraps to 0 after a write that reaches
            ' PRGサイズ, so a smaller image repeats across the chip. For example, a 131072-byte image
            ' (16 blocks) is written four times into 64 banks.
            For i As Integer = 0 To max_rom_no - 1
                ' A block equal to FFデータ is skipped but still counted in 書込回数.
                codes = MemComp(WRKデータ, waddr, FFデータ, 0, 8192)
                'PRG最終は、書き込むべきデータで必ず FFは無い筈
                If codes = 0 Then
                    waddr = waddr + 8192
                    tadr = tadr + 8192
                    書込回数 = 書込回数 + 1
                Else
                    ' Writes select bank i Or &H80 on register 20756 with no アドレス設定 call, unlike
                    ' ＲＡＭ５＿Ｘ書込.
                    Call ＲＯＭバンク切替(20756, i Or &H80, 3)
                    codes = カセット書込(WRKデータ, waddr, 8192, 3, 15)
                    If codes <> 0 Then
                        ＲＡＭ５＿５書込 = 1
                        Exit Function
                    End If
                    waddr = waddr + 8192
                    tadr = tadr + 8192
                    書込回数 = 書込回数 + 1
                    If waddr = PRGサイズ Then
                        waddr = 0
                    End If
                    codes = LIST_MSG("PRG-書込回数 :" & 書込回数 & "/" & 全書込回数)
                    If codes <> 0 Then
                        ＲＡＭ５＿５書込 = 1
                        Exit Function
                    End If
                End If
            Next i
            Call LIST_MSG("PRG書込み完了")
        End If
        '=======================================================================
        '================  ＣＨＲの書き込み =====================================

        If ChrSkip = 0 Then

            If CHRサイズ <> 0 And FROM_CHRサイズ <> 0 Then

                信号線値 = 13
                Call ＲＯＭバンク切替(20736, 3, 3)
                Call ＲＯＭバンク切替(20740, 3, 3)
                Call ＲＯＭバンク切替(20996, 0, 3)     '  A000:  &H5000
                Call ＲＯＭバンク切替(20737, 0, 3)
                Call ＲＯＭバンク切替(20756, 0, 3)  ' 2000: よどみ 4000
                Call ＲＯＭバンク切替(20775, 0, 3)
                If フル書込モード.Checked = True Or SVXモード.Checked = True Then
                    max_rom_no = FROM_CHRサイズ \ 8192
                Else
                    max_rom_no = CHRサイズ \ 8192
                End If

                max_rom_no = FROM_CHRサイズ \ 8192
                全書込回数 = max_rom_no
                Call LIST_MSG("CHR-書込み開始  全書込回数:" & 全書込回数)
                waddr = 0
                tadr = 0
                書込回数 = 0
                ' CHR follows the same repeat-to-fill scheme against CHRサイズ. Here waddr wraps in
                ' both branches, the bank is plain i on register 20775, and the mode argument is
                ' 12.
                For i As Integer = 0 To max_rom_no - 1
                    codes = MemComp(CHRデータ, waddr, FFデータ, 0, 8192)
                    If codes = 0 Then
                        waddr = waddr + 8192
                        tadr = tadr + 8192
                        If waddr = CHRサイズ Then
                            waddr = 0
                        End If
                    Else
                        Call ＲＯＭバンク切替(20775, i, 3)
                        codes = カセット書込(CHRデータ, waddr, 8192, 12, 15)
                        If codes <> 0 Then
                            ＲＡＭ５＿５書込 = 1
                            Exit Function
                        End If
                        waddr = waddr + 8192
                        tadr = tadr + 8192
                        書込回数 = 書込回数 + 1
                        If waddr = CHRサイズ Then
                            waddr = 0
                        End If
                        codes = LIST_MSG("CHR-書込回数 :" & 書込回数 & "/" & 全書込回数)
                        If codes <> 0 Then
                            ＲＡＭ５＿５書込 = 1
                            Exit Function
                        End If
                    End If
                Next i
                Call LIST_MSG("CHR書込み完了")
            End If
        End If

        '=======================================================================
        ' 逆アセンブルしないで、書き込みの確認

        If PrgSkip = 0 Then
            信号線値 = 11
            Call ＲＯＭバンク切替(20736, 3, 3)
            Call ＲＯＭバンク切替(20740, 3, 3)
            Call ＲＯＭバンク切替(20996, 0, 3)     '  A000:  &H5000
            Call ＲＯＭバンク切替(20737, 0, 3)
            Call ＲＯＭバンク切替(20756, 0, 3)  ' 2000: よどみ 4000
            Call ＲＯＭバンク切替(20775, 0, 3)      'CHR
            waddr = 0
            tadr = 0
            信号線値 = 11
            If フル書込モード_SW = True Then
                max_rom_no = FROM_PRGサイズ \ 8192
            Else
                max_rom_no = PRGサイズ \ 8192
            End If

            max_rom_no = FROM_PRGサイズ \ 8192
            ' PRG verification walks every chip bank and compares it against WRKデータ with the same
            ' wraparound, so the repeated copies are checked too. A mismatch logs the 1-based bank
            ' number and is not treated as failure.
            For i As Integer = 0 To max_rom_no - 1
                Call ＲＯＭバンク切替(20756, i Or &H80, 3)
                Call アドレス設定(&H8000)
                Call データ読取(読取データ, 8192) ' 8K Byte の読込み
                codes = MemComp(読取データ, 0, WRKデータ, waddr, 8192)

                If codes <> 0 Then
                    Call LIST_MSG("PRG 書込内容と読取内容が一致しません " & i + 1)
                End If
                waddr = waddr + 8192
                tadr = tadr + 8192
                If waddr = PRGサイズ Then
                    waddr = 0
                End If
            Next i
        End If
        If ChrSkip = 0 Then
            '=======================================================================
            '================  ＣＨＲの書込みの確認 ================================
            If CHRサイズ <> 0 And FROM_CHRサイズ <> 0 Then
                信号線値 = 13
                Call ＲＯＭバンク切替(20736, 3, 3)
                Call ＲＯＭバンク切替(20740, 3, 3)
                Call ＲＯＭバンク切替(20996, 0, 3)     '  A000:  &H5000
                Call ＲＯＭバンク切替(20737, 0, 3)
                Call ＲＯＭバンク切替(20756, 0, 3)  ' 2000: よどみ 4000
                Call ＲＯＭバンク切替(20775, 0, 3)      'CHR
                信号線値 = 13
                waddr = 0
                tadr = 0
                If フル書込モード_SW = True Then
                    max_rom_no = FROM_PRGサイズ \ 8192
                Else
                    max_rom_no = PRGサイズ \ 8192
                End If

                max_rom_no = FROM_PRGサイズ \ 8192
                ' CHR verification covers only the first CHRサイズ \ 8192 banks, selected with plain
                ' i and read from address &H0000, and wraps waddr at CHRサイズ.
                For i As Integer = 0 To (CHRサイズ \ 8192) - 1
                    Call ＲＯＭバンク切替(20775, i, 3)
                    Call アドレス設定(&H0)
                    Call データ読取(読取データ, 8192) ' 8K Byte の読込み
                    codes = MemComp(読取データ, 0, CHRデータ, waddr, 8192)
                    If codes <> 0 Then
                        Call LIST_MSG("CHR 書込内容と読取内容が一致しません " & i + 1)
                    End If
                    waddr = waddr + 8192
                    tadr = tadr + 8192
                    If waddr = CHRサイズ Then
                        waddr = 0
                    End If
                Next i
            End If
        End If

        ＲＡＭ５＿５書込 = 0
    End Function

End Class
