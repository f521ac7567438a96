''' <summary>
''' Checks that a loaded program image is the expected one, then rewrites three-byte sequences
''' inside WRKデータ at positions named by a change list. プログラム変更チェック first checks either a CRC looked
''' up by file name or three bytes at a given offset. It then walks the list's entries and patches
''' each target in place, choosing the replacement by マッパー番号. For mapper 18, the replacement comes
''' from MAP18_INS_LST and MAP18_ADR_LST, which are matched by index. adr_2000_skp_sw, WRKデータ,
''' マッパー番号 and バンクアドレス変更Ｈ must hold their values before the call.
''' </summary>
Module Module2

    ''' <summary>
    ''' When nonzero, a sequence whose second and third bytes are 0 and 32 and whose first byte is
    ''' 141, 142 or 140 is left unpatched.
    ''' </summary>
    Public adr_2000_skp_sw As Integer
    ' マッパー番号１８
    Public MAP18_LBL_LST() As String = {"A_2000", "X_2000", "X_8000", "Y_8000", "A_8000", _
                                       "X_8001", "A_8001", "X_8002", "Y_8002", "A_8002", _
                                       "X_8003", "A_8003", "X_9000", "A_9000", "A_9001", _
                                       "A_9002", "A_9003", "X_9003", "Y_9003", "X_A000", _
                                       "X_A001", "Y_A001", "A_A000", "A_A001", "X_A002", _
                                       "X_A003", "Y_A003", "A_A002", "A_A003", "X_B000", _
                                       "X_B001", "Y_B001", "A_B000", "A_B001", "X_B002", _
                                       "X_B003", "Y_B003", "A_B002", "A_B003", "B_C000", _
                                       "B_C001", "X_C000", "Y_C000", "X_C001", "A_C000", _
                                       "A_C001", "X_C002", "Y_C002", "X_C003", "A_C002", _
                                       "A_C003", "B_D000", "B_D001", "X_D000", "Y_D000", _
                                       "X_D001", "A_D000", "A_D001", "X_D002", "Y_D002", _
                                       "X_D003", "A_D002", "A_D003", "X_E000", "Y_E000", _
                                       "A_E000", "X_E001", "A_E001", "X_E002", "A_E002", _
                                       "X_E003", "A_E003", "A_F000", "X_F001", "A_F001", _
                                       "X_F002", "A_F002", "A_F003", "Y_F003"}
    ''' <summary>
    ''' Each replacement address is at the same index as its key in MAP18_INS_LST and is written low
    ''' byte first, so 23565 becomes 13 then 92.
    ''' </summary>
    Public MAP18_ADR_LST() As Integer = {23565, 23572, 23579, 23584, 23589, _
                                        23598, 23603, 23628, 23633, 23638, _
                                        23647, 23652, 23677, 23682, 23691, _
                                        23716, 23716, 23720, 23724, 23728, _
                                        23734, 23740, 23746, 23752, 23801, _
                                        23807, 23813, 23819, 23825, 23874, _
                                        23880, 23886, 23892, 23898, 23947, _
                                        23953, 23959, 23965, 23971, 24020, _
                                        24026, 24032, 24038, 24044, 24050, _
                                        24056, 24079, 24085, 24091, 24097, _
                                        24103, 24126, 24132, 24138, 24144, _
                                        24150, 24156, 24162, 24185, 24191, _
                                        24197, 24203, 24209, 24232, 24232, _
                                        24232, 24233, 24238, 24248, 24253, _
                                        24261, 24266, 24276, 24306, 24314, _
                                        24370, 24375, 24404, 24404}
    ''' <summary>
    ''' Each key is first byte * 65536 + third byte * 256 + second byte. All three tables hold 79
    ''' entries, and the lowest matching index wins.
    ''' </summary>
    Public MAP18_INS_LST() As Integer = {9248768, 9314304, 9338880, 9207808, 9273344, _
                                        9338881, 9273345, 9338882, 9207810, 9273346, _
                                        9338883, 9273347, 9342976, 9277440, 9277441, _
                                        9277442, 9277443, 9342979, 9211907, 9347072, _
                                        9347073, 9216001, 9281536, 9281537, 9347074, _
                                        9347075, 9216003, 9281538, 9281539, 9351168, _
                                        9351169, 9220097, 9285632, 9285633, 9351170, _
                                        9351171, 9220099, 9285634, 9285635, 10338304, _
                                        10338305, 9355264, 9224192, 9355265, 9289728, _
                                        9289729, 9355266, 9224194, 9355267, 9289730, _
                                        9289731, 10342400, 10342401, 9359360, 9228288, _
                                        9359361, 9293824, 9293825, 9359362, 9228290, _
                                        9359363, 9293826, 9293827, 9363456, 9232384, _
                                        9297920, 9363457, 9297921, 9363458, 9297922, _
                                        9363459, 9297923, 9302016, 9367553, 9302017, _
                                        9367554, 9302018, 9302019, 9236483}


    Function プログラム変更チェック(ByVal 変更リスト() As Integer) As Integer
        Dim wd1 As Integer, bk1 As Byte, bk2 As Byte
        Dim w As Integer, a As Integer
        Dim m18 As Object, m As Integer, j As Integer, k As Integer, rc As Integer
        Dim w1 As Byte, w2 As Byte, w3 As Byte

        プログラム変更チェック = 0

        ' Entry 0 packs an option in its top byte and a check offset in its low 24 bits. An offset
        ' of 0 selects the CRC check instead of the byte check.
        w = 変更リスト(0)
        変更オプション = w >> 24 'オプション
        w = w And 16777215
        wd1 = 変更リスト(1)

        If w = 0 Then
            プログラム変更チェック = 1
            Call CRC設定()
            ' With a count of zero the lookup is skipped and Crc is compared as it already stands.
            If Not CRCSET_CTR = 0 Then
                rc = 0 : j = 0
                ' This is a case-insensitive search by file name, and the first match sets Crc.
                ' Without a match, Crc keeps its earlier value.
                For a = 0 To (CRCSET_CTR - 1)
                    m = StrComp(処理対象ファイル名, CRCSET_NAM(a), CompareMethod.Text)
                    If m = 0 Then
                        Crc = CRCSET_CRC(a)
                        Exit For
                    End If
                Next

            End If

            ' Here entry 1 holds the expected CRC, and a mismatch returns 1 before anything is
            ' patched.
            If wd1 <> Crc Then
                プログラム変更チェック = 1
                Exit Function
            End If
        Else
            ' Otherwise entry 1 holds three expected bytes, high byte first. For example, &H123456
            ' must match &H12, &H34 and &H56 at w, w + 1 and w + 2.
            w1 = CByte(wd1 >> 16 And 255)
            w2 = CByte(wd1 >> 8 And 255)
            w3 = CByte(wd1 And 255)
            If (w1 = WRKデータ(w + 0)) And (w2 = WRKデータ(w + 1)) And (w3 = WRKデータ(w + 2)) Then
            Else
                'プログラム変更時はＣＲＣチェックをすり抜けるように書換コードを挿入
                プログラム変更チェック = 1
                Exit Function
            End If
        End If
        ' Each later entry names one patch site. A zero entry ends the loop with result 0, with
        ' earlier sites already rewritten, while reaching the list's end returns 1.
        For a = 2 To 変更リスト.Length - 1
            j = 変更リスト(a)
            If j = 0 Then
                プログラム変更チェック = 0
                Exit Function
            End If
            ' Bits 24-31 give bk1, bits 20-23 give bk2 and bits 0-19 give the offset, so
            ' &H04312345 yields bk1 = 4, bk2 = 3 and j = &H12345. j + 2 must stay inside WRKデータ.
            bk1 = CByte(j >> 24 And 255)
            bk2 = CByte(j >> 20 And 15)
            j = j And 1048575

            If (adr_2000_skp_sw <> 0) And (WRKデータ(j + 1) = 0) And (WRKデータ(j + 2) = 32) And ((WRKデータ(j + 0) = 141) Or (WRKデータ(j + 0) = 142) Or (WRKデータ(j + 0) = 140)) Then
                '例外スキップ
            ElseIf (マッパー番号 = 18) And ((WRKデータ(j + 0) = 141) Or (WRKデータ(j + 0) = 142) Or (WRKデータ(j + 0) = 140) Or (WRKデータ(j + 0) = 157) Or (WRKデータ(j + 0) = 153)) Then
                ' A mapper 18 sequence gets 32 plus a table address rather than the bk1/bk2 form.
                ' A first byte outside the five listed values falls to the default patch.
                m18 = 0
                For k = 0 To (MAP18_INS_LST.Length - 1)
                    ' The third byte ranks above the second, so bytes 140, 2, 33 give 140*65536 +
                    ' 33*256 + 2 = 9183490.
                    m = CInt((WRKデータ(j + 0) * 256 * 256)) + CInt((WRKデータ(j + 2) * 256)) + CInt(WRKデータ(j + 1))
                    If m = MAP18_INS_LST(k) Then
                        WRKデータ(j + 0) = 32
                        WRKデータ(j + 1) = CByte(MAP18_ADR_LST(k) And 255)
                        WRKデータ(j + 2) = CByte(MAP18_ADR_LST(k) >> 8 And 255)
                        m18 = 1
                        Exit For
                    End If
                Next
                ' When no key matched, the bytes stay unchanged and are shown as unpadded hex, so
                ' any byte below 16 prints as one digit.
                If m18 = 0 Then
                    MsgBox("マッパー１８のアドレスリストが見つかりません" & Hex((WRKデータ(j + 0))) & Hex(WRKデータ(j + 1)) & Hex(WRKデータ(j + 2)))
                End If
            Else
                ' This case has no action of its own, so such sequences continue to the checks
                ' below.
                If (マッパー番号 = 19) And ((WRKデータ(j + 1) = 0) And (WRKデータ(j + 2) = 32)) Then
                    ' Namcotの場合改造を必要としないページ切替を含む
                End If
                ' For mapper 19, a second byte of 0 with a third byte of 72 or 80 fills all three
                ' bytes with 234 instead of the bank patch.
                If (マッパー番号 = 19) And ((WRKデータ(j + 1) = 0) And ((WRKデータ(j + 2) = 72) Or (WRKデータ(j + 2) = 80))) Then
                    'マシーンロボクラシス等：チップ容量が多くＰＰの改造で解決できないもの
                    WRKデータ(j + 0) = 234
                    WRKデータ(j + 1) = 234
                    WRKデータ(j + 2) = 234
                Else
                    ' By default the sequence becomes 32, then bk1, then バンクアドレス変更Ｈ plus bk2.
                    WRKデータ(j + 0) = 32
                    WRKデータ(j + 1) = bk1
                    ' バンクアドレス変更Ｈ + bk2 must stay within 0-255; a larger sum keeps only its low 8 bits.
                    WRKデータ(j + 2) = CByte(バンクアドレス変更Ｈ + bk2)
                    'マッパー依存処理（マッパー４）２０１７．１１．１１
                    If (マッパー番号 = 4) And (bk1 = 0) Then
                        ' For mapper 4, a bk1 of 0, 4 or 8 replaces all three bytes with 141, 142
                        ' or 140 followed by &HF7 and &H5F. Any other bk1 keeps the default patch.
                        WRKデータ(j + 0) = 141
                        WRKデータ(j + 1) = &HF7
                        WRKデータ(j + 2) = &H5F
                    End If
                    If (マッパー番号 = 4) And (bk1 = 4) Then
                        WRKデータ(j + 0) = 142
                        WRKデータ(j + 1) = &HF7
                        WRKデータ(j + 2) = &H5F
                    End If
                    If (マッパー番号 = 4) And (bk1 = 8) Then
                        WRKデータ(j + 0) = 140
                        WRKデータ(j + 1) = &HF7
                        WRKデータ(j + 2) = &H5F
                    End If
                    'マッパー依存処理（マッパー６９）２０１８．３．１
                    If (マッパー番号 = 69) And (bk1 = 0) Then
                        ' Mapper 69 uses the same bk1 mapping and bytes as mapper 4.
                        WRKデータ(j + 0) = 141
                        WRKデータ(j + 1) = &HF7
                        WRKデータ(j + 2) = &H5F
                    End If
                    If (マッパー番号 = 69) And (bk1 = 4) Then
                        WRKデータ(j + 0) = 142
                        WRKデータ(j + 1) = &HF7
                        WRKデータ(j + 2) = &H5F
                    End If
                    If (マッパー番号 = 69) And (bk1 = 8) Then
                        WRKデータ(j + 0) = 140
                        WRKデータ(j + 1) = &HF7
                        WRKデータ(j + 2) = &H5F
                    End If
                End If
            End If
        Next
        プログラム変更チェック = 1
    End Function

End Module
