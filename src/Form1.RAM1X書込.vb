' Adds to the form the routines that copy an NES image into a RAM cartridge through the USB
' device, plus buttons that open dump views, clear the message list and request a stop. Each write
' routine follows the same order: set the bank registers, erase, write 16 KB banks with カセット書込,
' load a loader into the 8 KB Address6000Data buffer for $6000, set 信号線値 to 11, then select each
' bank again and read it back with データ読取 and MemComp. The routines share form-level buffers and
' state: PRGデータ, WRKデータ, TMPデータ, 読取データ, Address6000Data, 旧アドレス1/2, max_bnk_no and 信号線値. ＲＡＭ１Ｘ＿０書込
' needs CHR data, while ＲＡＭ１Ｘ＿１書込 and ＲＡＭ１Ｘ＿２書込 accept only images without CHR. Read-back
' mismatches are mostly only logged; a failed write or a nonzero LIST_MSG result stops the routine
' with a nonzero value.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a 32 KB PRG image into the banks selected by register values 2 and 3, a boot image
    ''' into bank &amp;HF and 16 KB of CHR into bank 0. It then puts the R1X_000 loader, with the
    ''' image's own reset vector, at $6000 and reads everything back.
    ''' </summary>
    Private Function ＲＡＭ１Ｘ＿０書込() As Integer
        'ＰＲＧ書込み

        'ＣＨＲの指定が無い場合は、書込中止

        'マッパー状態は
        'マッパー需要が不明なのでマッパー０状態である

        '最後にPRG１６Ｋのバンクを切り替えてリセットする。


        Dim Ret As Integer

        ' This check runs before any register or erase call, so an image without CHR leaves the
        ' cartridge untouched.
        If CHRサイズ = 0 Then
            'CHR指定が無い NESファイルは書込中止
            MsgBox("CHRサイズがゼロなので書込みできません")
            Return 1
        End If

        タイマー初期設定(書込予想時間算出())


        '０番目のＲＯＭカセットに横２の＆縦８のＲＡＭカセット１個を書込み状態にする
        ＲＯＭバンク切替(&H9FFF, &H80, &H3)
        ＲＯＭバンク切替(&HBFFF, &H80, &H3)
        ＲＯＭバンク切替(&HDFFF, &H80, &H3)
        ＲＯＭバンク切替(&HFFFF, &H80, &H3)
        'マッパー0バンク切替
        ＲＯＭマッパー１_バンク切替(&H9FFF, &HE, &H3)
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, &H3)

        'イレイズ書込
        Ret = イレイズ書込(10, 15, ListView1)
        If Ret <> 0 Then
            Return 1
        End If

        LIST_MSG("PRG書込み開始 書回数 3")
        'メモリーコピー
        MemCopy(PRGデータ, WRKデータ, &H8000)
        If 拡張コントローラ使用ボタン.Checked Then
            拡張コントローラ変更(WRKデータ, &H61E4)
        End If
        ' A 16 KB image is mirrored into the upper half, so both written banks carry the same
        ' code; bytes 0-&H3FFF are copied to &H4000-&H7FFF.
        If PRGサイズ = &H4000 Then
            MemCopy2(WRKデータ, 0, WRKデータ, &H4000, &H4000)
        End If
        旧アドレス1 = PRGデータ(&H7FFC)
        旧アドレス2 = PRGデータ(&H7FFD)
        ' Offsets &H7FFC/&H7FFD of a 32 KB image are the 6502 reset vector at $FFFC. Low &H01 and
        ' high &H60 make it $6001, so reset enters the cartridge RAM loader. The original two
        ' bytes were saved just above.
        WRKデータ(&H7FFC) = &H1
        WRKデータ(&H7FFD) = &H60
        'マッパー0バンク切替
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H2, &H3)
        ' The lower 16 KB goes to the bank selected by value 2; the upper 16 KB goes to value 3
        ' below.
        Ret = カセット書込(WRKデータ, 0, &H4000, 10, 15)
        If Ret <> 0 Then
            Return 1
        End If
        ' A nonzero result from LIST_MSG also ends the write with 1, even after a successful bank
        ' write.
        Ret = LIST_MSG("PRG-書込み回数 1/3")
        If Ret <> 0 Then
            Return 1
        End If
        'マッパー0バンク切替
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H3, &H3)
        Ret = カセット書込(WRKデータ, &H4000, &H4000, 10, 15)
        If Ret <> 0 Then
            Return 1
        End If
        Ret = LIST_MSG("PRG-書込み回数 2/3")
        If Ret <> 0 Then
            Return 1
        End If
        ' Builds the bank &HF image: 16 KB of zeros with the 4 KB R1X_BOOT block in its last 4 KB
        ' (offset &H3000).
        MemSet(TMPデータ, 0, &H4000)
        Ret = ロードＦＬＤ("R1X_BOOT", FieldDefinitions.R1X_BOOT)
        MemCopy2(FieldDefinitions.R1X_BOOT, 0, TMPデータ, &H3000, &H1000)
        'マッパー0バンク切替
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, &H3)
        ' Byte 0 takes the same value, &HF, that was just written to the &HFFFF register.
        TMPデータ(0) = &HF
        Ret = カセット書込(TMPデータ, 0, &H4000, 10, 15)
        If Ret <> 0 Then
            Return 1
        End If
        Ret = LIST_MSG("PRG-書込み回数 3/3")
        If Ret <> 0 Then
            Return 1
        End If
        Ret = LIST_MSG("PRG書込み完了")
        If Ret <> 0 Then
            Return 1
        End If


        'マッパー0ＣＨＲバンク切替
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, &H3)
        ' Exactly &H4000 bytes of CHRデータ are written, whatever CHRサイズ is.
        Ret = カセット書込(CHRデータ, 0, &H4000, 10, 15)
        If Ret <> 0 Then
            Return 1
        End If
        Ret = LIST_MSG("CHR書込み完了")
        If Ret <> 0 Then
            ' Unlike the other exits, this one passes LIST_MSG's own value back instead of 1.
            Return Ret
        End If


        'ヘッダー書込
        MemSet(Address6000Data, 0, &H2000)
        ' The loader image fills Address6000Data from offset 0. Bytes 4-5 then receive the saved
        ' reset vector and byte 7 is set to 0.
        Ret = ロードＦＬＤ("R1X_000", FieldDefinitions.R1X_000)

        'ローダーの内容をセット
        MemCopy2(FieldDefinitions.R1X_000, 0, Address6000Data, 0, FieldDefinitions.R1X_000.Length)
        '旧プログラムのジャンプ先をセットする
        Address6000Data(4) = 旧アドレス1
        ' Byte 6 below parses as 2 Or ((((hdr And 1) + 1)) And 1) because And binds tighter than
        ' Or. Header byte 6 with bit 0 clear gives 3; bit 0 set gives 2.
        Address6000Data(5) = 旧アドレス2
        ' ０番目モードにする
        Address6000Data(6) = CByte(2 Or ((NESヘダー(6) And 1) + 1) And 1)
        '横２縦８サイズにする
        Address6000Data(7) = &H0

        'RAMカセットのＲＡМの内容をセットする
        rom_ram_put_string(Address6000Data, &H6000, &H2000)

        '前準備が終わったのでL6000に信号線をセット
        信号線値 = 11

        'マッパー0バンク切替
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H2, &H3)
        アドレス設定(&H8000)

        データ読取(読取データ, &H4000)
        ' A mismatch is only logged; the routine still returns 0.
        Ret = MemComp(読取データ, 0, WRKデータ, 0, &H4000)
        If Ret <> 0 Then
            LIST_MSG("PRG 書込内容と読取内容が一致しません")
        End If
        'マッパー0バンク切替
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H3, &H3)

        アドレス設定(&H8000)

        データ読取(読取データ, &H4000)
        Ret = MemComp(読取データ, 0, WRKデータ, &H4000, &H4000)

        If Ret <> 0 Then
            LIST_MSG("PRG 書込内容と読取内容が一致しません")
        End If

        信号線値 = 15
        アドレス設定(&H6000)

        データ読取(読取データ, 256)
        ' 信号線値 15 is set before reading $6000, and only the first 256 of the 8 KB loader bytes are
        ' compared.
        Ret = MemComp(読取データ, 0, Address6000Data, 0, 256)

        If Ret <> 0 Then
            LIST_MSG("RAM 書込内容と読取内容が一致しません")
        End If

        'マッパー0バンク切替
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, &H3)

        'マッパー0バンク切替
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, &H3)


        ' Logged verify mismatches do not change this result.
        Return 0

    End Function

    ''' <summary>
    ''' Writes a CHR-less image into consecutive 16 KB banks. The bank count depends on full mode
    ''' and the cartridge size. Small images are then copied again into the top bank(s), the banks
    ''' are read back, and the optional extended-controller loader is sent to $6000.
    ''' </summary>
    Private Function ＲＡＭ１Ｘ＿１書込() As Integer


        'ＰＲＧ書込み

        Dim i As Integer
        Dim adr As Integer
        Dim ck As Integer
        Dim Ret As Integer

        ' The empty Then branch means only images with CHRサイズ = 0 continue.
        If CHRサイズ = 0 Then
        Else
            'CHR指定が無い NESファイル　以外は書込中止
            MsgBox("CHRサイズがゼロでないので書込みできません")
            Return 1
        End If
        ' FROM_PRGサイズ is the cartridge capacity here; an image larger than it is refused before
        ' anything is erased.
        If PRGサイズ > FROM_PRGサイズ Then
            MsgBox("ＲＡＭカセットのＲＡＭ容量がＮＥＳファイルのＰＲＧサイズより小さいので書き込みは中止します")
            Return 1
        End If
        'フル書込みならフル書き込みモードにする
        '全書込みの場合、フルモードで行うと書き込み速度が遅くなった上に、GOT68000ROMでは４ＭＢモードは正常に動作しない
        'から、一遍ＲＯＭを消去してから書き込みする必要性が無い限りは、フルモードはやめる

        If フル書込モード_SW = True Then
            フルモード = 1
        Else
            フルモード = 0
        End If
        'プログレスバーをセット
        プログレスＳＷ = 1
        タイマー初期設定(書込予想時間算出())
        'マッパー１初期状態セット
        ＲＯＭバンク切替(&H9FFF, &H80, &H3)
        ＲＯＭバンク切替(&HBFFF, &H80, &H3)
        ＲＯＭバンク切替(&HDFFF, &H80, &H3)
        ＲＯＭバンク切替(&HFFFF, &H80, &H3)
        ＲＯＭマッパー１_バンク切替(&H9FFF, &H1C, &H3)
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, &H3)

        'イレイズ書込
        Ret = イレイズ書込(10, 15, ListView1)
        If Ret <> 0 Then
            Return 1
        End If

        'PRG書込み長さ
        adr = 0
        ck = 0

        ' Bank counts: full mode on a 256 KB cartridge gives 16. A 512 KB cartridge with a 128 KB
        ' image gives 128K*2\16K = 16, so the image is written twice. Otherwise a 64 KB image
        ' gives 4.
        If フルモード = 1 Then
            max_bnk_no = FROM_PRGサイズ \ &H4000 ' 実際（書き込む予定の容量）の容量のバンク数
        ElseIf FROM_PRGサイズ = 512 * 1024 And PRGサイズ = 128 * 1024 Then
            max_bnk_no = PRGサイズ * 2 \ &H4000 ' 実際（書き込む予定の容量）の容量のバンク数
        Else
            max_bnk_no = PRGサイズ \ &H4000 ' 実際（書き込む予定の容量）の容量のバンク数
        End If
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, &H3)
        Ret = LIST_MSG("PRG-書込み開始 全書込回数 : " & max_bnk_no)
        If Ret <> 0 Then
            Return 1
        End If
        '拡張コントローラセット
        If 拡張コントローラ使用ボタン.Checked Then
            拡張コントローラ変更(PRGデータ, &H61E4)
        End If

        ' From bank 16 on, the &HBFFF and &HDFFF registers get (i \ 16) << 4 while &HFFFF gets i
        ' itself. For example, i = 20 sets &H10 and &H14.
        For i = 0 To max_bnk_no - 1
            If i >= 16 Then
                ＲＯＭマッパー１_バンク切替(&HBFFF, (i \ 16) << 4, &H3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, (i \ 16) << 4, &H3)
            End If
            ＲＯＭマッパー１_バンク切替(&HFFFF, i, &H3)


            Ret = カセット書込(PRGデータ, adr, &H4000, 10, 15)
            If Ret <> 0 Then
                Return 1
            End If
            adr = adr + &H4000
            ck = ck + &H4000
            ' adr wraps at PRGサイズ, so when there are more banks than the image holds, the image
            ' repeats. For example, 64 KB in full mode on 256 KB is written four times.
            If adr = PRGサイズ Then
                adr = 0
            End If
            Ret = LIST_MSG("PRG-書込回数 : " & i + 1 & "/" & max_bnk_no)
            If Ret <> 0 Then
                Return Ret
            End If

        Next i

        If フルモード = 0 Then

            ' Without full mode, a 256 KB cartridge holding at most 128 KB also gets the image's
            ' last 16 KB in bank &HF. For a 32 KB image that is offset &H4000.
            If FROM_PRGサイズ = 256 * 1024 And PRGサイズ <= 128 * 1024 Then
                'マッパー１バンク切替
                ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
                ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, &H3)
                Ret = カセット書込(PRGデータ, PRGサイズ - &H4000, &H4000, 10, 15)
                If Ret <> 0 Then
                    Return 1
                End If
                Ret = LIST_MSG("PRG-書込最終バンク")
                If Ret <> 0 Then
                    Return 1
                End If
            End If
            'カセット容量が５１２Ｋバイトで一部だけ書き込む場合は最後の バンクにプログラムを書き込む
            If FROM_PRGサイズ = 512 * 1024 And PRGサイズ <= 128 * 1024 Then
                'マッパー１バンク切替
                ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
                ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, &H3)
                Ret = カセット書込(PRGデータ, PRGサイズ - &H4000, &H4000, 10, 15)
                If Ret <> 0 Then
                    Return 1
                End If
                Ret = LIST_MSG("PRG-書込最終バンク1")
                If Ret <> 0 Then
                    Return 1
                End If

                'マッパー１バンク切替
                ＲＯＭマッパー１_バンク切替(&HBFFF, &H10, &H3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, &H10, &H3)
                ＲＯＭマッパー１_バンク切替(&HFFFF, &H1F, &H3)
                Ret = カセット書込(PRGデータ, PRGサイズ - &H4000, &H4000, 10, 15)
                If Ret <> 0 Then
                    Return 1
                End If
                Ret = LIST_MSG("PRG-書込最終バンク2")
                If Ret <> 0 Then
                    Return 1
                End If

            End If

        End If

        ' The result of LIST_MSG is not checked here.
        LIST_MSG("PRG-書込み完了")


        '書き込み状態の出力信号をセットする
        信号線値 = 11


        'ベリファイする
        adr = 0

        'マッパー１バンク切替
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, &H3)

        'ベリファイ用の最大バンク番号をセットする
        '読込み処理では書き込み長さが実装置の容量よりも小さい場合はその書込み長さでいい
        If フルモード = 1 Then
            max_bnk_no = FROM_PRGサイズ \ &H4000 ' 実際（書き込む予定の容量）の容量のバンク数
        Else
            max_bnk_no = PRGサイズ \ &H4000 ' 実際（書き込む予定の容量）の容量のバンク数
        End If
        'マッパー１バンク切替
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, &H3)

        For i = 0 To max_bnk_no - 1
            If i >= 16 Then
                ＲＯＭマッパー１_バンク切替(&HBFFF, (i \ 16) << 4, &H3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, (i \ 16) << 4, &H3)
            End If
            ＲＯＭマッパー１_バンク切替(&HFFFF, i, &H3)

            アドレス設定(&H8000)

            データ読取(読取データ, &H4000)
            ' Mismatches are logged with a 1-based bank number and do not stop the loop or change
            ' the result.
            Ret = MemComp(読取データ, 0, PRGデータ, adr, &H4000)

            If Ret <> 0 Then
                LIST_MSG("PRG 書込内容と読取内容が一致しません :" & i + 1)
            End If

            adr = adr + &H4000
            ck = ck + &H4000
            If adr = PRGサイズ Then
                adr = 0
            End If
        Next i

        ' TMPデータ is built in order: 8 KB of loader at &H2000, then R1_MHDR at &H3F00 and R1_MEMRY
        ' at &H3D00. The later copies replace the tail of the loader copy.
        If 拡張コントローラ使用ボタン.Checked Then

            'ローダーの内容をセット
            MemSet(TMPデータ, 0, &H4000)
            Ret = ロードＦＬＤ("R1_001", FieldDefinitions.R1_001)
            ' Ret, the value ロードＦＬＤ returned, is used as the number of bytes copied.
            MemCopy2(FieldDefinitions.R1_001, 0, Address6000Data, 0, Ret)
            ' The same mode byte as in ＲＡＭ１Ｘ＿０書込: 3 when bit 0 of header byte 6 is clear, 2 when
            ' set.
            Address6000Data(6) = CByte(2 Or ((NESヘダー(6) And 1) + 1) And 1)
            MemCopy2(Address6000Data, 0, TMPデータ, &H2000, &H2000)
            Ret = ロードＦＬＤ("R1_MHDR", FieldDefinitions.R1_MHDR)
            MemCopy2(FieldDefinitions.R1_MHDR, 0, TMPデータ, &H3F00, &H100)
            Ret = ロードＦＬＤ("R1_MEMRY", FieldDefinitions.R1_MEMRY)
            MemCopy2(FieldDefinitions.R1_MEMRY, 0, TMPデータ, &H3D00, &H200)

            'RAMカセットのＲＡМの内容をセットする
            rom_ram_put_string(Address6000Data, &H6000, &H2000)
        End If
    End Function


    ''' <summary>
    ''' Writes a program checked by Mapper2 into a mapper-1 RAM cartridge. Even banks get successive
    ''' 16 KB pieces and odd banks get the last 16 KB. It then builds the reset and loader data,
    ''' writes a boot bank only on 512 KB cartridges, verifies, and loads $6000.
    ''' </summary>
    Private Function ＲＡＭ１Ｘ＿２書込() As Integer


        'ＰＲＧ書込み　マッパー変換時



        Dim i As Integer
        Dim adr As Integer
        Dim ck As Integer
        Dim Ret As Integer

        If CHRサイズ = 0 Then
        Else
            'CHR指定が無い NESファイル　以外は書込中止
            MsgBox("CHRサイズがゼロでないので書込みできません")
            Return 1
        End If
        ' Patches go into WRKデータ, so PRGデータ keeps the original reset vector.
        MemCopy(PRGデータ, WRKデータ, PRGサイズ)
        バンクアドレス変更Ｈ = 98
        ' The Mapper2 compatibility check runs only when バンクアドレス設定処理 returns 0; a nonzero return
        ' skips the check and the write continues.
        Ret = バンクアドレス設定処理(フルファイル名)
        If Ret <> 0 Then
        Else
            Ret = Mapper2.マッパー２_プログラム変更チェック()
            If Ret <> 0 Then
                MsgBox("このファイルは対応していません")
                Return 1
            End If
        End If

        'プログレスバーで タイマー１００ミリ秒を使うためその他すべてのタイマーを設けない
        タイマー初期設定(&HF0)

        LIST_MSG("マッパー１ＲＡＭカセットにマッパー２を書き込みます。")

        '０番目のＲＯＭカセットに横２の＆縦８のＲＡＭカセット１個を書込み状態にする
        ＲＯＭバンク切替(&H9FFF, &H80, &H3)
        ＲＯＭバンク切替(&HBFFF, &H80, &H3)
        ＲＯＭバンク切替(&HDFFF, &H80, &H3)
        ＲＯＭバンク切替(&HFFFF, &H80, &H3)
        ＲＯＭマッパー１_バンク切替(&H9FFF, &HC, &H3)
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, &H3)

        Ret = イレイズ書込(10, 15, ListView1)
        If Ret <> 0 Then
            Return 1
        End If

        MemSet(Address6000Data, 0, &H2000)
        旧アドレス1 = PRGデータ(PRGサイズ - 4)
        旧アドレス2 = PRGデータ(PRGサイズ - 3)
        ' The vector lives in the last 4 bytes of the image; for 128 KB these are offsets
        ' &H1FFFC/&H1FFFD, set to $6001. Because every odd bank receives the last 16 KB, each
        ' carries this patched vector.
        WRKデータ(PRGサイズ - 4) = &H1
        WRKデータ(PRGサイズ - 3) = &H60
        ' Hex drops leading zeros, so high &H80 and low &H05 print as "805".
        LIST_MSG("***" & Hex(旧アドレス2) & Hex(旧アドレス1))


        LIST_MSG("PRG書込み開始 書込み回数: 16+1")

        '書込みは 同じＰＲＧが繰り返して書き込みされる
        max_bnk_no = FROM_PRGサイズ \ &H4000

        If 拡張コントローラ使用ボタン.Checked Then
            拡張コントローラ変更(WRKデータ, &H62E4)
        End If

        ' A 512 KB cartridge uses the same pairing in banks 16-31: the outer registers get &H10
        ' and &HFFFF gets i And &HF. For example, i = 16 gives 0 and i + 1 gives 1.
        If FROM_PRGサイズ <> &H80000 Then 'マッパー1ＲＡＭカセット書込みの場合
            adr = 0
            ck = 0
            ' Eight passes fill banks 0-15. Each even bank takes the next 16 KB of the image, and
            ' the odd bank after it always takes the last 16 KB of the image. adr restarts at 0 on
            ' reaching PRGサイズ, so a 64 KB image is written twice.
            For i = 0 To 14 Step 2

                'まず今の８７まで作成して書き込む
                ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
                ＲＯＭマッパー１_バンク切替(&HFFFF, i, &H3)
                Ret = カセット書込(WRKデータ, adr, &H4000, 10, 15)
                If Ret <> 0 Then
                    Return 1
                End If

                adr = adr + &H4000
                ck = ck + 1
                ' This LIST_MSG result is overwritten by the next write, so only the second
                ' message's result is checked below.
                Ret = LIST_MSG("PRG-書込み回数 " & ck)
                ＲＯＭマッパー１_バンク切替(&HFFFF, i + 1, &H3)
                Ret = カセット書込(WRKデータ, PRGサイズ - &H4000, &H4000, 10, 15)
                If Ret <> 0 Then
                    Return 1
                End If
                ck = ck + 1
                Ret = LIST_MSG("PRG-書込み回数 " & ck)
                If adr = PRGサイズ Then
                    adr = 0
                End If

                If Ret <> 0 Then
                    Return 1
                End If
            Next i
        Else 'マッパー１６ＲＡＭカセットの場合
            adr = 0
            For i = 16 To 30 Step 2
                'まず今の８７まで作成して書き込む
                ＲＯＭマッパー１_バンク切替(&HBFFF, &H10, &H3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, &H10, &H3)
                ＲＯＭマッパー１_バンク切替(&HFFFF, i And &HF, &H3)
                Ret = カセット書込(WRKデータ, adr, &H4000, 10, 15)
                If Ret <> 0 Then
                    Return 1
                End If

                adr = adr + &H4000
                ck = ck + 1
                Ret = LIST_MSG("PRG-書込み回数 " & ck)
                ＲＯＭマッパー１_バンク切替(&HFFFF, (i + 1) And &HF, &H3)
                Ret = カセット書込(WRKデータ, PRGサイズ - &H4000, &H4000, 10, 15)
                If Ret <> 0 Then
                    Return 1
                End If
                ck = ck + 1
                Ret = LIST_MSG("PRG-書込み回数 " & ck)
                If adr = PRGサイズ Then
                    adr = 0
                End If

                If Ret <> 0 Then
                    Return 1
                End If
            Next i
        End If

        'R1_RESETプログラム作成
        MemSet(TMPデータ, 0, &H4000)
        ' R1_RESET is copied to offset 0 using the loaded length.
        Ret = ロードＦＬＤ("R1_RESET", FieldDefinitions.R1_RESET)
        MemCopy2(FieldDefinitions.R1_RESET, 0, TMPデータ, 0, Ret)
        Ret = ロードＦＬＤ("R1X_002", FieldDefinitions.R1X_002)

        'ローダーの内容をセット
        MemCopy2(FieldDefinitions.R1X_002, 0, Address6000Data, 0, &H300)

        ' &HEA is the 6502 NOP opcode, so the three loader bytes at &H233-&H235 become no-ops when
        ' 変更オプション is set.
        If 変更オプション <> 0 Then
            'ROMカセット書込中のステータスを表示できないため書込中はモジュール内で表示する
            Address6000Data(&H233) = &HEA
            Address6000Data(&H234) = &HEA
            Address6000Data(&H235) = &HEA
        End If


        '旧プログラムのジャンプ先をセットする
        Address6000Data(4) = 旧アドレス1
        Address6000Data(5) = 旧アドレス2
        'マッパー０の０番目モードにする
        Address6000Data(6) = CByte(14 Or ((NESヘダー(6) And 1) + 1) And 1)


        ' Only this second assignment to byte 6 stays, giving 3 or 2 from header bit 0.
        Address6000Data(6) = CByte(2 Or ((NESヘダー(6) And 1) + 1) And 1)
        '縦２横１６
        If FROM_PRGサイズ = &H80000 Then
            ' &H10 matches the outer bank value used for banks 16-31 on 512 KB cartridges.
            Address6000Data(7) = &H10
        Else
            Address6000Data(7) = &H0
        End If
        ' The first &H300 loader bytes sit at &H3C00 in the 16 KB image, after R1_RESET at offset
        ' 0.
        MemCopy2(Address6000Data, 0, TMPデータ, &H3C00, &H300)
        ' Only a 512 KB cartridge gets this image written, to bank &HF with outer 0. R1X_BOOT at
        ' &H3000 covers &H3C00-&H3EFF, and byte 0 = &HF replaces R1_RESET's first byte.
        If FROM_PRGサイズ = &H80000 Then
            Ret = ロードＦＬＤ("R1X_BOOT", FieldDefinitions.R1X_BOOT)
            MemCopy2(FieldDefinitions.R1X_BOOT, 0, TMPデータ, &H3000, &H1000)

            '一番最後のカセットにローダープログラムを書き込む
            ck = 0

            'マッパー１バンク切替
            ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
            ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
            ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, &H3)
            TMPデータ(0) = &HF
            Ret = カセット書込(TMPデータ, 0, &H4000, 10, 15)
            If Ret <> 0 Then
                Return 1
            End If
            Ret = LIST_MSG("PRG-書込み回数 " & 17)
            If Ret <> 0 Then
                Return 1
            End If
        End If
        LIST_MSG("PRG書込み完了")
        '書き込み状態の出力信号をセットする
        信号線値 = 11

        'ベリファイ

        If FROM_PRGサイズ <> &H80000 Then

            ' Read-back mirrors the write pairing: even bank i against the piece at adr, odd bank
            ' against the last 16 KB.
            adr = 0
            ck = 0

            For i = 0 To 14 Step 2

                ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
                ＲＯＭマッパー１_バンク切替(&HFFFF, i, &H3)
                アドレス設定(&H8000)

                データ読取(読取データ, &H4000)
                Ret = MemComp(読取データ, 0, WRKデータ, adr, &H4000)

                If Ret <> 0 Then
                    LIST_MSG("PRG 書込内容と読取内容が一致しません " & i)
                End If

                adr = adr + &H4000
                ck = ck + 1
                ＲＯＭマッパー１_バンク切替(&HFFFF, i + 1, &H3)
                アドレス設定(&H8000)

                データ読取(読取データ, &H4000)
                Ret = MemComp(読取データ, 0, WRKデータ, PRGサイズ - &H4000, &H4000)

                If Ret <> 0 Then
                    LIST_MSG("PRG 書込内容と読取内容が一致しません " & i + 1)
                End If

                ck = ck + 1
                ' In this branch Ret holds LIST_MSG's result, so a mismatch alone does not stop
                ' the loop.
                Ret = LIST_MSG("PRG-書込み回数 " & ck)
                If adr = PRGサイズ Then
                    adr = 0
                End If

                If Ret <> 0 Then
                    Return 1
                End If
            Next i
        Else 'マッパー１６ＲＡＭカセットの場合
            adr = 0

            For i = 16 To 30 Step 2

                ＲＯＭマッパー１_バンク切替(&HBFFF, &H10, &H3)
                ＲＯＭマッパー１_バンク切替(&HDFFF, &H10, &H3)
                ＲＯＭマッパー１_バンク切替(&HFFFF, i And &HF, &H3)
                アドレス設定(&H8000)

                データ読取(読取データ, &H4000)
                Ret = MemComp(読取データ, 0, WRKデータ, adr, &H4000)

                If Ret <> 0 Then
                    LIST_MSG("PRG 書込内容と読取内容が一致しません " & i)
                End If

                adr = adr + &H4000
                ck = ck + 1
                ＲＯＭマッパー１_バンク切替(&HFFFF, (i + 1) And &HF, &H3)
                アドレス設定(&H8000)

                データ読取(読取データ, &H4000)
                Ret = MemComp(読取データ, 0, WRKデータ, PRGサイズ - &H4000, &H4000)

                If Ret <> 0 Then
                    LIST_MSG("PRG 書込内容と読取内容が一致しません " & i + 1)
                End If

                ck = ck + 1
                If adr = PRGサイズ Then
                    adr = 0
                End If

                ' Here Ret still holds the odd bank's MemComp result, so a mismatch there ends the
                ' routine with 1 after it is logged.
                If Ret <> 0 Then
                    Return 1
                End If
            Next i
        End If

        'ＲＯＭカセット関連の信号線を解除して自分の信号線を接続

        ＲＯＭバンク切替(&HBFFF, &H80, &H3)
        ＲＯＭバンク切替(&HDFFF, &H80, &H3)
        ＲＯＭバンク切替(&HFFFF, &H80, &H3)

        'マッパー1 のバンク番号は$x8000番地にセットされたままなので　０番目モードにセットする
        ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, &H3)
        ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, &H3)

        ' After the generic reset of the registers, a 512 KB cartridge is left at outer &H10, bank
        ' &HF before $6000 is read, loaded and read again.
        If FROM_PRGサイズ = &H80000 Then
            ＲＯＭマッパー１_バンク切替(&HBFFF, &H10, &H3)
            ＲＯＭマッパー１_バンク切替(&HDFFF, &H10, &H3)
            ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, &H3)
        End If

        マッパー番号_000_読取(読取データ, &H6000, &H2000, 1, 0, 3, 15, ListView1)

        'ローダーの内容をセット
        rom_ram_put_string(Address6000Data, &H6000, &H2000)
        マッパー番号_000_読取(読取データ, &H6000, &H2000, 1, 0, 3, 15, ListView1)

        Return 0

    End Function


    Private Sub ＲＡＭカセット読取_PRG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＲＡＭカセット読取_PRG.Click
        ' The PRG dump view opens only when オープンＳＷ shows the device is open. ダンプ区分 2 selects the
        ' cartridge source, while 0 and 1 below select the file's PRG and CHR.
        If オープンＳＷ = 0 Then
            MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
        Else
            ダンプ区分 = 2
            ' Each click creates and shows a new, non-modal view.
            Dim Data_Dump As New データダンプ
            Data_Dump.Show()

        End If
    End Sub
    Private Sub NESファイル表示_PRG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NESファイル表示_PRG.Click
        If PRGサイズ = 0 Then
            MsgBox("NESファイルを選んでください")
        Else
            ダンプ区分 = 0
            Dim Data_Dump As New データダンプ
            Data_Dump.Show()
        End If
    End Sub
    Private Sub NESファイル表示_CHR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NESファイル表示_CHR.Click
        If CHRサイズ = 0 Then
            MsgBox("NESファイルを選んでください")
        Else
            ダンプ区分 = 1
            Dim Data_Dump As New データダンプ
            Data_Dump.Show()
        End If
    End Sub

    Private Sub クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles クリア.Click
        ListView1.Items.Clear()
    End Sub

    ''' <summary>
    ''' 終了要求フラグ is cleared on every press. Repeat presses after a stop request, and presses while
    ''' nothing is being written, change nothing else.
    ''' </summary>
    Private Sub 書込中止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 書込中止.Click
        終了要求フラグ = 0

        If 書込中止SW = 1 Then
            Exit Sub
        End If
        If 書込中SW = 0 Then
            MsgBox("現在書き込み中ではありません")
            Exit Sub

        End If
        書込中止SW = 1
        書込中止オブジェクト = Me.書込中止
        ' The button turns red, and DoEvents lets it repaint while the long write loop holds the
        ' UI thread.
        Me.書込中止.BackColor = System.Drawing.Color.Red
        My.Application.DoEvents()

    End Sub

End Class
