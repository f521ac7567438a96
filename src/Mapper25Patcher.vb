''' <summary>
''' Passes up to seven Integer tables, in a fixed order, to Module2.プログラム変更チェック and acts on the
''' first one whose check returns 0. A 0 for either of the first two tables ends the method with
''' nothing written. A 0 for any later table writes hard-coded byte sequences at fixed offsets of
''' Module1.WRKデータ and then returns. The three Byte arrays are used only by the third table's
''' branch, which copies them in loops; every other branch writes its bytes inline. Because the
''' method returns on the first 0, at most one branch ever writes, and a table placed earlier always
''' takes priority over one placed later.
''' </summary>
Module Mapper25Patcher
    '-- プログラム変更用データ ----------------------------------------------------
    Public ram_mod_025_1() As Integer = {0, -361446009, 252664, 402905853, 100916074, 402905966, 100916096, 402905988, 252811, 302242705,
        1661197497, 1812192451, 1963187403, 2114182357, -2029789987, -1878795033, -1727800081, -1576805127, 1661197567, 1963187458,
        -2029789947, -1727800056, 1812192525, 2114182416, -1878794989, -1576805098, 453238101, 604233054, 755228007, 906222959,
        1057217910, 1208212863, 1359207816, 1510202768, -972818048, -821823101, -972817935, -821822988, -972817893, -1274807611,
        -1123812657, -821822677, -821822549, -821822524, 453245915, 755235806, 1057225697, 1359215588, 604240873, 906230764,
        1208220655, 1510210546, -821822394, -821822378, -972817224, -821822277, -821822222, -821822199, -821822148, -821822080,
        -1425801818, -972816983, 151256675, 654573406, 956563297, 1258553188, 1560543079, 503578476, 805568368, 1107558260,
        1409548152, 0}
    ''' <summary>
    ''' Checked second. As with ram_mod_025_1, a 0 result returns 0 at once, so either of the first
    ''' two tables leaves Module1.WRKデータ untouched and keeps every later table from being checked.
    ''' </summary>
    Public ram_mod_025_2() As Integer = {0, 1602407293, 213484, 302237445, 247563, 302237462, 247580, 302237484, 302237495, 302237499,
        247616, 352571681, 352571703, 352571711, 50581827, 302240089, 302240098, 302240121, 302240129, 151250964,
        1711532069, 1912858664, 2013521963, -2080118738, -1979455439, -1778128844, -1677465545, -1476138950, 503572541, 704899136,
        805562435, 1006889030, 1107552329, 1308878924, 1409542223, 1610868818, 503572611, 604235910, 805562506, 906225805,
        1107552404, 1208215703, 1409542299, 1510205598, -821827421, -972822360, 503572660, 604235959, 805562554, 906225853,
        1107552448, 1208215747, 1409542342, 1510205641, -821826956, -972821895, -1274811617, -1123816667, -821826776, 251915077,
        -1274811567, -1023153322, -972821669, -1274811552, -1023153308, -1174148126, -1023153179, -821826584, -1274811400, -1123816453,
        -872158208, -1274811389, -1123816442, -821826504, -972821443, -1979454170, -1778127575, -1677464276, -1476137681, -1979454137,
        -1778127542, -1677464239, -1476137644, 1711533548, 1912860143, 2013523442, -2080117259, 503574359, 704900954, 805564253,
        1006890848, 1107554147, 1308880742, 1409544041, 1610870636, 503574444, 704901039, 805564339, 1006890934, 1107554237,
        1308880832, 1409544132, 1610870727, 503574502, 704901097, 805564396, 1006890991, 1107554290, 1308880885, 1409544184,
        1610870779, 503574553, 704901148, 805564447, 1006891042, 1107554341, 1308880936, 1409544235, 1610870830, 503574615,
        704901210, 805564510, 1006891105, 1107554408, 1308881003, 1409544303, 1610870898, 1661202823, 1912861066, 1963192717,
        -2080116336, -821825078, -972820017, 453243348, 604238297, 1208218076, 1057223137, 755233254, 906228203, -1274809838,
        -1123814891, -821825000, -2029784535, -1778126292, -1727794641, -1476136398, -2029784517, -1878789566, -1727794617, -1576799666,
        -1274809764, -1123814817, -872156572, -1274809753, -1123814806, 453243560, 604238511, 855896754, 906228405, 1057223357,
        1208218308, 1459876551, 1510208202, 1661203152, 1812198103, 1963193053, 2114188004, -2029784342, -1878789391, -1727794441,
        -1576799490, -821824763, -972819702, 453243670, 704901913, 755233564, 1006891807, 1057223458, 1308881701, 1359213352,
        1610871595, 1661203246, 1912861489, 1963193140, -2080115913, -2029784262, -1778126019, -1727794368, -1476136125, 1057223630,
        1308881873, 1359213528, 1610871771, 1057223685, 1308881928, 1359213583, 1610871826, 1661203530, 1912861773, 1963193424,
        -2080115629, -2029783978, -1778125735, -1727794084, -1476135841, 1661203575, 1812198526, 1963193475, 2114188426, -2029783921,
        -1878788970, -1727794021, -1576799070, -821824342, -972819281, 1661203643, 1912861886, -1727793983, -1476135740, 1057223889,
        1308882132, 453244121, 704902364, 755234017, 1006892262, 1057223970, 1208218921, 1459877164, 1510208815, 1057224016,
        1308882259, 1359213914, 1610872157, -821824154, -972819093, 1057224050, 1308882293, 453244286, 604239235, 906229126,
        755234187, -821824114, -972819053, 453244368, 704902611, -821824040, -972818979, 1057224180, 1208219129, -821824004,
        -972818943, 453244425, 604239374, 755234323, 906229272, 1057224221, 1208219170, 1359214119, 1510209068, -972818887,
        -1274808769, -1123813818, -972818869, 453244498, 604239449, 906229340, 855897700, 1057224298, 1208219249, 1510209140,
        1459877500, 1661204099, 1812199050, 1963194001, 2114188952, -2029783393, -1878788442, -1727793491, -1576798540, 453244603,
        604239554, 855897798, 906229449, 1057224399, 1208219350, 1459877594, 1510209245, 1661204194, 1812199145, 1963194094,
        2114189045, -2029783302, -1878788351, -1727793402, -1576798451, 151254809, 151254815, -1425803060, -1274808055, -1123813104,
        -972818155, 151255353, 151255409, 0}
    '「がんばれゴエモン外伝」
    Public ram_mod_025_3() As Integer = {0, -2107852130, 453232080, 604227031, 1057211868, 1208206819, 151242225, 1661191673, 1812186624, -2029795835,
        -1878800884, 247326, 402900513, 100910639, 100910973, 402900909, -1929125960, -1878794306, -1627136062, -1576804411,
        151248843, 1761861594, 1812193248, 2063851492, 2114183147, 1057218548, 453238783, 0}
    ''' <summary>
    ''' Checked fourth; a 0 result writes five 3-byte groups in the &amp;H1FA92–&amp;H1FC15 range.
    ''' Unlike the other tables, its first element is not 0, though its last element still is.
    ''' </summary>
    Public ram_mod_025_4() As Integer = {130268, 9175168, 100793564, 100793582, 151125563, -1425933807, 402783456, 302120177, 453115457, 755105358,
        604110408, 906100309, 1057095259, 1359085160, 1208090210, 1510080111, 1661074267, 1661074395, 1661075061, 1963064171,
        1963064186, 1963064289, 1963064962, 1812069218, 1912732638, 1812070012, 2114059122, 2114059135, -2080244761, 2114059913,
        -2029913212, -2029913116, -2029912433, -1727923314, -1727923247, -1727923207, -1727922532, -1878918263, -1778254870, -1878917482,
        -1576928365, -1476265004, -1476264964, -1576927581, -1274938352, -1123943790, -1123943423, -872285165, -821953532, 0}
    ''' <summary>
    ''' Checked fifth; a 0 result writes four 3-byte groups between &amp;H1F740 and &amp;H1F79D.
    ''' </summary>
    Public ram_mod_025_5() As Integer = {0, 196969983, 128991, 129008, 129020, 151124065, -1425934589, 302118707, 302118884, 302118901,
        302118913, -1274939273, -1123944698, -1123944345, -1123944320, -1123944305, -972949380, -821954422, 0}
    ''' <summary>
    ''' Checked sixth; a 0 result runs the longest inline branch, 22 separate groups spread from
    ''' &amp;H1C18A to &amp;H1FE97.
    ''' </summary>
    Public ram_mod_025_6() As Integer = {0, -1561948760, 251773003, 251773203, 151110222, 151125141, 151125207, 151125303, 151125439, 0}
    '「グラディウスIIAC(111)」
    Public ram_mod_025_7() As Integer = {0, 1546578289, 0}

    'がんばれゴエモン外伝 ---------------------
    Public がんばれゴエモン外伝_mod1() As Byte = {
        &HA2, &H0, &HB5, &HCC, &H18, &H6D, &HFB, &H5F,
        &H9D, &H20, &H51, &HE8, &HE0, &H4, &HD0, &HF2,
        &H4C, &HE9, &HC5}
    ''' <summary>
    ''' Second array copied by the third table's branch: its 20 bytes go to &amp;H3C5F5 onward.
    ''' </summary>
    Public がんばれゴエモン外伝_mod2() As Byte = {
        &HA2, &H0, &HB5, &HC0, &H18, &H6D, &HFB, &H5F,
        &H9D, &H24, &H51, &H9D, &H28, &H51, &HE8, &HE0,
        &H4, &HD0, &HEF, &H60}
    ''' <summary>
    ''' Third array copied by that branch: its 19 bytes go to &amp;H3DFB5 onward.
    ''' </summary>
    Public がんばれゴエモン外伝_mod3() As Byte = {
        &HA9, &H9A, &H6D, &HFB, &H5F, &H8D, &H26, &H51,
        &H8D, &H2A, &H51, &H69, &H1, &H8D, &H27, &H51,
        &H8D, &H2B, &H51}

    ''' <summary>
    ''' Returns 0 whenever any of the seven checks returns 0, whether or not bytes were written.
    ''' Otherwise it returns the seventh check's value, which is nonzero on that path, so a caller
    ''' can tell from a nonzero result that no table produced 0.
    ''' </summary>
    Public Function CheckAndApplyPatches() As Integer
        ' Overwritten by each check; only the value from the last check reached survives to the
        ' final Return.
        Dim result As Integer
        Dim index As Integer
        ' Base offset reused for every group; each byte goes to address plus a small constant, so
        ' moving a group means changing only its base line.
        Dim address As Integer

        ' First check. A 0 here returns without writing, and no later table is consulted for that
        ' data.
        result = Module2.プログラム変更チェック(ram_mod_025_1)
        If result = 0 Then
            Return 0
        End If

        ' Same early exit. Order matters: if data would give 0 both here and for a later table, it
        ' gets no patch.
        result = Module2.プログラム変更チェック(ram_mod_025_2)
        If result = 0 Then
            Return 0
        End If

        ' The only branch that takes its bytes from arrays rather than inline constants.
        result = Module2.プログラム変更チェック(ram_mod_025_3)
        If result = 0 Then
            ' The loop runs from 0 to Length-1, so the 19 bytes of the first array land at &H3C5CC
            ' through &H3C5DE. Resizing the array moves the end of the written span with no other
            ' edit.
            address = &H3C5CC
            For index = 0 To がんばれゴエモン外伝_mod1.Length - 1
                Module1.WRKデータ(address + index) = がんばれゴエモン外伝_mod1(index)
            Next
            ' The 20 bytes fill &H3C5F5 through &H3C608, leaving the &H16 bytes from &H3C5DF to
            ' &H3C5F4 unchanged.
            address = &H3C5F5
            For index = 0 To がんばれゴエモン外伝_mod2.Length - 1
                Module1.WRKデータ(address + index) = がんばれゴエモン外伝_mod2(index)
            Next
            ' The 19 bytes fill &H3DFB5 through &H3DFC7.
            address = &H3DFB5
            For index = 0 To がんばれゴエモン外伝_mod3.Length - 1
                Module1.WRKデータ(address + index) = がんばれゴエモン外伝_mod3(index)
            Next
            ' Returns the same 0 as the no-write exits above, so the return value does not tell a
            ' caller whether anything was patched.
            Return 0
        End If

        result = Module2.プログラム変更チェック(ram_mod_025_4)
        If result = 0 Then
            ' Each group is three consecutive bytes. The pairs at &H1FC01/&H1FC04 and
            ' &H1FC10/&H1FC13 sit exactly 3 apart, so they touch without overlapping, and the
            ' order of the writes does not affect the result.
            address = &H1FC10
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HAE
            Module1.WRKデータ(address + 2) = &H5C
            ' This group and the one at &H1FC01 receive identical bytes.
            address = &H1FA92
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HB1
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FC01
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HB1
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FC13
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HB4
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FC04
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HB7
            Module1.WRKデータ(address + 2) = &H5C
            Return 0
        End If

        result = Module2.プログラム変更チェック(ram_mod_025_5)
        If result = 0 Then
            ' Four non-overlapping 3-byte groups; those at &H1F740 and &H1F79B receive identical
            ' bytes.
            address = &H1F740
            Module1.WRKデータ(address + 0) = &H4C
            Module1.WRKデータ(address + 1) = &HDB
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1F79B
            Module1.WRKデータ(address + 0) = &H4C
            Module1.WRKデータ(address + 1) = &HDB
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1F77B
            Module1.WRKデータ(address + 0) = &H4C
            Module1.WRKデータ(address + 1) = &HDE
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1F786
            Module1.WRKデータ(address + 0) = &H4C
            Module1.WRKデータ(address + 1) = &HE1
            Module1.WRKデータ(address + 2) = &H5C
            Return 0
        End If

        result = Module2.プログラム変更チェック(ram_mod_025_6)
        If result = 0 Then
            ' Eight groups start at &H1D2F0 + n*&HB for n = 0..7, ending at &H1D33D. The first
            ' four write 8 bytes each, leaving 3 bytes untouched before the next group. The last
            ' four write 11 bytes each, filling the stride exactly, so the whole block ends at
            ' &H1D347.
            address = &H1D2F0
            Module1.WRKデータ(address + 0) = &H18
            Module1.WRKデータ(address + 1) = &H6D
            Module1.WRKデータ(address + 2) = &HFB
            Module1.WRKデータ(address + 3) = &H5F
            Module1.WRKデータ(address + 4) = &H8D
            ' Within the stride block, only offset 5 (and offset 8 in the 11-byte groups) varies.
            ' For group n, offset 5 holds &H20+n: &H20 here, &H21 in the next group.
            Module1.WRKデータ(address + 5) = &H20
            Module1.WRKデータ(address + 6) = &H51
            Module1.WRKデータ(address + 7) = &H60
            address = &H1D2FB
            Module1.WRKデータ(address + 0) = &H18
            Module1.WRKデータ(address + 1) = &H6D
            Module1.WRKデータ(address + 2) = &HFB
            Module1.WRKデータ(address + 3) = &H5F
            Module1.WRKデータ(address + 4) = &H8D
            Module1.WRKデータ(address + 5) = &H21
            Module1.WRKデータ(address + 6) = &H51
            Module1.WRKデータ(address + 7) = &H60
            address = &H1D306
            Module1.WRKデータ(address + 0) = &H18
            Module1.WRKデータ(address + 1) = &H6D
            Module1.WRKデータ(address + 2) = &HFB
            Module1.WRKデータ(address + 3) = &H5F
            Module1.WRKデータ(address + 4) = &H8D
            Module1.WRKデータ(address + 5) = &H22
            Module1.WRKデータ(address + 6) = &H51
            Module1.WRKデータ(address + 7) = &H60
            address = &H1D311
            Module1.WRKデータ(address + 0) = &H18
            Module1.WRKデータ(address + 1) = &H6D
            Module1.WRKデータ(address + 2) = &HFB
            Module1.WRKデータ(address + 3) = &H5F
            Module1.WRKデータ(address + 4) = &H8D
            Module1.WRKデータ(address + 5) = &H23
            Module1.WRKデータ(address + 6) = &H51
            Module1.WRKデータ(address + 7) = &H60
            ' From here the groups are 11 bytes long. For n = 4..7, offset 5 holds &H20+n and
            ' offset 8 holds &H24+n. At n = 4 that gives &H24 and &H28; at n = 7, &H27 and &H2B.
            address = &H1D31C
            Module1.WRKデータ(address + 0) = &H18
            Module1.WRKデータ(address + 1) = &H6D
            Module1.WRKデータ(address + 2) = &HFB
            Module1.WRKデータ(address + 3) = &H5F
            Module1.WRKデータ(address + 4) = &H8D
            Module1.WRKデータ(address + 5) = &H24
            Module1.WRKデータ(address + 6) = &H51
            Module1.WRKデータ(address + 7) = &H8D
            Module1.WRKデータ(address + 8) = &H28
            Module1.WRKデータ(address + 9) = &H51
            Module1.WRKデータ(address + 10) = &H60
            address = &H1D327
            Module1.WRKデータ(address + 0) = &H18
            Module1.WRKデータ(address + 1) = &H6D
            Module1.WRKデータ(address + 2) = &HFB
            Module1.WRKデータ(address + 3) = &H5F
            Module1.WRKデータ(address + 4) = &H8D
            Module1.WRKデータ(address + 5) = &H25
            Module1.WRKデータ(address + 6) = &H51
            Module1.WRKデータ(address + 7) = &H8D
            Module1.WRKデータ(address + 8) = &H29
            Module1.WRKデータ(address + 9) = &H51
            Module1.WRKデータ(address + 10) = &H60
            address = &H1D332
            Module1.WRKデータ(address + 0) = &H18
            Module1.WRKデータ(address + 1) = &H6D
            Module1.WRKデータ(address + 2) = &HFB
            Module1.WRKデータ(address + 3) = &H5F
            Module1.WRKデータ(address + 4) = &H8D
            Module1.WRKデータ(address + 5) = &H26
            Module1.WRKデータ(address + 6) = &H51
            Module1.WRKデータ(address + 7) = &H8D
            Module1.WRKデータ(address + 8) = &H2A
            Module1.WRKデータ(address + 9) = &H51
            Module1.WRKデータ(address + 10) = &H60
            address = &H1D33D
            Module1.WRKデータ(address + 0) = &H18
            Module1.WRKデータ(address + 1) = &H6D
            Module1.WRKデータ(address + 2) = &HFB
            Module1.WRKデータ(address + 3) = &H5F
            Module1.WRKデータ(address + 4) = &H8D
            Module1.WRKデータ(address + 5) = &H27
            Module1.WRKデータ(address + 6) = &H51
            Module1.WRKデータ(address + 7) = &H8D
            Module1.WRKデータ(address + 8) = &H2B
            Module1.WRKデータ(address + 9) = &H51
            Module1.WRKデータ(address + 10) = &H60
            ' Single groups follow, scattered from &H1C18A to &H1FE97. None of them overlaps
            ' another or the stride block, so their order could change without changing the
            ' result.
            address = &H1CE5C
            Module1.WRKデータ(address + 0) = &H4C
            Module1.WRKデータ(address + 1) = &HBD
            Module1.WRKデータ(address + 2) = &H5C
            ' The only 6-byte group in this branch, covering &H1FDD9 through &H1FDDE.
            address = &H1FDD9
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HC0
            Module1.WRKデータ(address + 2) = &H5C
            Module1.WRKデータ(address + 3) = &H4C
            Module1.WRKデータ(address + 4) = &HEF
            Module1.WRKデータ(address + 5) = &HFD
            address = &H1C18A
            Module1.WRKデータ(address + 0) = &H4C
            Module1.WRKデータ(address + 1) = &HC3
            Module1.WRKデータ(address + 2) = &H5C
            ' All three bytes get the same value, &HEA.
            address = &H1FC19
            Module1.WRKデータ(address + 0) = &HEA
            Module1.WRKデータ(address + 1) = &HEA
            Module1.WRKデータ(address + 2) = &HEA
            ' These five groups write the same five byte triples, in the same order, as the
            ' ram_mod_025_4 branch (&H20,&HAE,&H5C then &H20,&HB1,&H5C twice, then &HB4 and &HB7).
            ' Only the offsets differ.
            address = &H1FE8E
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HAE
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FC5F
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HB1
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FD6A
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HB1
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FE06
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HB4
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FE95
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HB7
            Module1.WRKデータ(address + 2) = &H5C
            ' This group and the ones at &H1FD65, &H1FDB5, &H1FE01 and &H1FE88 receive identical
            ' bytes.
            address = &H1FD1D
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HBA
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FD65
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HBA
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FDB5
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HBA
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FE01
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HBA
            Module1.WRKデータ(address + 2) = &H5C
            address = &H1FE88
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HBA
            Module1.WRKデータ(address + 2) = &H5C
            Return 0
        End If

        result = Module2.プログラム変更チェック(ram_mod_025_7)
        If result = 0 Then
            ' The last branch writes 21 groups in &H3FA89–&H3FFFF, not in address order. The order
            ' matters in one place: the &H3FA89 group, written last, covers an earlier group.
            address = &H3FB5B
            Module1.WRKデータ(address + 0) = &H8D
            Module1.WRKデータ(address + 1) = &H24
            Module1.WRKデータ(address + 2) = &H51
            Module1.WRKデータ(address + 3) = &H8D
            Module1.WRKデータ(address + 4) = &H28
            Module1.WRKデータ(address + 5) = &H51
            Module1.WRKデータ(address + 6) = &HEA
            Module1.WRKデータ(address + 7) = &HEA
            Module1.WRKデータ(address + 8) = &HEA
            Module1.WRKデータ(address + 9) = &HEA
            ' Ten bytes, &H3FB6B through &H3FB74; the group above covers &H3FB5B through &H3FB64.
            address = &H3FB6B
            Module1.WRKデータ(address + 0) = &H8D
            Module1.WRKデータ(address + 1) = &H25
            Module1.WRKデータ(address + 2) = &H51
            Module1.WRKデータ(address + 3) = &H8D
            Module1.WRKデータ(address + 4) = &H29
            Module1.WRKデータ(address + 5) = &H51
            Module1.WRKデータ(address + 6) = &H4A
            Module1.WRKデータ(address + 7) = &H4A
            Module1.WRKデータ(address + 8) = &H4A
            Module1.WRKデータ(address + 9) = &H4A
            ' Three 8-byte groups at &H3FB7A, &H3FB84 and &H3FB8E, each 10 apart. They differ only
            ' in offset 1 (&H6D, &H6E, &H6F) and in offsets 3 and 6 (&H25/&H29, &H26/&H2A,
            ' &H27/&H2B).
            address = &H3FB7A
            Module1.WRKデータ(address + 0) = &HA9
            Module1.WRKデータ(address + 1) = &H6D
            Module1.WRKデータ(address + 2) = &H8D
            Module1.WRKデータ(address + 3) = &H25
            Module1.WRKデータ(address + 4) = &H51
            Module1.WRKデータ(address + 5) = &H8D
            Module1.WRKデータ(address + 6) = &H29
            Module1.WRKデータ(address + 7) = &H51
            ' Written between the &H3FB7A and &H3FB84 groups, but its address comes right after
            ' the &H3FB8E group, which ends at &H3FB95.
            address = &H3FB96
            Module1.WRKデータ(address + 0) = &H4C
            Module1.WRKデータ(address + 1) = &H63
            Module1.WRKデータ(address + 2) = &H5C
            address = &H3FB84
            Module1.WRKデータ(address + 0) = &HA9
            Module1.WRKデータ(address + 1) = &H6E
            Module1.WRKデータ(address + 2) = &H8D
            Module1.WRKデータ(address + 3) = &H26
            Module1.WRKデータ(address + 4) = &H51
            Module1.WRKデータ(address + 5) = &H8D
            Module1.WRKデータ(address + 6) = &H2A
            Module1.WRKデータ(address + 7) = &H51
            address = &H3FB8E
            Module1.WRKデータ(address + 0) = &HA9
            Module1.WRKデータ(address + 1) = &H6F
            Module1.WRKデータ(address + 2) = &H8D
            Module1.WRKデータ(address + 3) = &H27
            Module1.WRKデータ(address + 4) = &H51
            Module1.WRKデータ(address + 5) = &H8D
            Module1.WRKデータ(address + 6) = &H2B
            Module1.WRKデータ(address + 7) = &H51
            ' Six bytes, &H3FBD1 through &H3FBD6. The next group runs 18 bytes, &H3FBDB through
            ' &H3FBEC, and the one after it covers &H3FBF9 through &H3FBFE.
            address = &H3FBD1
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &H3F
            Module1.WRKデータ(address + 2) = &H5C
            Module1.WRKデータ(address + 3) = &HEA
            Module1.WRKデータ(address + 4) = &HEA
            Module1.WRKデータ(address + 5) = &HEA
            address = &H3FBDB
            Module1.WRKデータ(address + 0) = &H8D
            Module1.WRKデータ(address + 1) = &H24
            Module1.WRKデータ(address + 2) = &H51
            Module1.WRKデータ(address + 3) = &H8D
            Module1.WRKデータ(address + 4) = &H28
            Module1.WRKデータ(address + 5) = &H51
            Module1.WRKデータ(address + 6) = &H8D
            Module1.WRKデータ(address + 7) = &H25
            Module1.WRKデータ(address + 8) = &H51
            Module1.WRKデータ(address + 9) = &H8D
            Module1.WRKデータ(address + 10) = &H29
            Module1.WRKデータ(address + 11) = &H51
            Module1.WRKデータ(address + 12) = &H8D
            Module1.WRKデータ(address + 13) = &H26
            Module1.WRKデータ(address + 14) = &H51
            Module1.WRKデータ(address + 15) = &H8D
            Module1.WRKデータ(address + 16) = &H2A
            Module1.WRKデータ(address + 17) = &H51
            address = &H3FBF9
            Module1.WRKデータ(address + 0) = &H8D
            Module1.WRKデータ(address + 1) = &H27
            Module1.WRKデータ(address + 2) = &H51
            Module1.WRKデータ(address + 3) = &H8D
            Module1.WRKデータ(address + 4) = &H2B
            Module1.WRKデータ(address + 5) = &H51
            address = &H3FE3E
            Module1.WRKデータ(address + 0) = &H4C
            Module1.WRKデータ(address + 1) = &HCF
            Module1.WRKデータ(address + 2) = &H5C
            ' A single byte, sitting in the gap between the &H3FBDB and &H3FBF9 groups.
            address = &H3FBF1
            Module1.WRKデータ(address + 0) = &H5
            ' &H3FFFE and &H3FFFF are the highest offsets written anywhere in the module, so
            ' Module1.WRKデータ must be indexable up to &H3FFFF for this branch to complete.
            address = &H3FFFE
            Module1.WRKデータ(address + 0) = &H51
            Module1.WRKデータ(address + 1) = &H5C
            ' Same pattern as the ram_mod_025_4 branch, at offsets &H20000 higher (&H1FC10 becomes
            ' &H3FC10, and so on). The second bytes differ here: &HAB, &HB4, &HB4, &HBD and &HC6.
            address = &H3FC10
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HAB
            Module1.WRKデータ(address + 2) = &H5C
            address = &H3FA92
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HB4
            Module1.WRKデータ(address + 2) = &H5C
            address = &H3FC01
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HB4
            Module1.WRKデータ(address + 2) = &H5C
            address = &H3FC13
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HBD
            Module1.WRKデータ(address + 2) = &H5C
            address = &H3FC04
            Module1.WRKデータ(address + 0) = &H20
            Module1.WRKデータ(address + 1) = &HC6
            Module1.WRKデータ(address + 2) = &H5C
            address = &H3FCDC
            Module1.WRKデータ(address + 0) = &H4C
            Module1.WRKデータ(address + 1) = &H1B
            Module1.WRKデータ(address + 2) = &H5C
            address = &H3FCEE
            Module1.WRKデータ(address + 0) = &H4C
            Module1.WRKデータ(address + 1) = &H2D
            Module1.WRKデータ(address + 2) = &H5C
            ' Five bytes, &H3FE39 through &H3FE3D, directly before the 3-byte group already
            ' written at &H3FE3E.
            address = &H3FE39
            Module1.WRKデータ(address + 0) = &HA9
            Module1.WRKデータ(address + 1) = &H50
            Module1.WRKデータ(address + 2) = &H8D
            Module1.WRKデータ(address + 3) = &H5
            Module1.WRKデータ(address + 4) = &H51
            ' This 19-byte group spans &H3FA89 through &H3FA9B, which includes &H3FA92–&H3FA94
            ' written above. Because it comes later, its values (&HA9, &H6D, &H8D at indexes 9–11)
            ' are what remain there, so moving it earlier would change the result.
            address = &H3FA89
            Module1.WRKデータ(address + 0) = &HAD
            Module1.WRKデータ(address + 1) = &H4
            Module1.WRKデータ(address + 2) = &H52
            Module1.WRKデータ(address + 3) = &HA9
            Module1.WRKデータ(address + 4) = &H0
            Module1.WRKデータ(address + 5) = &H8D
            Module1.WRKデータ(address + 6) = &H4
            Module1.WRKデータ(address + 7) = &H52
            Module1.WRKデータ(address + 8) = &HA9
            Module1.WRKデータ(address + 9) = &H6D
            Module1.WRKデータ(address + 10) = &H8D
            Module1.WRKデータ(address + 11) = &H3
            Module1.WRKデータ(address + 12) = &H52
            Module1.WRKデータ(address + 13) = &HA9
            Module1.WRKデータ(address + 14) = &H3
            Module1.WRKデータ(address + 15) = &H20
            Module1.WRKデータ(address + 16) = &HB4
            Module1.WRKデータ(address + 17) = &H5C
            Module1.WRKデータ(address + 18) = &HEA
            ' When Module1.NIN1_EXE_NO is nonzero, the message warns that this case works
            ' correctly only when its file is given on the first line. The bytes are already
            ' written and 0 is still returned, so the message does not stop the patch.
            If Module1.NIN1_EXE_NO <> 0 Then
                MsgBox("「グラディウスIIAC(111)」は 一行目のファイル指定でないと正常に動作しません。", MsgBoxStyle.OkOnly)
            End If
            Return 0
        End If

        ' Reached only when all seven checks returned nonzero; result holds the value from the
        ' ram_mod_025_7 check.
        Return result
    End Function
End Module
