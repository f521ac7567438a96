' Patches the program bytes of an NSF file and fills a routine template to go with them. NSF処理
' first reads the play counts and the load, init and play addresses from the header bytes in
' NSFヘダー, and writes them into NSFRTN_REC, which comes from the NSFRTN resource. It then scans
' CHRデータ one byte at a time. Stores to $4015, $5FF8 and $5FFA become JSR calls whose targets are
' read from fixed byte pairs of NSFRTN_REC, so the template has to be loaded before any scan. It
' also counts stores and loads that touch $5FF8-$5FFF, and turns stores to $8000, $8001, $A000 and
' $A001 into NOPs. Results stay in form fields: the patched CHRデータ, NSFRTN_REC, NsfBankSwitch2 and
' the counters.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------------------------------------------------
    'NSFファイル変換処理
    '--------------------------------------------------------------------------------------------------------------
    Private Sub NSF処理()
        ' a is the byte offset into CHRデータ used by every scan; b, c and d hold the three-byte
        ' search patterns, and e and f receive bank slot indices from 0 to 7.
        Dim a As Integer
        Dim b As Byte()
        Dim c As Byte()
        Dim d As Byte()
        Dim e As Byte
        Dim f As Byte

        '再生間隔×回数＝再生時間(秒)
        NSF_SND_CTR = NSFヘダー(6)
        ' Header bytes 6 and 7 feed the two counters that are written into NSFRTN_REC(5) and
        ' NSFRTN_REC(4) further down.
        NSF_INT_CTR = NSFヘダー(7)
        ' The decrement is skipped when the value is already zero, so a header value of 0 stays 0
        ' while 3 becomes 2.
        If NSF_INT_CTR <> &H0 Then
            NSF_INT_CTR -= 1                                                      'INT処理回数デクリメント
        End If
        ' Each address is a low-first byte pair: the low byte plus the high byte times 256, so
        ' bytes &H00 and &H80 give &H8000.
        NSF_LOD_ADR = NSFヘダー(8) + (NSFヘダー(9) * 256)                      'NSF読込アドレス
        NSF_INT_ADR = NSFヘダー(10) + (NSFヘダー(11) * 256)                    'INT処理開始アドレス
        NSF_PLY_ADR = NSFヘダー(12) + (NSFヘダー(13) * 256)                    '再生処理開始アドレス
        NSF_EXT_FLG = NSFヘダー(123)                                             '拡張子
        MemCopy2(NSFヘダー, &H70, NSF_BNK_ARA, 0, 8)               'バンク情報
        NSF_FIL_SIZ = PRGサイズ                                               'ファイルサイズ設定
        ' NsfBankSwitch2 becomes 1 when the data would run past the 64 KB address space. Load
        ' address &H8000 with PRGサイズ &H9000 ends at &H11000 and gives 1, while &H8000 with &H8000
        ' ends exactly at &H10000 and gives 0.
        If (NSF_LOD_ADR + NSF_FIL_SIZ) > &H10000 Then
            NsfBankSwitch2 = &H1
        Else
            NsfBankSwitch2 = &H0
        End If

        ' The patch loops below read offsets 16 to 57 of NSFRTN_REC as JSR targets, so the
        ' template must be assigned before any of them run.
        NSFRTN_REC = My.Resources.NSFRTN
        ' Only the low byte of each counter fits its slot; the And &HFF mask drops everything
        ' above 255.
        NSFRTN_REC(4) = NSF_INT_CTR And &HFF

        NSFRTN_REC(5) = NSF_SND_CTR And &HFF
        ' Bytes 6 and 7 always get &H28 and &H04, whatever the header holds.
        NSFRTN_REC(6) = &H28
        NSFRTN_REC(7) = &H4
        ' NSF_BNK_C000_SW is read here before it is reset to 0 further down, so this slot gets the
        ' value the field held when the method was called.
        NSFRTN_REC(8) = NSF_BNK_C000_SW                                                           'バンクスイッチ(初期値 = 0)
        ' Shift binds tighter than And, so the high byte is (address >> 8) And &HFF; &H8123 is
        ' stored as &H23, &H81.
        NSFRTN_REC(12) = NSF_INT_ADR And &HFF
        NSFRTN_REC(13) = NSF_INT_ADR >> 8 And &HFF

        NSFRTN_REC(14) = NSF_PLY_ADR And &HFF
        NSFRTN_REC(15) = NSF_PLY_ADR >> 8 And &HFF

        ' The three patterns are absolute stores to $4015, the operand written low byte first,
        ' using opcodes &H8D, &H8E and &H8C, which the messages below name STA, STX and STY.
        b = {&H8D, &H15, &H40}
        c = {&H8E, &H15, &H40}
        d = {&H8C, &H15, &H40}
        ' The counter is cleared even when the switch is off, so it reads 0 when no sound patching
        ' is done.
        NSF_SND_変更件数 = 0
        If NSF_SND_変更SW <> &H0 Then
            ' The scan moves one byte at a time without decoding instructions, so a matching
            ' sequence is rewritten wherever it lies, including inside operands or data; the
            ' highest start index checked is PRGサイズ - 4.
            For a = 0 To PRGサイズ - 1 - 3
                If (CHRデータ(a + 0) = b(0)) And (CHRデータ(a + 1) = b(1)) And (CHRデータ(a + 2) = b(2)) Then
                    ' &H20 is the 6502 JSR opcode, so the three-byte store becomes a three-byte
                    ' call to the address in NSFRTN_REC(16) and (17), and every later byte keeps
                    ' its offset.
                    CHRデータ(a + 0) = &H20
                    CHRデータ(a + 1) = NSFRTN_REC(16)        'サウンドBGM切替処理
                    CHRデータ(a + 2) = NSFRTN_REC(17)        'サウンドBGM切替処理
                    NSF_SND_変更件数 += 1
                Else
                End If
            Next a

            ' Each earlier pass changed its first byte to &H20, so a site it already patched
            ' cannot match this pattern.
            For a = 0 To PRGサイズ - 1 - 3
                If (CHRデータ(a + 0) = c(0)) And (CHRデータ(a + 1) = c(1)) And (CHRデータ(a + 2) = c(2)) Then
                    CHRデータ(a + 0) = &H20
                    CHRデータ(a + 1) = NSFRTN_REC(18)        'サウンドBGM切替処理
                    CHRデータ(a + 2) = NSFRTN_REC(19)        'サウンドBGM切替処理
                    NSF_SND_変更件数 += 1
                Else
                End If
            Next a

            For a = 0 To PRGサイズ - 1 - 3
                If (CHRデータ(a + 0) = d(0)) And (CHRデータ(a + 1) = d(1)) And (CHRデータ(a + 2) = d(2)) Then
                    CHRデータ(a + 0) = &H20
                    CHRデータ(a + 1) = NSFRTN_REC(20)        'サウンドBGM切替処理
                    CHRデータ(a + 2) = NSFRTN_REC(21)        'サウンドBGM切替処理
                    NSF_SND_変更件数 += 1
                Else
                End If
            Next a
        End If

        ' Slot indices 0 to 7 stand for $5FF8 to $5FFF; the counters are cleared before the pass
        ' counts stores into them.
        For a = 0 To 7
            NSF_BNK_変更件数(a) = 0
        Next a
        NSF_BNK_変更総件数 = 0
        NSF_BNK_C000_SW = 0

        For a = 0 To PRGサイズ - 1 - 3
            ' A store targets $5FF8-$5FFF only when, after one of these five opcodes, the high
            ' operand byte is &H5F and the low byte lies between &HF8 and &HFF.
            If (CHRデータ(a + 0) = &H8D) Or (CHRデータ(a + 0) = &H8E) Or (CHRデータ(a + 0) = &H8C) Or (CHRデータ(a + 0) = &H9D) Or (CHRデータ(a + 0) = &H99) Then
                If CHRデータ(a + 2) = &H5F Then
                    If (CHRデータ(a + 1) >= &HF8) And (CHRデータ(a + 1) <= &HFF) Then
                        ' The slot is the low nibble minus 8: &HF8 gives 0, &HFA gives &HA - 8 =
                        ' 2, &HFF gives 7; the range check above keeps it within 0 to 7.
                        e = (CHRデータ(a + 1) And &HF) - 8
                        NSF_BNK_変更件数(e) += 1
                        ' Every matched store is counted, but only stores to $5FF8 and $5FFA are
                        ' rewritten below. The other slots are at most reported, and $5FFC gets
                        ' neither a rewrite nor a message.
                        NSF_BNK_変更総件数 += 1

                        ' Each opcode has its own JSR target pair, in the order &H8D, &H8E, &H8C,
                        ' &H9D, &H99: for $5FF8 these are NSFRTN_REC(32) to (41), and for $5FFA
                        ' they are (48) to (57).
                        If ((CHRデータ(a + 0) = &H8D) And (CHRデータ(a + 1) = &HF8)) Then
                            CHRデータ(a + 0) = &H20
                            CHRデータ(a + 1) = NSFRTN_REC(32)        'バンク切り替え用コマンド
                            CHRデータ(a + 2) = NSFRTN_REC(33)        'バンク切り替え用コマンド
                            ' With NSF_MSG_DSP_SW at 1, a box shows the 4 KB block of the file
                            ' offset, the CPU address and the matched instruction. At offset
                            ' &H1234 with load address &H8000 the text reads "1 9234 STA 5FF8".
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FF8")
                        ElseIf ((CHRデータ(a + 0) = &H8E) And (CHRデータ(a + 1) = &HF8)) Then
                            CHRデータ(a + 0) = &H20
                            CHRデータ(a + 1) = NSFRTN_REC(34)        'バンク切り替え用コマンド
                            CHRデータ(a + 2) = NSFRTN_REC(35)        'バンク切り替え用コマンド
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FF8")
                        ElseIf ((CHRデータ(a + 0) = &H8C) And (CHRデータ(a + 1) = &HF8)) Then
                            CHRデータ(a + 0) = &H20
                            CHRデータ(a + 1) = NSFRTN_REC(36)        'バンク切り替え用コマンド
                            CHRデータ(a + 2) = NSFRTN_REC(37)        'バンク切り替え用コマンド
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STY 5FF8")
                        ElseIf ((CHRデータ(a + 0) = &H9D) And (CHRデータ(a + 1) = &HF8)) Then
                            CHRデータ(a + 0) = &H20
                            CHRデータ(a + 1) = NSFRTN_REC(38)        'バンク切り替え用コマンド
                            CHRデータ(a + 2) = NSFRTN_REC(39)        'バンク切り替え用コマンド
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FF8,X")
                        ElseIf ((CHRデータ(a + 0) = &H99) And (CHRデータ(a + 1) = &HF8)) Then
                            CHRデータ(a + 0) = &H20
                            CHRデータ(a + 1) = NSFRTN_REC(40)        'バンク切り替え用コマンド
                            CHRデータ(a + 2) = NSFRTN_REC(41)        'バンク切り替え用コマンド
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FF8,Y")
                        ElseIf ((CHRデータ(a + 0) = &H8D) And (CHRデータ(a + 1) = &HFA)) Then
                            CHRデータ(a + 0) = &H20
                            CHRデータ(a + 1) = NSFRTN_REC(48)        'バンク切り替え用コマンド
                            CHRデータ(a + 2) = NSFRTN_REC(49)        'バンク切り替え用コマンド
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FFA")
                        ElseIf ((CHRデータ(a + 0) = &H8E) And (CHRデータ(a + 1) = &HFA)) Then
                            CHRデータ(a + 0) = &H20
                            CHRデータ(a + 1) = NSFRTN_REC(50)        'バンク切り替え用コマンド
                            CHRデータ(a + 2) = NSFRTN_REC(51)        'バンク切り替え用コマンド
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FFA")
                        ElseIf ((CHRデータ(a + 0) = &H8C) And (CHRデータ(a + 1) = &HFA)) Then
                            CHRデータ(a + 0) = &H20
                            CHRデータ(a + 1) = NSFRTN_REC(52)        'バンク切り替え用コマンド
                            CHRデータ(a + 2) = NSFRTN_REC(53)        'バンク切り替え用コマンド
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STY 5FFA")
                        ElseIf ((CHRデータ(a + 0) = &H9D) And (CHRデータ(a + 1) = &HFA)) Then
                            CHRデータ(a + 0) = &H20
                            CHRデータ(a + 1) = NSFRTN_REC(54)        'バンク切り替え用コマンド
                            CHRデータ(a + 2) = NSFRTN_REC(55)        'バンク切り替え用コマンド
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FFA,X")
                        ElseIf ((CHRデータ(a + 0) = &H99) And (CHRデータ(a + 1) = &HFA)) Then
                            CHRデータ(a + 0) = &H20
                            CHRデータ(a + 1) = NSFRTN_REC(56)        'バンク切り替え用コマンド
                            CHRデータ(a + 2) = NSFRTN_REC(57)
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FFA,Y")
                        ElseIf ((CHRデータ(a + 0) = &H8D) And (CHRデータ(a + 1) = &HF9)) Then
                            ' Stores to $5FF9, $5FFB, $5FFD, $5FFE and $5FFF stay unchanged; they
                            ' are only counted and, when NSF_MSG_DSP_SW is 1, shown.
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FF9")
                        ElseIf ((CHRデータ(a + 0) = &H8E) And (CHRデータ(a + 1) = &HF9)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FF9")
                        ElseIf ((CHRデータ(a + 0) = &H8C) And (CHRデータ(a + 1) = &HF9)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STY 5FF9")
                        ElseIf ((CHRデータ(a + 0) = &H9D) And (CHRデータ(a + 1) = &HF9)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FF9,X")
                        ElseIf ((CHRデータ(a + 0) = &H99) And (CHRデータ(a + 1) = &HF9)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FF9,Y")
                        ElseIf ((CHRデータ(a + 0) = &H8D) And (CHRデータ(a + 1) = &HFB)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FFB")
                        ElseIf ((CHRデータ(a + 0) = &H8E) And (CHRデータ(a + 1) = &HFB)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FFB")
                        ElseIf ((CHRデータ(a + 0) = &H8C) And (CHRデータ(a + 1) = &HFB)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STY 5FFB")
                        ElseIf ((CHRデータ(a + 0) = &H9D) And (CHRデータ(a + 1) = &HFB)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FFB,X")
                        ElseIf ((CHRデータ(a + 0) = &H99) And (CHRデータ(a + 1) = &HFB)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FFB,Y")
                        ElseIf ((CHRデータ(a + 0) = &H8D) And (CHRデータ(a + 1) = &HFD)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FFD")
                        ElseIf ((CHRデータ(a + 0) = &H8E) And (CHRデータ(a + 1) = &HFD)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FFD")
                        ElseIf ((CHRデータ(a + 0) = &H8C) And (CHRデータ(a + 1) = &HFD)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STY 5FFD")
                        ElseIf ((CHRデータ(a + 0) = &H9D) And (CHRデータ(a + 1) = &HFD)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FFD,X")
                        ElseIf ((CHRデータ(a + 0) = &H99) And (CHRデータ(a + 1) = &HFD)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FFD,Y")
                        ElseIf ((CHRデータ(a + 0) = &H8D) And (CHRデータ(a + 1) = &HFE)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FFE")
                        ElseIf ((CHRデータ(a + 0) = &H8E) And (CHRデータ(a + 1) = &HFE)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FFE")
                        ElseIf ((CHRデータ(a + 0) = &H8C) And (CHRデータ(a + 1) = &HFE)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STY 5FFE")
                        ElseIf ((CHRデータ(a + 0) = &H9D) And (CHRデータ(a + 1) = &HFE)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FFE,X")
                        ElseIf ((CHRデータ(a + 0) = &H99) And (CHRデータ(a + 1) = &HFE)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FFE,Y")
                        ElseIf ((CHRデータ(a + 0) = &H8D) And (CHRデータ(a + 1) = &HFF)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FFF")
                        ElseIf ((CHRデータ(a + 0) = &H8E) And (CHRデータ(a + 1) = &HFF)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FFF")
                        ElseIf ((CHRデータ(a + 0) = &H8C) And (CHRデータ(a + 1) = &HFF)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STY 5FFF")
                        ElseIf ((CHRデータ(a + 0) = &H9D) And (CHRデータ(a + 1) = &HFF)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STA 5FFF,X")
                        ElseIf ((CHRデータ(a + 0) = &H99) And (CHRデータ(a + 1) = &HFF)) Then
                            If (NSF_MSG_DSP_SW = 1) Then MsgBox(Hex((a And &HF000) >> 12) & " " & Hex(a + NSF_LOD_ADR) & " STX 5FFF,Y")
                        Else
                        End If
                    Else
                    End If
                Else
                End If
            Else
            End If
        Next a

        ' Reads of the bank registers are counted in their own array, cleared here and filled by a
        ' separate pass.
        For a = 0 To 7
            NSF_BNK_参照件数(a) = 0
        Next a
        For a = 0 To PRGサイズ - 1 - 3
            ' &HAD, &HAE, &HAC, &HBD and &HB9 are the 6502 loads LDA, LDX and LDY absolute and LDA
            ' absolute,X and absolute,Y; matching reads of $5FF8-$5FFF are only counted, never
            ' rewritten.
            If (CHRデータ(a + 0) = &HAD) Or (CHRデータ(a + 0) = &HAE) Or (CHRデータ(a + 0) = &HAC) Or (CHRデータ(a + 0) = &HBD) Or (CHRデータ(a + 0) = &HB9) Then
                If CHRデータ(a + 2) = &H5F Then
                    If (CHRデータ(a + 1) >= &HF8) And (CHRデータ(a + 1) <= &HFF) Then
                        ' This uses the same slot arithmetic as for stores: &HFD gives &HD - 8 =
                        ' 5.
                        f = (CHRデータ(a + 1) And &HF) - 8
                        NSF_BNK_参照件数(f) += 1
                    Else
                    End If
                Else
                End If
            Else
            End If
        Next a

        For a = 0 To PRGサイズ - 1 - 3
            ' Only stores with opcode &H8D, &H8E or &H8C whose operand is $8000, $8001, $A000 or
            ' $A001 match; sites already turned into JSR start with &H20 and are skipped.
            If (CHRデータ(a + 0) = &H8D) Or (CHRデータ(a + 0) = &H8E) Or (CHRデータ(a + 0) = &H8C) Then
                If (CHRデータ(a + 1) = &H0) Or (CHRデータ(a + 1) = &H1) Then
                    If (CHRデータ(a + 2) = &H80) Or (CHRデータ(a + 2) = &HA0) Then
                        ' &HEA is the 6502 NOP, so the store becomes three NOPs; the write is gone
                        ' while the length and all following offsets stay the same.
                        CHRデータ(a + 0) = &HEA
                        CHRデータ(a + 1) = &HEA
                        CHRデータ(a + 2) = &HEA
                    Else
                    End If
                Else
                End If
            Else
            End If
        Next a
    End Sub
End Class
