Partial Public Class マルチカート選択
    Inherits System.Windows.Forms.Form

    Public 選択番号() As Label
    Public 表示タイトル名() As TextBox
    Public PRGページ数表示() As Label
    Public CHRページ数表示() As Label
    Public 選択ファイル名() As TextBox
    Public マッパ表示() As Label

    Dim 最大PRGページ数 As Integer
    Dim PRGページ数 As Integer
    Dim CHRページ数 As Integer
    Dim PRG2サイズ As Integer
    Dim CHR2サイズ As Integer

    Friend WithEvents マルチカート書込 As Button

    ''' <summary>
    ''' Every exit of the write function returns here, so flags, progress and controls are reset
    ''' after an abort as well as after success.
    ''' </summary>
    Private Sub マルチカート書込_Click(sender As Object, e As EventArgs) Handles マルチカート書込.Click
        Dim ボタン色 As Color
        Dim 処理結果 As Integer
        Dim カウント As Integer

        ボタン色 = マルチカート書込.BackColor
        マルチカート書込.BackColor = Color.Red

        チートコードアドレス数 = 0
        FdsSwitch2 = 0                  'データ確認中ＳＷ
        Call LIST_MSG("")
        Call LIST_MSG("")
        Call LIST_MSG("●●● 書込みを開始しました (" & Format(Now, "HH:mm:ss") & ") ●●●")
        Call LIST_MSG("")

        Call マルチカート_コントロール無効設定()

        RAMデータマップリスト数 = 0
        RAMデータ使用バイト数 = 0

        ' All 256 per-mapper start addresses go back to &H5FC0 before each run.
        For カウント = 0 To 255
            RAMマッパー毎開始アドレス(カウント) = &H5FC0
        Next

        Call CRCSET_ファイル読取()      'CRCファイルの読み取り
        Call メニュー新方式初期設定()

        Call タイマー初期設定(0)
        Form1.プログレス.Value = 0
        Form1.残り時間表示.Text = ""
        Call タイマー表示()

        ' PRG変更OKSW is 1 only while a write runs.
        PRG変更OKSW = 1
        処理結果 = InStr(カセットタイプ, "マッパー１", CompareMethod.Binary)
        If 処理結果 <> 0 Then
            処理結果 = マルチカート書込実行_R1(0)
        Else
            処理結果 = InStr(カセットタイプ, "マッパー５", CompareMethod.Binary)
            If 処理結果 <> 0 Then
                処理結果 = マルチカート書込実行_R5(0)
            End If
        End If
        PRG変更OKSW = 0

        If 処理結果 = 0 Then
            Call LIST_MSG("")
            Call LIST_MSG("●●● 書込が完了しました (" & Format(Now, "HH:mm:ss") & ") ●●●")
            Call LIST_MSG("")
            Call LIST_MSG("")
        Else
            Call LIST_MSG("中断、又はエラーで終了しました")
        End If
        Call タイマー表示()
        Form1.プログレス.Value = 0
        Form1.残り時間表示.Text = ""

        プログレスＳＷ = 0
        Call サウンド出力(処理結果)

        マルチカート書込.BackColor = ボタン色
        書込中止SW = 0
        書込中SW = 0

        Call マルチカート_コントロール有効設定()
    End Sub
    '********************************************************
    '   CRCSET.TXT 読込（１行に「フルファイル名,CRC(16進)」）
    '   ファイルが無ければ CRCSET_CTR は 0 のまま
    '********************************************************
    Public Sub CRCSET_ファイル読取()
        Dim sr As System.IO.StreamReader
        Dim 読込データ As String
        Dim pos As Integer

        CRCSET_CTR = 0
        If System.IO.File.Exists(実行フォルダ名 & "\CRCSET.TXT") = False Then
            Exit Sub
        End If
        sr = New System.IO.StreamReader(実行フォルダ名 & "\CRCSET.TXT", System.Text.Encoding.Default)
        Do While sr.Peek() >= 0 And CRCSET_CTR <= UBound(CRCSET_NAM)
            読込データ = sr.ReadLine()
            ' CRC は行の最後の区切りの後ろ（ファイル名に「,」があっても良い）
            pos = InStrRev(読込データ, ",")
            If pos = 0 Then pos = InStrRev(読込データ, "、")
            If pos = 0 Then Continue Do
            CRCSET_NAM(CRCSET_CTR) = Trim(Mid(読込データ, 1, pos - 1))
            CRCSET_CRC(CRCSET_CTR) = Convert.ToInt32(Trim(Mid(読込データ, pos + 1)), 16)
            CRCSET_CTR += 1
        Loop
        sr.Close()
    End Sub
    ''' <summary>
    ''' Returns 0 on success and 1 on any abort. 書込区分 1 builds the image and returns before any
    ''' cassette access; 書込区分 0 needs the device opened.
    ''' </summary>
    Private Function マルチカート書込実行_R1(ByVal 書込区分 As Integer) As Integer
        Dim ＣＨＲ初期データ(16) As Byte
        Dim 戻り値 As Integer
        Dim ｶｳﾝﾄ As Integer
        Dim カウント As Integer
        Dim 登録数 As Integer

        Dim マッパ初期設定 As Byte
        Dim INIデータ() As Byte
        Dim カウント大文字 As String

        Dim prg_tmp As Byte
        Dim chr_tmp As Byte
        Dim tmp_ctrl As Byte
        Dim prg_cnt As Byte

        ダンプ区分 = 0

        If 書込区分 = 0 And オープンＳＷ = 0 Then
            Call MsgBox("ＰＩＣ３２ＵＳＢ装置を使用出来ません")
            マルチカート書込実行_R1 = 1
            Exit Function
        End If
        書込中止SW = 0

        戻り値 = セグメント開始表示(1)     '每バンクの先頭転送ページ表示
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        ' All 1MB of PRG2 and CHR2 starts as 255, and the $6000 data starts as 0. Pages still
        ' equal to FFデータ are skipped by the write loops.
        Call MemSet(PRG2データ, 255, 1024 * 1024)
        Call MemSet(CHR2データ, 255, 1024 * 1024)
        Call MemSet(Address6000Data, 0, 8192)

        If FROM_PRGサイズ <> 512 * 1024 Then
            戻り値 = ロードＦＬＤ("R1_9992", FieldDefinitions.R1_9992)
            Call MemCopy2(FieldDefinitions.R1_9992, 0, Address6000Data, 0, 戻り値)

        Else
            戻り値 = ロードＦＬＤ("R1_9992", FieldDefinitions.R1_9992)
            Call MemCopy2(FieldDefinitions.R1_9992, 0, Address6000Data, 0, 戻り値)
        End If
        ' After the template load, bytes 4096 to 8175 are cleared. This range holds the 32-byte
        ' title slots at &H1000; the last 16 bytes keep the template.
        For ｶｳﾝﾄ = 4096 To 8175
            Address6000Data(ｶｳﾝﾄ) = 0
        Next

        PRG2サイズ = 0
        CHR2サイズ = 0
        登録数 = 0
        PRGページ数 = 0
        CHRページ数 = 0

        ' Rows with no file or a failed load are cleared and take no slot, so 登録数 counts only
        ' loaded games and they pack without gaps.
        For カウント = 0 To 最大PRGページ数 - 1
            If 選択ファイル名(カウント).Text = "" Then
                PRGページ数表示(カウント).Text = ""
                CHRページ数表示(カウント).Text = ""
                表示タイトル名(カウント).Text = ""
                選択番号(カウント).Text = ""
                マッパ表示(カウント).Text = ""
            Else
                戻り値 = マルチカート_ファイル読込(選択ファイル名(カウント).Text, カウント, 0)
                If 戻り値 <> 0 Then
                    PRGページ数表示(カウント).Text = ""
                    CHRページ数表示(カウント).Text = ""
                    表示タイトル名(カウント).Text = ""
                    選択番号(カウント).Text = ""
                    マッパ表示(カウント).Text = ""
                Else
                    選択番号(カウント).Text = PRGページ数

                    ' Entry bytes 6 and 7 keep the game's own reset vector, read from the last
                    ' 16KB of its image.
                    If PRGサイズ = 32768 Then
                        マッパ初期設定 = PRGデータ(&H7FFD)
                        Address6000Data(&HE00 + (登録数 * 8) + 6) = PRGデータ(&H7FFC)
                        Address6000Data(&HE00 + (登録数 * 8) + 7) = PRGデータ(&H7FFD)
                    Else
                        マッパ初期設定 = PRGデータ(&H3FFD)
                        Address6000Data(&HE00 + (登録数 * 8) + 6) = PRGデータ(&H3FFC)
                        Address6000Data(&HE00 + (登録数 * 8) + 7) = PRGデータ(&H3FFD)
                    End If
                    ' Patches apply to the WRKデータ copy, which is what gets packed.
                    Call MemCopy2(PRGデータ, 0, WRKデータ, 0, PRGサイズ)

                    If Form1.拡張コントローラ使用ボタン.Checked And マッパー番号 <> 20 Then
                        Call 拡張コントローラ変更(WRKデータ, &H6EE4)
                    End If

                    処理対象ファイル名 = 選択ファイル名(カウント).Text

                    If マッパー番号 = 2 Then
                        Call MsgBox("Nin1はマッパー２には対応していません")
                    End If

                    If マッパー番号 = &H57 Then
                        バンクアドレス変更Ｈ = &H68
                        戻り値 = Mapper87Checks.ProgramChangeCheck87()
                        ' A failed check only shows a message; the game is still added.
                        If 戻り値 <> 0 Then
                            Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                        End If
                    End If
                    If マッパー番号 = 3 Then
                        バンクアドレス変更Ｈ = &H69
                        戻り値 = Mapper3Data.CheckProgramChange()
                        If 戻り値 <> 0 Then
                            Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                        End If
                    End If
                    If マッパー番号 = 2 Then
                        バンクアドレス変更Ｈ = &H6A
                        戻り値 = Mapper2.マッパー２_プログラム変更チェック()
                        If 戻り値 <> 0 Then
                            Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                        End If
                    End If
                    If マッパー番号 = &H42 Then
                        バンクアドレス変更Ｈ = &H6B      'Page0 Ｆ０００ｈｉｇｈ 07:80ｈ
                        戻り値 = Mapper66Checks.CheckProgramChange()
                        If 戻り値 <> 0 Then
                            Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                        End If
                    End If
                    If マッパー番号 = &HB8 Then
                        バンクアドレス変更Ｈ = &H6B      'Page0 Ｆ０００ｈｉｇｈ 07:80ｈ
                        戻り値 = Mapper184.CheckProgramChange()
                        If 戻り値 <> 0 Then
                            Call MsgBox(表示タイトル名(カウント).Text & "は対応していません")
                        End If
                    End If
                    Call MemCopy2(WRKデータ, 0, PRG2データ, PRG2サイズ, PRGサイズ)
                    Call MemCopy2(CHRデータ, 0, CHR2データ, CHR2サイズ, CHRサイズ)

                    PRGページ数表示(カウント).Text = PRGサイズ \ &H4000
                    CHRページ数表示(カウント).Text = CHRサイズ \ &H2000

                    ' Entry byte 0 is this game's first 16KB page in the combined image, taken
                    ' before PRG2サイズ grows. Example: after one 32KB game PRG2サイズ is &H8000, so
                    ' byte 0 is 2 and byte 1 is 3.
                    Address6000Data(&HE00 + (登録数 * 8) + 0) = (PRG2サイズ \ &H4000) And 255

                    If PRGサイズ = 16384 Then
                        Address6000Data(&HE00 + (登録数 * 8) + 1) = 255
                    Else
                        ' Only the low 4 bits are kept, so a game starting at page 16 stores (16 +
                        ' 1) And 15 = 1.
                        Address6000Data(&HE00 + (登録数 * 8) + 1) = ((PRG2サイズ \ &H4000) + 1) And &HF
                    End If

                    ' CHR start is counted in 4KB units. Example: after 8KB of CHR, byte 2 is 2.
                    Address6000Data(&HE00 + (登録数 * 8) + 2) = (CHR2サイズ \ &H1000) And 255

                    If PRGサイズ = 32768 Then
                        ' Bit 0 is the inverse of bit 0 of header byte 6. The other bits depend on
                        ' PRG size and, below, on mappers 2 and &H42.
                        Address6000Data(&HE00 + (登録数 * 8) + 3) = (2 Or ((((NESヘダー(6) And 1) + 1) And 1)))
                    Else
                        Address6000Data(&HE00 + (登録数 * 8) + 3) = (10 Or ((((NESヘダー(6) And 1) + 1) And 1)))
                    End If

                    If マッパー番号 = 2 Then
                        Address6000Data(&HE00 + (登録数 * 8) + 3) = (14 Or ((((NESヘダー(6) And 1) + 1) And 1)))
                    End If
                    If マッパー番号 = &H42 Then
                        Address6000Data(&HE00 + (登録数 * 8) + 3) = (2 Or ((((NESヘダー(6) And 1) + 1) And 1)))
                    End If

                    Address6000Data(&HE00 + (登録数 * 8) + 4) = マッパー番号
                    ReDim INIデータ(32)
                    Call ファミコン文字変換(表示タイトル名(カウント).Text, INIデータ, カウント)
                    カウント大文字 = UCase(表示タイトル名(カウント).Text)
                    Call MemCopy2(INIデータ, 0, Address6000Data, &H1000 + (登録数 * &H20), 20)

                    ' The packed copy's reset vector now points to &H6010 (low byte &H10 first).
                    ' The original is kept in entry bytes 6 and 7.
                    If PRGサイズ = 32768 Then
                        PRG2データ(PRG2サイズ + &H7FFC) = &H10
                        PRG2データ(PRG2サイズ + &H7FFD) = &H60
                    Else
                        PRG2データ(PRG2サイズ + &H3FFC) = &H10
                        PRG2データ(PRG2サイズ + &H3FFD) = &H60
                    End If
                    PRG2サイズ = PRG2サイズ + PRGサイズ
                    CHR2サイズ = CHR2サイズ + CHRサイズ
                    If PRGサイズ = 32768 Then
                        PRGページ数 = PRGページ数 + 2
                    Else
                        PRGページ数 = PRGページ数 + 1
                    End If
                    登録数 = 登録数 + 1

                    ' The check runs after the game is copied, so the game that crosses the limit
                    ' aborts the whole run. The last 8KB of the cartridge size stays out of reach
                    ' of games.
                    If PRG2サイズ > FROM_PRGサイズ - 8192 Then
                        Call LIST_MSG("ＲＡＭのサイズを超えました")
                        マルチカート書込実行_R1 = 1
                        Exit Function
                    End If
                End If
            End If
        Next

        Call メニュー新方式メニュー登録()
        If マッパータイプ = 0 Then
            Call MemCopy2(CHR2データ, 0, PRG2データ, PRG2サイズ, CHR2サイズ)
            Address6000Data(3) = (PRG2サイズ \ &H4000)             'バンクページ数
            PRG2サイズ = PRG2サイズ + CHR2サイズ


            ' Mapper type 0 appends CHR after PRG, and Address6000Data(3) records where it starts
            ' in 16KB pages. An odd count of 8KB CHR pages is padded to 16KB: PRG &H20000 plus CHR
            ' &H6000 gives &H26000, then &H28000.
            If (CHR2サイズ And &H2000) = &H2000 Then
                PRG2サイズ = PRG2サイズ + &H2000
            End If
        End If

        If マッパータイプ = 0 Then
            ＲＡＭタイプ = 1            'ＰＲＧバンク切替
        Else
            ＲＡＭタイプ = 0            'ＡＲＭバンク切替
        End If
        Address6000Data(1) = ＲＡＭタイプ
        Address6000Data(2) = 登録数       '登録ソフト数
        Address6000Data(4) = 0             'ＣＨＲ取り扱い(VRAM)

        If ＲＡＭタイプ = 0 Then                'ＣＨＲ メニュー画像更新
            ' 384 * 320 = &H1E000, which is CHR banks &H1E and &H1F in 4KB units; those two banks
            ' are written separately after the CHR loop.
            Call MemCopy2(FieldDefinitions.メニュー, 0, CHR2データ, (384 * 320), &H2000)
        End If

        ' TMPデータ is the 16KB menu bank: graphics at 0 (RAM type 1 only), the $6000 data at &H2000,
        ' and loaded fields laid over it at &H3D00 (512 bytes) and &H3F00 (256 bytes).
        Call MemSet(TMPデータ, 0, 16384)                    'メニューフィールド追加
        If ＲＡＭタイプ = 1 Then
            Call MemCopy2(FieldDefinitions.メニュー, 0, TMPデータ, 0, &H2000)
        End If
        Call MemCopy2(Address6000Data, 0, TMPデータ, &H2000, &H2000)

        If FROM_PRGサイズ <> 512 * 1024 Then
            戻り値 = ロードＦＬＤ("R1_MHDR", FieldDefinitions.R1_MHDR)
            Call MemCopy2(FieldDefinitions.R1_MHDR, 0, TMPデータ, &H3F00, &H100)
        Else
            戻り値 = ロードＦＬＤ("R1_MHDR2", FieldDefinitions.R1_MHDR2)
            Call MemCopy2(FieldDefinitions.R1_MHDR2, 0, TMPデータ, &H3F00, &H100)
        End If

        If FROM_PRGサイズ <> 512 * 1024 Then
            戻り値 = ロードＦＬＤ("R1_MEMRY", FieldDefinitions.R1_MEMRY)
            Call MemCopy2(FieldDefinitions.R1_MEMRY, 0, TMPデータ, &H3D00, &H200)

        Else
            戻り値 = ロードＦＬＤ("R1_MEMR2", FieldDefinitions.R1_MEMR2)
            Call MemCopy2(FieldDefinitions.R1_MEMR2, 0, TMPデータ, &H3D00, &H200)
        End If

        ' Copies the overlaid fields back, so the $6000 data written to the cassette at the end
        ' includes them.
        Call MemCopy2(TMPデータ, &H2000, Address6000Data, 0, &H2000)

        ' The menu bank always takes the last 16KB of the cartridge size.
        Call MemCopy2(TMPデータ, 0, PRG2データ, FROM_PRGサイズ - &H4000, &H4000)
        ' With RAM type 1 the CHR already lives inside the PRG image, so the CHR write loop runs
        ' zero times.
        If ＲＡＭタイプ = 1 Then
            CHR2サイズ = 0                                                  'ＣＨＲ無し
        End If
        Call LIST_MSG("PRG割り当てページ数:" & (PRG2サイズ \ (16 * 1024)))
        Call LIST_MSG("CHR割り当てページ数:" & (CHR2サイズ \ (8 * 1024)))

        戻り値 = セグメント開始表示(0)                          '先頭転送ページ表示
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        戻り値 = セグメント最終チェック()
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        ' On a 512KB cartridge with PRG bank switching, this places the menu bank at page 15 as
        ' well as at the last page. Up to 14 pages (224KB) of games: page 15 gets the menu and the
        ' image becomes 16 pages (256KB). Longer images: pages from 14 on move up by two, using
        ' CHR2データ as scratch, leaving page 15 for the menu.
        If マッパータイプ = 0 And FROM_PRGサイズ = 512 * 1024 Then
            If PRG2サイズ <= (14 * &H4000) Then
                Call MemCopy2(TMPデータ, 0, PRG2データ, 15 * &H4000, &H4000)
                Call MemCopy2(TMPデータ, 0, PRG2データ, FROM_PRGサイズ - &H4000, &H4000)
                PRG2サイズ = 16 * &H4000
            Else
                Call MemCopy2(PRG2データ, 14 * &H4000, CHR2データ, 14 * &H4000, 18 * &H4000)       'エミュレータでエラー
                Call MemCopy2(PRG2データ, FROM_PRGサイズ - &H4000, PRG2データ, 15 * &H4000, &H4000)

                If PRG2サイズ >= 14 * &H4000 Then
                    Call MemCopy2(CHR2データ, 14 * &H4000, PRG2データ, 16 * &H4000, 16 * &H4000)

                    ' TMPデータ from &H2000 mirrors Address6000Data: &H2002 is the game count, &H2003
                    ' the CHR start page, &H2E00 the 8-byte entries. After the two-page move, the
                    ' CHR start and each PRG start page at &HE or above go up by 2.
                    prg_cnt = TMPデータ(&H2002)
                    tmp_ctrl = TMPデータ(&H2003)
                    TMPデータ(&H2003) = TMPデータ(&H2003) + 2

                    For カウント = 0 To prg_cnt - 1
                        prg_tmp = TMPデータ(&H2E00 + ((カウント * 8) + 0))
                        If prg_tmp >= &HE Then
                            TMPデータ(&H2E00 + ((カウント * 8) + 0)) = TMPデータ(&H2E00 + ((カウント * 8) + 0)) + 2
                        End If

                        chr_tmp = TMPデータ(&H2E00 + ((カウント * 8) + 2))
                        If chr_tmp >= tmp_ctrl + chr_tmp \ 2 Then
                            TMPデータ(&H2E00 + ((カウント * 8) + 0)) = TMPデータ(&H2E00 + ((カウント * 8) + 0)) + 4
                        End If
                    Next

                    Call MemCopy2(TMPデータ, 0, PRG2データ, &HF * &H4000, &H4000)
                    Call MemCopy2(TMPデータ, 0, PRG2データ, FROM_PRGサイズ - &H4000, &H4000)

                    PRG2サイズ = PRG2サイズ + (2 * &H4000)
                    If (PRG2サイズ And &H2000) = &H2000 Then
                        PRG2サイズ = PRG2サイズ + &H2000
                    End If
                End If
            End If
        End If

        If 書込区分 = 1 Then
            マルチカート書込実行_R1 = 0
            Exit Function
        End If
        Call 書込予想時間算出()
        Call 書込予想時間算出２(20 + ((PRG2サイズ + CHR2サイズ) \ 1024) \ 速度率)
        戻り値 = MsgBox("ＲＡＭカセットの書き込みを開始しますか？" & vbCrLf & " 書き込み予想時間:" &
                                              書込予想時間算出２(20 + ((PRG2サイズ + CHR2サイズ) \ 1024) \ 速度率), MsgBoxStyle.YesNo)
        ' 7 is the No answer of MsgBox.
        If 戻り値 = 7 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        Call ＲＯＭバンク切替(&H9FFF, &H80, 3)
        Call ＲＯＭバンク切替(&HBFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HDFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HFFFF, &H80, 3)

        Call ＲＯＭマッパー１_バンク切替(&H9FFF, &H1C, 3)
        Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
        Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
        Call ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, 3)

        書込中止SW = 0
        書込中SW = 1
        プログレスＳＷ = 1
        Call タイマー初期設定(書込予想時間算出())

        Call ＲＯＭマッパー１_バンク切替(&H9FFF, 28, 3)
        戻り値 = イレイズ書込(10, 15, LIST1)
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        Threading.Thread.Sleep(1000)

        If FROM_CHRサイズ <> 0 Then
            ''CHR書き込み
            'CHRのイレイズ
            Call ＲＯＭマッパー１_バンク切替(&H9FFF, &H1C, 3)
            戻り値 = イレイズ書込(12, 15, LIST1)
            If 戻り値 <> 0 Then
                マルチカート書込実行_R1 = 1
                Exit Function
            End If
        End If

        Threading.Thread.Sleep(1000)

        ''PRG書込み
        戻り値 = LIST_MSG("PRG-書込み開始  全書込み回数 : " & (FROM_PRGサイズ \ &H4000))
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        ｶｳﾝﾄ = 0

        ' The loop covers the full cartridge size, not PRG2サイズ, so the menu in the last bank is
        ' written. ｶｳﾝﾄ also advances on skipped pages, so it stays equal to カウント * &H4000.
        For カウント = 0 To FROM_PRGサイズ / &H4000 - 1
            戻り値 = MemComp(PRG2データ, ｶｳﾝﾄ, FFデータ, &H0, &H4000)
            If 戻り値 = 0 Then
                ｶｳﾝﾄ = ｶｳﾝﾄ + &H4000
            Else
                If ＲＡＭタイプ = 1 Then
                    ' Pages 16 and up select an outer bank of 16 pages through the &HBFFF and
                    ' &HDFFF registers. Example: page 21 gives &H10 there and 5 at &HFFFF.
                    If カウント >= (16) Then
                        Call ＲＯＭマッパー１_バンク切替(&HBFFF, ((カウント \ 16) << 4), 3)
                        Call ＲＯＭマッパー１_バンク切替(&HDFFF, ((カウント \ 16) << 4), 3)
                        Call ＲＯＭマッパー１_バンク切替(&HFFFF, (カウント And 15), 3)
                    Else
                        Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
                        Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
                        Call ＲＯＭマッパー１_バンク切替(&HFFFF, カウント, 3)
                    End If
                Else
                    Call ＲＯＭマッパー１_バンク切替(&HFFFF, カウント, 3)
                End If

                Call ＲＯＭマッパー１_バンク切替(&HFFFF, カウント, 3)

                戻り値 = カセット書込(PRG2データ, ｶｳﾝﾄ, &H4000, 10, 15)     '書込実行

                If 戻り値 <> 0 Then
                    マルチカート書込実行_R1 = 1
                    Exit Function
                End If
                ｶｳﾝﾄ = ｶｳﾝﾄ + &H4000

                戻り値 = LIST_MSG("PRG-書込み回数 : " & カウント + 1 & "/" & (PRG2サイズ / &H4000))
                If 戻り値 <> 0 Then
                    マルチカート書込実行_R1 = 1
                    Exit Function
                End If
            End If
        Next

        戻り値 = LIST_MSG("PRG-書込み完了")
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If
        戻り値 = LIST_MSG("")
        If 戻り値 <> 0 Then
            マルチカート書込実行_R1 = 1
            Exit Function
        End If

        If FROM_CHRサイズ <> 0 Then
            ''CHR書き込み
            戻り値 = LIST_MSG("CHR-書込み開始 全書込回数 : " & (CHR2サイズ \ &H1000))
            If 戻り値 <> 0 Then
                マルチカート書込実行_R1 = 1
                Exit Function
            End If

            ｶｳﾝﾄ = 0

            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
            Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
            Call ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, 3)

            For カウント = 0 To CHR2サイズ / &H1000 - 1
                戻り値 = MemComp(CHR2データ, ｶｳﾝﾄ, FFデータ, &H0, &H1000)
                If 戻り値 = 0 Then
                    ｶｳﾝﾄ = ｶｳﾝﾄ + &H1000
                Else

                    Call ＲＯＭマッパー１_バンク切替(&HBFFF, カウント, 3)

                    戻り値 = カセット書込(CHR2データ, ｶｳﾝﾄ, &H1000, 12, 15)

                    If 戻り値 <> 0 Then
                        マルチカート書込実行_R1 = 1
                        Exit Function
                    End If
                    ｶｳﾝﾄ = ｶｳﾝﾄ + &H1000

                    戻り値 = LIST_MSG("CHR-書込回数 : " & カウント + 1 & "/" & (CHR2サイズ \ &H1000))
                    If 戻り値 <> 0 Then
                        マルチカート書込実行_R1 = 1
                        Exit Function
                    End If
                End If
            Next

            ' These banks hold the menu graphics placed at &H1E000. They are written even when the
            ' loop skipped them, and even when CHR2サイズ is 0.
            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H1E, 3)
            戻り値 = カセット書込(CHR2データ, &H1E000, &H1000, 12, 15)
            If 戻り値 <> 0 Then
                マルチカート書込実行_R1 = 1
                Exit Function
            End If
            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H1F, 3)
            戻り値 = カセット書込(CHR2データ, &H1F000, &H1000, 12, 15)
            If 戻り値 <> 0 Then
                マルチカート書込実行_R1 = 1
                Exit Function
            End If

            戻り値 = LIST_MSG("CHR書込み完了")
            If 戻り値 <> 0 Then
                マルチカート書込実行_R1 = 1
                Exit Function
            End If
        End If
        信号線値 = 11

        ''書込確認
        ｶｳﾝﾄ = 0
        ' Verification covers only the first PRG2サイズ bytes. A mismatch is logged and the loop goes
        ' on; only a failing log call aborts.
        For カウント = 0 To PRG2サイズ / &H4000 - 1

            If ＲＡＭタイプ = 1 Then
                Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
                Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)

                If カウント >= (16) Then
                    Call ＲＯＭマッパー１_バンク切替(&HBFFF, ((カウント \ 16) << 4), 3)
                    Call ＲＯＭマッパー１_バンク切替(&HDFFF, ((カウント \ 16) << 4), 3)
                End If
            End If
            Call ＲＯＭマッパー１_バンク切替(&HFFFF, カウント And 15, 3)

            Call アドレス設定(&H8000)
            Call データ読取(読取データ, &H4000)
            戻り値 = MemComp(読取データ, 0, PRG2データ, ｶｳﾝﾄ, &H4000)
            If 戻り値 <> 0 Then
                戻り値 = LIST_MSG("PRG 書込内容と読取内容が一致しません " & Hex(カウント))
                If 戻り値 <> 0 Then
                    マルチカート書込実行_R1 = 1
                    Exit Function
                End If
            End If

            ｶｳﾝﾄ = ｶｳﾝﾄ + &H4000

        Next

        If FROM_CHRサイズ <> 0 Then
            '''CHR 信号線設定 
            信号線値 = 13
            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)

            ｶｳﾝﾄ = 0
            ' CHR verification spans FROM_CHRサイズ, and mismatches are only logged.
            For カウント = 0 To (FROM_CHRサイズ / &H1000) - 1

                Call ＲＯＭマッパー１_バンク切替(&HBFFF, カウント, 3)

                Call アドレス設定(&H0)
                Call データ読取(読取データ, &H1000)
                戻り値 = MemComp(読取データ, 0, CHR2データ, ｶｳﾝﾄ, &H1000)
                If 戻り値 <> 0 Then
                    Call LIST_MSG("CHR 書込内容と読取内容が一致しません " & Hex(カウント))
                End If
                ｶｳﾝﾄ = ｶｳﾝﾄ + &H1000

            Next
        End If

        ''R1モード時再設定
        Call ＲＯＭバンク切替(&H9FFF, &H80, 3)
        Call ＲＯＭバンク切替(&HBFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HDFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HFFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HBFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HDFFF, &H80, 3)
        Call ＲＯＭバンク切替(&HFFFF, &H80, 3)

        Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
        Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
        ' For 512KB, outer bank &H10 with page &HF selects page 31, the last 16KB, where the menu
        ' bank sits.
        Call ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, 3)
        If FROM_PRGサイズ = (512 * 1024) Then
            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H10, 3)
            Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H10, 3)
            Call ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, 3)
        Else
            Call ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, 3)
            Call ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, 3)
            Call ＲＯＭマッパー１_バンク切替(&HFFFF, &H0, 3)
        End If

        Call マッパー番号_000_読取(読取データ, &H6000, &H2000, 1, 0, 3, 15, LIST1)
        Call ＲＡＭ作成日時圧縮編集()                                  'ＲＡＭ作成日時を &H1FF0 に
        Call rom_ram_put_string(Address6000Data, &H6000, &H2000)       'ＲＡＭ書込み
        Call マッパー番号_000_読取(読取データ, &H6000, &H2000, 1, 0, 3, 15, LIST1)

    End Function

End Class
