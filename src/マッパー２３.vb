' Identifies which program is loaded in the WRKデータ buffer by testing it against a fixed series of
' Integer signature tables. It then overwrites bytes at fixed absolute offsets in that buffer with
' the patch for the first table that matches. VerifyProgramAndPatch passes each table to
' プログラム変更チェック in turn and treats a result of 0 as a match. On a match it copies a byte array or a
' run of literal bytes into the buffer and returns 0. If only the final table matches, control
' passes to ドラキュラくん, which applies a much longer list of writes. Otherwise the nonzero check
' result is returned unchanged, and the buffer is the only state the routines share.
Option Strict Off
Option Explicit On
''' <summary>
''' Every table is a module-level array, so all routines share them, and the Public ones can be
''' changed from outside. A changed entry alters what later calls compare or copy.
''' </summary>
Module マッパー２３
    '*******************************************************************************
    '*                                  マッパー２３
    '*******************************************************************************
    Public ram_mod_234() As Integer = { _
    115764, _
    9240720, _
    201442356, _
    115894, _
    536986809, _
    134333640, _
    201444380, _
    &H0 _
    }

    ''' <summary>
    ''' Like the other ram_mod tables, this one holds signed Integer values, some of them negative,
    ''' and ends with an &amp;H0 entry. It also begins with &amp;H0, as ram_mod_238 does. It is
    ''' checked eighth, and its match branch writes literal bytes instead of copying an array.
    ''' </summary>
    Public ram_mod_236() As Integer = { _
    &H0, _
    -1722285260, _
    127148, _
    134344892, _
    201443691, _
    201452536, _
    536998063, _
    536998080, _
    &H0 _
    }

    Public ram_mod_237() As Integer = { _
    114988, _
    9175168, _
    134332716, _
    536985904, _
    &H0 _
    }

    ''' <summary>
    ''' Checked ninth, after every other table except ram_mod_023_07. Its match branch writes
    ''' two-byte and three-byte sequences at twelve offsets between &amp;H1F981 and &amp;H1FEA8.
    ''' </summary>
    Public ram_mod_238() As Integer = { _
    &H0, _
    2144089098, _
    129282, _
    201455885, _
    537000199, _
    738326710, _
    604109084, _
    671218575, _
    604109976, _
    604110052, _
    604110484, _
    671219563, _
    1140979898, _
    1006762274, _
    1140980631, _
    1140980840, _
    1006763166, _
    1006763242, _
    1006763678, _
    1073872751, _
    1543633097, _
    1409415464, _
    1476524925, _
    1409416171, _
    1409416231, _
    1409416356, _
    1409416432, _
    1476525939, _
    1946286285, _
    1812068654, _
    1946286979, _
    1812069546, _
    1812069622, _
    1812070059, _
    1879179127, _
    -1946027907, _
    -2080245449, _
    -2080244532, _
    -1543374710, _
    -1677592259, _
    -1677591342, _
    -1140721513, _
    -1274939069, _
    -1274938152, _
    -738068316, _
    -872285879, _
    -872284962, _
    &H0 _
    }

    Public ram_mod_235() As Integer = { _
    115016, _
    9240704, _
    115016, _
    536985931, _
    201441803, _
    &H0 _
    }

    ''' <summary>
    ''' Checked seventh. A match copies パロディウスだ_mod to offset &amp;H1ED8D.
    ''' </summary>
    Public ram_mod_239() As Integer = { _
    65587, _
    9240720, _
    201392179, _
    201393608, _
    201404554, _
    201405265, _
    201415858, _
    268556623, _
    201447767, _
    335665994, _
    201448317, _
    201448598, _
    201449569, _
    201449728, _
    201450893, _
    201450901, _
    201452638, _
    201452874, _
    1409412593, _
    1610739188, _
    1812065783, _
    2013392378, _
    -2080248321, _
    -1878921724, _
    -1677595127, _
    -1476268530, _
    -2080248300, _
    -1878921705, _
    -1677595110, _
    -1476268515, _
    -1274941920, _
    -1073615325, _
    -872288730, _
    -670962135, _
    604106287, _
    805432882, _
    1006759477, _
    1208086072, _
    1409412667, _
    1610739262, _
    1812065857, _
    2013392452, _
    129794, _
    402782984, _
    201457232, _
    201457374, _
    &H0 _
    }

    ''' <summary>
    ''' The last table tested. It is the only one whose nonzero check result is passed back to the
    ''' caller, and it is the only one whose match calls another routine instead of patching inline.
    ''' </summary>
    Public ram_mod_023_07() As Integer = { _
    120282, _
    9371535, _
    67229146, _
    67233617, _
    67233780, _
    134343038, _
    134343143, _
    67239123, _
    67239293, _
    67239311, _
    67239365, _
    67239383, _
    67239533, _
    67239545, _
    67239568, _
    67239582, _
    67239804, _
    67239831, _
    201407165, _
    201407175, _
    201407214, _
    201444383, _
    201444438, _
    268554486, _
    201445669, _
    268554563, _
    201445744, _
    201445800, _
    268554701, _
    268554784, _
    201446037, _
    201446061, _
    268554967, _
    268555013, _
    268555084, _
    268555137, _
    268555176, _
    201446363, _
    268555266, _
    268555292, _
    268555362, _
    268555536, _
    201456831, _
    335674693, _
    201457003, _
    201457064, _
    469882334, _
    469886805, _
    469886968, _
    536996226, _
    536996331, _
    469892311, _
    469892481, _
    469892499, _
    469892553, _
    469892571, _
    469892721, _
    469892733, _
    469892756, _
    469892770, _
    469892984, _
    469893019, _
    671207645, _
    671207677, _
    671208015, _
    805425376, _
    805425408, _
    805425746, _
    1073860823, _
    1073860868, _
    1073861205, _
    1006752700, _
    1073872715, _
    1208078554, _
    1208078599, _
    1208078936, _
    1275188159, _
    1275199296, _
    1476514001, _
    1476514059, _
    1476525895, _
    1610731732, _
    1610731790, _
    1677852483, _
    1879167179, _
    1879167330, _
    1812059159, _
    1812059195, _
    2013384910, _
    2013385061, _
    2013385746, _
    2013385782, _
    -2013146939, _
    -1878929208, _
    -1610493761, _
    -1610493604, _
    -1476276030, _
    -1476275873, _
    -1207840583, _
    -1207840426, _
    -1274949062, _
    -1274948998, _
    -1073622852, _
    -1073622695, _
    -1006513603, _
    -1006513539, _
    -805187405, _
    -805187248, _
    -872295886, _
    -872295820, _
    -670969674, _
    -670969517, _
    -603860427, _
    -603860361, _
    &H0 _
    }

    ''' <summary>
    ''' Checked first, so if the buffer would satisfy more than one table, the patch for this table
    ''' wins and the remaining tables are never examined.
    ''' </summary>
    Public ram_mod_231() As Integer = { _
    115325, _
    9240720, _
    201441917, _
    115656, _
    536986571, _
    201443538, _
    &H0 _
    }

    Public ram_mod_232() As Integer = { _
    115520, _
    9240720, _
    201442112, _
    115700, _
    536986615, _
    201444033, _
    &H0 _
    }

    Public ram_mod_233() As Integer = { _
    129423, _
    9175168, _
    134347151, _
    537000339, _
    &H0 _
    }

    ''' <summary>
    ''' Copied byte for byte when ram_mod_232 matches. Its 77 bytes land at &amp;H1C2F0 through
    ''' &amp;H1C33C, because the last index 76 is &amp;H4C.
    ''' </summary>
    Public 月風魔伝_mod() As Byte = { _
    &HAD, &HCC, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H20, &H51, _
    &H18, &H69, &H1, &H8D, &H21, &H51, &HAD, &HCD, &H7, &H18, _
    &H6D, &HFB, &H5F, &H8D, &H22, &H51, &H18, &H69, &H1, &H8D, _
    &H23, &H51, &HAD, &HCE, &H7, &H18, &H6D, &HFB, &H5F, &H4C, _
    &H1D, &HC3, &H4C, &H10, &HC3, &H8D, &H24, &H51, &H8D, &H28, _
    &H51, &H69, &H1, &H8D, &H25, &H51, &H8D, &H29, &H51, &H18, _
    &H69, &H1, &H8D, &H26, &H51, &H8D, &H2A, &H51, &H18, &H69, _
    &H1, &H8D, &H27, &H51, &H8D, &H2B, &H51}

    ''' <summary>
    ''' Its 104 bytes land at &amp;H1C212 through &amp;H1C279 when ram_mod_231 matches. The runs of
    ''' &amp;H0 inside are copied too, so they overwrite whatever the buffer held at those
    ''' positions.
    ''' </summary>
    Public WaiWaiWorld1Patch() As Byte = { _
    &HAD, &HF7, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H20, &H51, _
    &HAD, &HF8, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H21, &H51, _
    &HAD, &HF9, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H22, &H51, _
    &HAD, &HFA, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H23, &H51, _
    &H4C, &H46, &HC2, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
    &H0, &H0, &HAD, &HFB, &H7, &H18, &H6D, &HFB, &H5F, &H8D, _
    &H24, &H51, &H8D, &H28, &H51, &HAD, &HFC, &H7, &H18, &H6D, _
    &HFB, &H5F, &H8D, &H25, &H51, &H8D, &H29, &H51, &HAD, &HFD, _
    &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H26, &H51, &H8D, &H2A, _
    &H51, &HAD, &HFE, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H27, _
    &H51, &H8D, &H2B, &H51}

    Public WaiWaiWorld2Patch() As Byte = { _
    &H29, &H3, &HD0, &H6, &HA9, &H44, &H8D, &H5, &H51, &H60, &HA9, &H50, &H8D, &H5, _
    &H51, &H60}

    ''' <summary>
    ''' Private, unlike the other patch arrays, so only this module can read it. Its 69 bytes are
    ''' copied to &amp;H1C1C3 through &amp;H1C207 when ram_mod_235 matches.
    ''' </summary>
    Private ドラゴンスクロール_mod() As Byte = { _
    &HB9, &H4B, &HC2, &H18, &H6D, &HFB, &H5F, &H8D, &H20, &H51, _
    &H69, &H1, &H8D, &H21, &H51, &H69, &H1, &H8D, &H22, &H51, _
    &H18, &H69, &H1, &H8D, &H23, &H51, &HB9, &H4C, &HC2, &H18, _
    &H6D, &HFB, &H5F, &H8D, &H24, &H51, &H8D, &H28, &H51, &H69, _
    &H1, &H8D, &H25, &H51, &H8D, &H29, &H51, &H69, &H1, &H8D, _
    &H26, &H51, &H8D, &H2A, &H51, &H69, &H1, &H8D, &H27, &H51, _
    &H8D, &H2B, &H51, &HA9, &H44, &H8D, &H5, &H51, &H60}

    ''' <summary>
    ''' Its 102 bytes are copied to &amp;H1C139 through &amp;H1C19E when ram_mod_237 matches.
    ''' </summary>
    Public じゃりん子チエ_mod() As Byte = { _
    &HA5, &H86, &H18, &H6D, &HFB, &H5F, &H8D, &H20, &H51, _
    &HA5, &H87, &H18, &H6D, &HFB, &H5F, &H8D, &H21, &H51, _
    &HA5, &H88, &H18, &H6D, &HFB, &H5F, &H8D, &H22, &H51, _
    &HA5, &H89, &H18, &H6D, &HFB, &H5F, &H8D, &H23, &H51, _
    &H4C, &H69, &HC1, _
    &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
    &HA5, &H8A, &H18, &H6D, &HFB, &H5F, &H8D, &H24, &H51, &H8D, &H28, &H51, _
    &HA5, &H8B, &H18, &H6D, &HFB, &H5F, &H8D, &H25, &H51, &H8D, &H29, &H51, _
    &HA5, &H8C, &H18, &H6D, &HFB, &H5F, &H8D, &H26, &H51, &H8D, &H2A, &H51, _
    &HA5, &H8D, &H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, &H51, _
    &HA9, &H44, &H8D, &H5, &H51, &H60}

    ''' <summary>
    ''' Its 110 bytes are copied to &amp;H1FACE through &amp;H1FB3B when ram_mod_233 matches.
    ''' </summary>
    Public 魂斗羅_mod() As Byte = { _
    &HAD, &HF0, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H20, &H51, _
    &HAD, &HF1, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H21, &H51, _
    &HAD, &HF2, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H22, &H51, _
    &HAD, &HF3, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H23, &H51, _
    &H4C, &H2, &HFB, _
    &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
    &HAD, &HF4, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H24, &H51, &H8D, &H28, &H51, _
    &HAD, &HF5, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H25, &H51, &H8D, &H29, &H51, _
    &HAD, &HF6, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H26, &H51, &H8D, &H2A, &H51, _
    &HAD, &HF7, &H7, &H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, &H51, _
    &HA9, &H44, &H8D, &H5, &H51, &H60}

    ''' <summary>
    ''' Its 105 bytes are copied to &amp;H1C442 through &amp;H1C4AA when ram_mod_234 matches.
    ''' </summary>
    Public GoemonPatch() As Byte = { _
    &HAD, &H95, &H1, &H18, &H6D, &HFB, &H5F, &H8D, &H20, &H51, _
    &HAD, &H96, &H1, &H18, &H6D, &HFB, &H5F, &H8D, &H21, &H51, _
    &HAD, &H97, &H1, &H18, &H6D, &HFB, &H5F, &H8D, &H22, &H51, _
    &HAD, &H98, &H1, &H18, &H6D, &HFB, &H5F, &H8D, &H23, &H51, _
    &H4C, &H76, &HC4, _
    &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
    &HAD, &H91, &H1, &H18, &H6D, &HFB, &H5F, &H8D, &H24, &H51, &H8D, &H28, &H51, _
    &HAD, &H92, &H1, &H18, &H6D, &HFB, &H5F, &H8D, &H25, &H51, &H8D, &H29, &H51, _
    &HAD, &H93, &H1, &H18, &H6D, &HFB, &H5F, &H8D, &H26, &H51, &H8D, &H2A, &H51, _
    &HAD, &H94, &H1, &H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, &H51, _
    &H60}

    ''' <summary>
    ''' Its 98 bytes are copied to &amp;H1ED8D through &amp;H1EDEE when ram_mod_239 matches.
    ''' </summary>
    Public パロディウスだ_mod() As Byte = { _
    &HA5, &H87, &H18, &H6D, &HFB, &H5F, &H8D, &H20, &H51, _
    &HA5, &H88, &H18, &H6D, &HFB, &H5F, &H8D, &H21, &H51, _
    &HA5, &H89, &H18, &H6D, &HFB, &H5F, &H8D, &H22, &H51, _
    &HA5, &H8A, &H18, &H6D, &HFB, &H5F, &H8D, &H23, &H51, _
    &H60, _
    &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
    &HA5, &H83, &H18, &H6D, &HFB, &H5F, &H8D, &H24, &H51, &H8D, &H28, &H51, _
    &HA5, &H84, &H18, &H6D, &HFB, &H5F, &H8D, &H25, &H51, &H8D, &H29, &H51, _
    &HA5, &H85, &H18, &H6D, &HFB, &H5F, &H8D, &H26, &H51, &H8D, &H2A, &H51, _
    &HA5, &H86, &H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, &H51, _
    &H60}

    ''' <summary>
    ''' The tables are checked in the order 231, 232, 235, 237, 233, 234, 239, 236, 238, then
    ''' 023_07. Each matching branch ends with Exit Function or Return, so one call applies at most
    ''' one patch. Reordering the ElseIf chain changes which patch wins when several tables match.
    ''' </summary>
    Public Function VerifyProgramAndPatch() As Integer
        '
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim m As Integer
        Dim n As Integer
        Dim o As Integer
        Dim p As Integer
        Dim q As Integer
        Dim r As Integer
        Dim s As Integer
        Dim t As Integer
        Dim u As Integer
        Dim v As Integer
        Dim w As Integer
        Dim x As Integer
        Dim a As Integer
        Dim b As Integer
        Dim c As Integer
        Dim d As Integer
        Dim e As Integer
        Dim f As Integer
        Dim result As Integer
        '
        If プログラム変更チェック(ram_mod_231) = 0 Then
            ' This match needs two separate edits: three literal bytes at &H1C0C3 through &H1C0C5,
            ' and then the array copy that starts at &H1C212.
            i = &H1C0C3
            WRKデータ(i + 0) = &H20
            WRKデータ(i + 1) = &HF4
            WRKデータ(i + 2) = &H5C
            i = &H1C212
            '
            r = WaiWaiWorld1Patch.Length - 1
            For j = 0 To r
                WRKデータ(i + j) = WaiWaiWorld1Patch(j)
            Next j
            VerifyProgramAndPatch = 0
            Exit Function
        ElseIf プログラム変更チェック(ram_mod_232) = 0 Then
            ' Offset and bound are set before the copy. The destination is the offset plus the
            ' index, so each byte l lands at &H1C2F0 + l.
            k = &H1C2F0
            s = 月風魔伝_mod.Length - 1
            For l = 0 To s
                WRKデータ(k + l) = 月風魔伝_mod(l)
            Next l
            VerifyProgramAndPatch = 0
            Exit Function
        ElseIf プログラム変更チェック(ram_mod_235) = 0 Then
            m = &H1C1C3
            t = ドラゴンスクロール_mod.Length - 1
            For n = 0 To t
                WRKデータ(m + n) = ドラゴンスクロール_mod(n)
            Next n
            VerifyProgramAndPatch = 0
            Exit Function
        ElseIf プログラム変更チェック(ram_mod_237) = 0 Then
            o = &H1C139
            u = じゃりん子チエ_mod.Length - 1
            For p = 0 To u
                WRKデータ(o + p) = じゃりん子チエ_mod(p)
            Next p
            VerifyProgramAndPatch = 0
            Exit Function
        ElseIf プログラム変更チェック(ram_mod_233) = 0 Then
            ' This destination is much higher in the buffer than the other array copies, which all
            ' start between &H1C139 and &H1C442, apart from the one at &H1ED8D.
            q = &H1FACE
            x = 魂斗羅_mod.Length - 1
            For w = 0 To x
                WRKデータ(q + w) = 魂斗羅_mod(w)
            Next w
            VerifyProgramAndPatch = 0
            Exit Function
        ElseIf プログラム変更チェック(ram_mod_234) = 0 Then
            a = &H1C442
            c = GoemonPatch.Length - 1
            For b = 0 To c
                WRKデータ(a + b) = GoemonPatch(b)
            Next b
            VerifyProgramAndPatch = 0
            Exit Function
        ElseIf プログラム変更チェック(ram_mod_239) = 0 Then
            d = &H1ED8D
            f = パロディウスだ_mod.Length - 1
            For e = 0 To f
                WRKデータ(d + e) = パロディウスだ_mod(e)
            Next e
            VerifyProgramAndPatch = 0
            Exit Function
        ElseIf プログラム変更チェック(ram_mod_236) = 0 Then
            ' u held an array bound in the ram_mod_237 branch. Here it is only an offset, and
            ' since branches are exclusive the earlier value is never seen. Each write pattern
            ' below is three bytes, or six where a second triple follows.
            u = &H1EF09
            WRKデータ(u + 0) = &H20
            WRKデータ(u + 1) = &H24
            WRKデータ(u + 2) = &H5C
            u = &H1EF11
            WRKデータ(u + 0) = &H20
            WRKデータ(u + 1) = &H28
            WRKデータ(u + 2) = &H5C
            u = &H1EDC2
            WRKデータ(u + 0) = &H20
            WRKデータ(u + 1) = &H2C
            WRKデータ(u + 2) = &H5C
            u = &H1EDCC
            WRKデータ(u + 0) = &H20
            WRKデータ(u + 1) = &H2C
            WRKデータ(u + 2) = &H5C
            u = &H1EF16
            WRKデータ(u + 0) = &H20
            WRKデータ(u + 1) = &H2C
            WRKデータ(u + 2) = &H5C
            u = &H1EDD1
            WRKデータ(u + 0) = &H20
            WRKデータ(u + 1) = &H30
            WRKデータ(u + 2) = &H5C
            u = &H1D676
            WRKデータ(u + 0) = &H20
            WRKデータ(u + 1) = &H34
            WRKデータ(u + 2) = &H5C
            ' Six bytes go from &H1EBBB through &H1EBC0. The last three start with &H4C, unlike
            ' the leading three.
            u = &H1EBBB
            WRKデータ(u + 0) = &H20
            WRKデータ(u + 1) = &H38
            WRKデータ(u + 2) = &H5C
            WRKデータ(u + 3) = &H4C
            WRKデータ(u + 4) = &HF5
            WRKデータ(u + 5) = &HEB
            u = &H1ED31
            WRKデータ(u + 0) = &H4C
            WRKデータ(u + 1) = &H3C
            WRKデータ(u + 2) = &H5C
            u = &H1ED50
            WRKデータ(u + 0) = &H4C
            WRKデータ(u + 1) = &H40
            WRKデータ(u + 2) = &H5C
            u = &H1EE51
            WRKデータ(u + 0) = &H4C
            WRKデータ(u + 1) = &H44
            WRKデータ(u + 2) = &H5C
            ' Another six-byte write, covering &H1F040 through &H1F045, built the same way as the
            ' one at &H1EBBB.
            u = &H1F040
            WRKデータ(u + 0) = &H20
            WRKデータ(u + 1) = &H48
            WRKデータ(u + 2) = &H5C
            WRKデータ(u + 3) = &H4C
            WRKデータ(u + 4) = &H64
            WRKデータ(u + 5) = &HF0
            u = &H1EE4B
            WRKデータ(u + 0) = &H20
            WRKデータ(u + 1) = &H4C
            WRKデータ(u + 2) = &H5C
            VerifyProgramAndPatch = 0
            Exit Function
        ElseIf プログラム変更チェック(ram_mod_238) = 0 Then
            ' The first three writes here are only two bytes each: &HA9 followed by a different
            ' second byte at &H1FE90, &H1FE9A and &H1FEA7.
            v = &H1FE90
            WRKデータ(v + 0) = &HA9
            WRKデータ(v + 1) = &H78
            v = &H1FE9A
            WRKデータ(v + 0) = &HA9
            WRKデータ(v + 1) = &H6A
            v = &H1FEA7
            WRKデータ(v + 0) = &HA9
            WRKデータ(v + 1) = &H79
            ' Six bytes from &H1FB77 through &H1FB7C. The remaining writes in this branch are
            ' three bytes each, and offsets that share a middle byte are grouped together.
            v = &H1FB77
            WRKデータ(v + 0) = &H20
            WRKデータ(v + 1) = &HF9
            WRKデータ(v + 2) = &H5C
            WRKデータ(v + 3) = &H4C
            WRKデータ(v + 4) = &H9D
            WRKデータ(v + 5) = &HFB
            v = &H1F9B2
            WRKデータ(v + 0) = &H20
            WRKデータ(v + 1) = &HE4
            WRKデータ(v + 2) = &H5C
            v = &H1F9D5
            WRKデータ(v + 0) = &H20
            WRKデータ(v + 1) = &HE4
            WRKデータ(v + 2) = &H5C
            v = &H1F9BC
            WRKデータ(v + 0) = &H20
            WRKデータ(v + 1) = &HE7
            WRKデータ(v + 2) = &H5C
            v = &H1F9DD
            WRKデータ(v + 0) = &H20
            WRKデータ(v + 1) = &HE7
            WRKデータ(v + 2) = &H5C
            v = &H1F981
            WRKデータ(v + 0) = &H20
            WRKデータ(v + 1) = &HEA
            WRKデータ(v + 2) = &H5C
            v = &H1F9C1
            WRKデータ(v + 0) = &H20
            WRKデータ(v + 1) = &HEA
            WRKデータ(v + 2) = &H5C
            v = &H1F9E2
            WRKデータ(v + 0) = &H20
            WRKデータ(v + 1) = &HEA
            WRKデータ(v + 2) = &H5C
            v = &H1F984
            WRKデータ(v + 0) = &H20
            WRKデータ(v + 1) = &HED
            WRKデータ(v + 2) = &H5C
            VerifyProgramAndPatch = 0
            Exit Function
        Else
            ' The result is stored so one value can be both tested and returned, without calling
            ' the check a second time.
            result = プログラム変更チェック(ram_mod_023_07)
            If result = 0 Then
                ドラキュラくん()
                Return 0
            End If
            ' Reached only when no table matched, so the caller gets the final check's nonzero
            ' result.
            VerifyProgramAndPatch = result
        End If
    End Function

    ''' <summary>
    ''' This routine does no signature check of its own. Called directly, it writes every offset
    ''' below without checking which program the buffer holds. It always returns 0.
    ''' </summary>
    Public Function ドラキュラくん() As Integer
        'ドラキュラくん.nes
        '
        Dim i As Integer
        ' &H1FFFE and &H1FFFF are the highest offsets written anywhere in this module.
        i = &H1FFFE
        WRKデータ(i + 0) = &H10
        WRKデータ(i + 1) = &H5D
        i = &H1FC9F
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HFF
        WRKデータ(i + 2) = &H5C
        i = &H1FCFF
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &H2
        WRKデータ(i + 2) = &H5D
        Dim j As Integer
        'ラム
        Dim ram_ramcard_limit() As Byte = { _
        &HA9, &H7F, &H18, &H6D, &HFB, &H5F, &H8D, _
        &H20, &H51, &H8D, &H28, &H51, &H8D, &H21, &H51, &H8D, &H29, &H51, &H8D, _
        &H22, &H51, &H8D, &H2A, &H51, &H8D, &H23, &H51, &H8D, &H2B, &H51, &H8D, _
        &H24, &H51, &H8D, &H25, &H51, &H8D, &H26, &H51, &H8D, &H27, &H51, &H60}
        ' Assigning an array variable copies the reference, not the elements, so the loop reads
        ' the same 43 bytes.
        Dim data_ramcard_limit() As Byte = ram_ramcard_limit
        Dim data_ramcard_limit_limit As Integer = data_ramcard_limit.Length - 1
        ' The copy fills &H1FFA8 through &H1FFD2, because the last index 42 is &H2A.
        i = &H1FFA8
        For j = 0 To data_ramcard_limit_limit
            WRKデータ(i + j) = data_ramcard_limit(j)
        Next j
        i = &H1D0AA
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HA8
        WRKデータ(i + 2) = &HFF
        WRKデータ(i + 3) = &H4C
        WRKデータ(i + 4) = &HE3
        WRKデータ(i + 5) = &HD0
        'ラム
        Dim ram_ramcard_limit__limit() As Byte = { _
        &HA5, &H2D, &H9, &H40, &H18, _
        &H6D, &HFB, &H5F, &H8D, &H20, &H51, &H8D, &H28, &H51, &H69, &H1, &H8D, &H21, _
        &H51, &H8D, &H29, &H51, &H69, &H1, &H8D, &H22, &H51, &H8D, &H2A, &H51, &H69, _
        &H1, &H60}
        Dim data_ramcard_limit__limit() As Byte = ram_ramcard_limit__limit
        Dim data_ramcard_limit__limit_limit As Integer = data_ramcard_limit__limit.Length - 1
        ' This block starts at &H1FFD3, one past the end of the 43-byte block, and ends at
        ' &H1FFF3. That leaves it clear of the two bytes already written at &H1FFFE.
        i = &H1FFD3
        For j = 0 To data_ramcard_limit__limit_limit
            WRKデータ(i + j) = data_ramcard_limit__limit(j)
        Next j
        ' Six bytes from &H1D0FD through &H1D102, built like the six-byte write at &H1D0AA.
        i = &H1D0FD
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HD3
        WRKデータ(i + 2) = &HFF
        WRKデータ(i + 3) = &H4C
        WRKデータ(i + 4) = &H11
        WRKデータ(i + 5) = &HD1
        i = &H1FF11
        WRKデータ(i + 0) = &H4C
        WRKデータ(i + 1) = &HF9
        WRKデータ(i + 2) = &H5C
        ' These sixteen writes cover &H1FF11 through &H1FF20. Their first three offsets are the
        ' same as the three writes just above, so these later values are the ones left in the
        ' buffer.
        WRKデータ(i + 0) = &H18
        WRKデータ(i + 1) = &H98
        WRKデータ(i + 2) = &H6D
        WRKデータ(i + 3) = &HFB
        WRKデータ(i + 4) = &H5F
        WRKデータ(i + 5) = &H9D
        WRKデータ(i + 6) = &H20
        WRKデータ(i + 7) = &H51
        WRKデータ(i + 8) = &HE0
        WRKデータ(i + 9) = &H4
        WRKデータ(i + 10) = &HB0
        WRKデータ(i + 11) = &H3
        WRKデータ(i + 12) = &H9D
        WRKデータ(i + 13) = &H28
        WRKデータ(i + 14) = &H51
        WRKデータ(i + 15) = &H60
        i = &H1D14C
        WRKデータ(i + 0) = &H4C
        WRKデータ(i + 1) = &HF9
        WRKデータ(i + 2) = &H5C
        ' Seventeen bytes from &H1D22E through &H1D23E. The two blocks at &H1D270 and &H1D3BA have
        ' fifteen bytes each and share this block's opening and its final three bytes.
        i = &H1D22E
        WRKデータ(i + 0) = &H18
        WRKデータ(i + 1) = &HA9
        WRKデータ(i + 2) = &H2A
        WRKデータ(i + 3) = &H6D
        WRKデータ(i + 4) = &HFB
        WRKデータ(i + 5) = &H5F
        WRKデータ(i + 6) = &H8D
        WRKデータ(i + 7) = &H26
        WRKデータ(i + 8) = &H51
        WRKデータ(i + 9) = &H69
        WRKデータ(i + 10) = &H1
        WRKデータ(i + 11) = &H8D
        WRKデータ(i + 12) = &H27
        WRKデータ(i + 13) = &H51
        WRKデータ(i + 14) = &H4C
        WRKデータ(i + 15) = &H9D
        WRKデータ(i + 16) = &HFD
        i = &H1D24B
        WRKデータ(i + 0) = &H4C
        WRKデータ(i + 1) = &H5
        WRKデータ(i + 2) = &H5D
        ' This fifteen-byte sequence is written unchanged again at &H1D3BA, so a change to one
        ' copy must also be made to the other.
        i = &H1D270
        WRKデータ(i + 0) = &H18
        WRKデータ(i + 1) = &HA9
        WRKデータ(i + 2) = &H7F
        WRKデータ(i + 3) = &H6D
        WRKデータ(i + 4) = &HFB
        WRKデータ(i + 5) = &H5F
        WRKデータ(i + 6) = &H8D
        WRKデータ(i + 7) = &H26
        WRKデータ(i + 8) = &H51
        WRKデータ(i + 9) = &H8D
        WRKデータ(i + 10) = &H27
        WRKデータ(i + 11) = &H51
        WRKデータ(i + 12) = &H4C
        WRKデータ(i + 13) = &H9D
        WRKデータ(i + 14) = &HFD
        i = &H1D3BA
        WRKデータ(i + 0) = &H18
        WRKデータ(i + 1) = &HA9
        WRKデータ(i + 2) = &H7F
        WRKデータ(i + 3) = &H6D
        WRKデータ(i + 4) = &HFB
        WRKデータ(i + 5) = &H5F
        WRKデータ(i + 6) = &H8D
        WRKデータ(i + 7) = &H26
        WRKデータ(i + 8) = &H51
        WRKデータ(i + 9) = &H8D
        WRKデータ(i + 10) = &H27
        WRKデータ(i + 11) = &H51
        WRKデータ(i + 12) = &H4C
        WRKデータ(i + 13) = &H9D
        WRKデータ(i + 14) = &HFD
        ' Eight-byte sequences follow. The ones at &H1D434 and &H1FF3E are identical, while the
        ' one at &H1D410 differs in its second byte and its last two.
        i = &H1D410
        WRKデータ(i + 0) = &H9
        WRKデータ(i + 1) = &H7F
        WRKデータ(i + 2) = &H20
        WRKデータ(i + 3) = &H6C
        WRKデータ(i + 4) = &H5C
        WRKデータ(i + 5) = &H4C
        WRKデータ(i + 6) = &H1A
        WRKデータ(i + 7) = &HD4
        i = &H1D434
        WRKデータ(i + 0) = &H9
        WRKデータ(i + 1) = &H6F
        WRKデータ(i + 2) = &H20
        WRKデータ(i + 3) = &H6C
        WRKデータ(i + 4) = &H5C
        WRKデータ(i + 5) = &H4C
        WRKデータ(i + 6) = &H90
        WRKデータ(i + 7) = &HDD
        i = &H1FF3E
        WRKデータ(i + 0) = &H9
        WRKデータ(i + 1) = &H6F
        WRKデータ(i + 2) = &H20
        WRKデータ(i + 3) = &H6C
        WRKデータ(i + 4) = &H5C
        WRKデータ(i + 5) = &H4C
        WRKデータ(i + 6) = &H90
        WRKデータ(i + 7) = &HDD
        i = &H1D5DA
        WRKデータ(i + 0) = &H4C
        WRKデータ(i + 1) = &HFC
        WRKデータ(i + 2) = &H5C
        ' Four six-byte writes follow, each starting with the same three bytes. Only the last two
        ' bytes differ, matching the low part of each write's own offset plus seven.
        i = &H1E751
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HFC
        WRKデータ(i + 2) = &H5C
        WRKデータ(i + 3) = &H4C
        WRKデータ(i + 4) = &H58
        WRKデータ(i + 5) = &HE7
        i = &H1E7F4
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HFC
        WRKデータ(i + 2) = &H5C
        WRKデータ(i + 3) = &H4C
        WRKデータ(i + 4) = &HFB
        WRKデータ(i + 5) = &HE7
        i = &H1FD7D
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HFC
        WRKデータ(i + 2) = &H5C
        WRKデータ(i + 3) = &H4C
        WRKデータ(i + 4) = &H84
        WRKデータ(i + 5) = &HFD
        i = &H1FD8F
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HFC
        WRKデータ(i + 2) = &H5C
        WRKデータ(i + 3) = &H4C
        WRKデータ(i + 4) = &H96
        WRKデータ(i + 5) = &HFD
        ' Six separate three-byte runs are all filled with &HEA, at offsets spread across &H1D09A
        ' to &H1FD37.
        i = &H1D09A
        WRKデータ(i + 0) = &HEA
        WRKデータ(i + 1) = &HEA
        WRKデータ(i + 2) = &HEA
        i = &H1D4D3
        WRKデータ(i + 0) = &HEA
        WRKデータ(i + 1) = &HEA
        WRKデータ(i + 2) = &HEA
        i = &H1D4EB
        WRKデータ(i + 0) = &HEA
        WRKデータ(i + 1) = &HEA
        WRKデータ(i + 2) = &HEA
        i = &H1FD1F
        WRKデータ(i + 0) = &HEA
        WRKデータ(i + 1) = &HEA
        WRKデータ(i + 2) = &HEA
        i = &H1FD35
        WRKデータ(i + 0) = &HEA
        WRKデータ(i + 1) = &HEA
        WRKデータ(i + 2) = &HEA
        i = &H1D4C5
        WRKデータ(i + 0) = &HEA
        WRKデータ(i + 1) = &HEA
        WRKデータ(i + 2) = &HEA
        ' From here on, each write is the same three-byte shape, with &H20 first and &H5C last,
        ' and offsets sharing a middle byte are grouped. Adding a site means repeating that shape
        ' with the group's middle byte.
        i = &H1D0A1
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HE7
        WRKデータ(i + 2) = &H5C
        i = &H1D4EE
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HE7
        WRKデータ(i + 2) = &H5C
        i = &H1FD26
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HE7
        WRKデータ(i + 2) = &H5C
        i = &H1FD3C
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HE7
        WRKデータ(i + 2) = &H5C
        i = &H1D4C8
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HF3
        WRKデータ(i + 2) = &H5C
        i = &H1D4D6
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HF3
        WRKデータ(i + 2) = &H5C
        i = &H1D117
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HEA
        WRKデータ(i + 2) = &H5C
        i = &H1FCEA
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HEA
        WRKデータ(i + 2) = &H5C
        i = &H1FD2B
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HEA
        WRKデータ(i + 2) = &H5C
        i = &H1D0A4
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HED
        WRKデータ(i + 2) = &H5C
        i = &H1D111
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HED
        WRKデータ(i + 2) = &H5C
        i = &H1D4D9
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HED
        WRKデータ(i + 2) = &H5C
        i = &H1D4F1
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HED
        WRKデータ(i + 2) = &H5C
        i = &H1D4CB
        WRKデータ(i + 0) = &H20
        WRKデータ(i + 1) = &HF6
        WRKデータ(i + 2) = &H5C
        ' The only exit, so the result is always 0 and carries no information about the writes.
        Return 0
    End Function

End Module
