''' <summary>
''' Checks the loaded program image against the table ram_mod_187_00 through プログラム変更チェック and, only
''' when that check returns 0, rewrites fixed byte ranges of WRKデータ and moves two 1024-byte blocks
''' inside CHRデータ. All state is module-level: the public table plus the shared arrays WRKデータ and
''' CHRデータ, which CheckProgramChange changes in place before handing back the check's result
''' unchanged. The rewrite is a straight-line series of writes at hard-coded offsets, and several
''' later, longer writes cover bytes that earlier three-byte writes set, so the sequence must keep
''' its current order. The private helpers c0, c1, c2, c4, c6 and c7 each write one short fixed byte
''' run at an offset the caller passes; the same runs also appear inside the longer blocks
''' CheckProgramChange writes inline.
''' </summary>
Module Mapper187Patches
    ''' <summary>
    ''' Passed whole to プログラム変更チェック; nothing in this module reads or changes its elements directly.
    ''' It starts and ends with 0, and several of its values, such as 46117, 46127, 139273 and
    ''' 144421, equal offsets that CheckProgramChange later rewrites in WRKデータ. Being Public and not
    ''' ReadOnly, any code can replace the array or change an element, and whatever the check reads
    ''' from it would then differ.
    ''' </summary>
    Public ram_mod_187_00() As Integer = {0, 1866274938, -1476362950, -1476289222, -1476134420, -1274811633, 67140939, 67140953, 46117, 46127, 46140, 46150, 139273, 67248259, 144421, 144431, 144444, 144454,
        152613, 152623, 152636, 152646, 160805, 160815, 160828, 160838, 168997, 169007, 169020, 169030, 177189, 177199, 177212, 177222, 222668, 222678, 222691, 222701,
        246619, 246634, 247113, 247125, 249935, 250572, 250710, 250796, 251443, 256905, 257015, 257028, 67366036, 67366047, 67366057, 67366067, 67366077, 67366087,
        257234, 257245, 257256, 257266, 257275, 257285, 257310, 257698, 67366942, 67366950, 67366958, 67366966, 67367361, 67367370, 67367379, 67367388,
        67367401, 67367410, 67367419, 67367428, 67367441, 67367450, 67367459, 67367468, 67367481, 67367490, 67367499, 67367508, 67367541, 67367550, 67367559, 67367568,
        67367582, 67367591, 67367600, 67367609, 67367622, 67367631, 67367640, 67367649, 67367662, 67367671, 67367680, 67367689, 67367702, 67367711, 67367720, 67367729,
        67367742, 67367751, 67367760, 67367769, 67367782, 67367791, 67367800, 67367809, 67367822, 67367831, 67367840, 67367849, 67367906, 67367915, 67367924, 67367933,
        67367951, 67367960, 67367969, 67367978, 67368104, 67368113, 67368122, 67368131, 67369106, 67369116, 67369469, 67369483,
        201358670, 201358684, 201372714, 201372724, 201372737, 201372747, 201465873, 201465992, 201471018, 201471028, 201471041, 201471051,
        201479210, 201479220, 201479233, 201479243, 201487402, 201487412, 201487425, 201487435, 201495594, 201495604, 201495617, 201495627,
        201503786, 201503796, 201503809, 201503819, 201549265, 201549275, 201549288, 201549298, 201573216, 201573231, 201573710, 201573722,
        201576532, 201577169, 201577307, 201577393, 201578040, 201583502, 201583612, 201583625, 201583767, 201583778, 201583788, 201583798, 201583808, 201583818, 201583832, 201583843,
        268692717, 268692726, 268692736, 268692745, 335802401, 335802409, 335802417, 335802425,
        201585094, 201585103, 201585112, 201585121, 201585134, 201585143, 201585152, 201585161, 201585174, 201585183, 201585192, 201585201,
        201585214, 201585223, 201585232, 201585241, 201585274, 201585283, 201585292, 201585301, 201585315, 201585324, 201585333, 201585342,
        201585355, 201585364, 201585373, 201585382, 201585395, 201585404, 201585413, 201585422, 201585435, 201585444, 201585453, 201585462,
        201585475, 201585484, 201585493, 201585502, 201585515, 201585524, 201585533, 201585542, 201585555, 201585564, 201585573, 201585582,
        201585639, 201585648, 201585657, 201585666, 201585684, 201585693, 201585702, 201585711, 201585837, 201585846, 201585855, 201585864,
        201586839, 201586849, 201587200, 201587214,
        402669570, 402699279, 402797583, 402805775, 402813967, 402822159, 402830351, 402874741, 402899050, 402899148,
        604236602, 805445965, 1006772567, 1208099164, 1409425746, 1409425759,
        1610870356, 1610870786, 1610870870, 1610870933, 1610871405, 1610871745, 1610871874, 1610871907, 1610871940,
        1812196951, 1812197381, 1812197465, 1812197528, 1812198000, 1812198340, 1812198469, 1812198502, 1812198535,
        2013405507, -2080235192,
        -1878791371, -1878791346, -1878790164, -1878790083, -1878790019, -1878789968, -1878789927, -1878789706, -1878789532, -1878789191, -1878789062, -1878789029, -1878788996,
        -1677463974, -1677463569, -1677463488, -1677463424, -1677462937, -1677462596, -1677462467, -1677462434, -1677462401, 0}

    ''' <summary>
    ''' Runs the check and applies the rewrite in one call, so callers need no separate apply step.
    ''' A second call can't change the rewritten bytes: either the check passes and the same
    ''' constants are written again, or it fails and nothing is written; only the returned value may
    ''' differ between calls.
    ''' </summary>
    Public Function CheckProgramChange() As Integer
        'プログラム変更チェック（エラーの場合1以上の値を返す）
        Dim result As Integer = プログラム変更チェック(ram_mod_187_00)
        ' Everything up to End If runs only when result is 0, so a failed check returns its
        ' nonzero value with neither WRKデータ nor CHRデータ touched; there is no partly applied state.
        If result = 0 Then
            '書き替え開始
            'ＣＰＵプログラムの書き替え(ここから)
            Dim address As Integer = 139597
            ' Each entry in this first run writes the same three bytes, 141, 234, 234, at its own
            ' offset. The offsets here don't overlap (139597–139599, 139602–139604, 139607–139609,
            ' 139612–139614, 139615–139617), so listing them out of numeric order has no effect on
            ' the result.
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 139607
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 139612
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 139602
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 139615
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            ' 257623 through 259207 take the same three bytes; 259141, 259174 and 259207 are
            ' spaced 33 apart, and none of these runs is covered by a later write in this method.
            address = 257623
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 258053
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 258137
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 258200
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 258672
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 259012
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 259141
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 259174
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            address = 259207
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            ' From here to 260619 every three-byte run is either 142, 247, 95 or 141, 247, 95.
            ' Only the first byte tells them apart and the two kinds are interleaved, so check the
            ' first byte of each entry on its own when editing the list.
            address = 32075
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 32089
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' 46117, 46127, 46140, 46150 keep the spacing +10, +13, +10, and the groups at 144421,
            ' 152613, 160805, 168997, 177189 and 222668 repeat it; those five groups from 144421
            ' each start 8192 above the previous one (144421 + 8192 = 152613). All these offsets
            ' also occur as values in ram_mod_187_00.
            address = 46117
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 46127
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 46140
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 46150
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 139273
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' 139395 is the only 142-first run between 32089 and 257172; every other entry in that
            ' stretch starts with 141.
            address = 139395
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 144421
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 144431
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 144444
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 144454
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 152613
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 152623
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 152636
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 152646
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 160805
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 160815
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 160828
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 160838
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 168997
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 169007
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 169020
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 169030
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 177189
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 177199
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 177212
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 177222
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 222668
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 222678
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 222691
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 222701
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' 246619, 246634, 247113 and 247125 each get three bytes here and are followed
            ' directly by a five-byte write starting three bytes later (246619 + 3 = 246622); the
            ' ranges touch without overlapping, so the later write extends this one rather than
            ' replacing it. 250796, 251443, 257015 and 257028 pair up the same way.
            address = 246619
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 246634
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 247113
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 247125
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' 249935, 250572 and 250710 are written again later by eight-byte runs starting at the
            ' same offsets, so the final bytes come from those later writes; moving these three
            ' entries after them would let these three-byte values win.
            address = 249935
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 250572
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 250710
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 250796
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 251443
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 256905
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257015
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257028
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' 257172 through 257223 are spaced 10 or 11 apart (257183 − 257172 = 11), so no two of
            ' these three-byte runs touch.
            address = 257172
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257183
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257193
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257203
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257213
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257223
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' 257234, 257245 and 257256 lie inside the 33-byte block written later at 257232
            ' (257232–257264), so that block's bytes replace these; 257266 and the entries after
            ' it lie outside the block and keep these values.
            address = 257234
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257245
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257256
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257266
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257275
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257285
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257310
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 257698
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' 258078 and 258086 lie inside the 14-byte block written later at 258076
            ' (258076–258089), so only that block's bytes remain there; 258094 and 258102 lie
            ' outside it.
            address = 258078
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258086
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258094
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258102
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' From 258497 the runs come in groups of four spaced 9 apart (258497, 258506, 258515,
            ' 258524), each group mostly 40 after the previous (258537 − 258497 = 40), with gaps
            ' of 60 after 258617 and 41 after 258677.
            address = 258497
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258506
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258515
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258524
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258537
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258546
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258555
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258564
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258577
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258586
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258595
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258604
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258617
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258626
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258635
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258644
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258677
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258686
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258695
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258704
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258718
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258727
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258736
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258745
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258758
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258767
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258776
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258785
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258798
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258807
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258816
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258825
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258838
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258847
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258856
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258865
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258878
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258887
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258896
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258905
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258918
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258927
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258936
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258945
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258958
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258967
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258976
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 258985
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' 259042 and 259051 lie inside the 15-byte block written later at 259040
            ' (259040–259054), so their final bytes come from that block; 259060 and 259069 lie
            ' outside it.
            address = 259042
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259051
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259060
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259069
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259087
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259096
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259105
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259114
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259240
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259249
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259258
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 259267
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' 260242 falls wholly inside the 13-byte block written later at 260240
            ' (260240–260252), while 260252 overlaps it by one byte: the later block sets 260252
            ' to 128 and leaves 247, 95 from this write at 260253 and 260254.
            address = 260242
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 260252
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 260605
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            address = 260619
            WRKデータ(address + 0) = 142
            WRKデータ(address + 1) = 247
            WRKデータ(address + 2) = 95
            ' Two bytes at 262140–262141, then eight at 262128–262135; the two ranges are separate
            ' and nothing else here writes into them, so their order doesn't matter.
            address = 262140
            WRKデータ(address + 0) = 240
            WRKデータ(address + 1) = 255
            address = 262128
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 2
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 1
            WRKデータ(address + 4) = 81
            WRKデータ(address + 5) = 76
            WRKデータ(address + 6) = 176
            WRKデータ(address + 7) = 248
            ' 257055 and 257692 get new runs of three and six bytes; 257692 ends at 257697,
            ' directly before the three-byte write at 257698 above, without overlapping it.
            address = 257055
            WRKデータ(address + 0) = 32
            WRKデータ(address + 1) = 84
            WRKデータ(address + 2) = 92
            address = 257692
            WRKデータ(address + 0) = 32
            WRKデータ(address + 1) = 48
            WRKデータ(address + 2) = 92
            WRKデータ(address + 3) = 32
            WRKデータ(address + 4) = 35
            WRKデータ(address + 5) = 4
            ' Each five-byte run in this stretch has the shape 169, X, 141, Y, 81, where Y is 20
            ' or 21, and starts exactly where the earlier three-byte write three bytes below it
            ' ends, so those earlier three bytes are kept.
            address = 246622
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 142
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 20
            WRKデータ(address + 4) = 81
            address = 246637
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 141
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 21
            WRKデータ(address + 4) = 81
            address = 247116
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 128
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 20
            WRKデータ(address + 4) = 81
            address = 247128
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 129
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 21
            WRKデータ(address + 4) = 81
            ' These three eight-byte runs are identical and start at the same offsets as earlier
            ' three-byte writes, so they must stay after those to take effect; their bytes 2–6
            ' match the run c6 writes.
            address = 249935
            WRKデータ(address + 0) = 165
            WRKデータ(address + 1) = 5
            WRKデータ(address + 2) = 9
            WRKデータ(address + 3) = 128
            WRKデータ(address + 4) = 141
            WRKデータ(address + 5) = 20
            WRKデータ(address + 6) = 81
            WRKデータ(address + 7) = 234
            address = 250572
            WRKデータ(address + 0) = 165
            WRKデータ(address + 1) = 5
            WRKデータ(address + 2) = 9
            WRKデータ(address + 3) = 128
            WRKデータ(address + 4) = 141
            WRKデータ(address + 5) = 20
            WRKデータ(address + 6) = 81
            WRKデータ(address + 7) = 234
            address = 250710
            WRKデータ(address + 0) = 165
            WRKデータ(address + 1) = 5
            WRKデータ(address + 2) = 9
            WRKデータ(address + 3) = 128
            WRKデータ(address + 4) = 141
            WRKデータ(address + 5) = 20
            WRKデータ(address + 6) = 81
            WRKデータ(address + 7) = 234
            address = 250799
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 144
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 21
            WRKデータ(address + 4) = 81
            address = 251446
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 138
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 20
            WRKデータ(address + 4) = 81
            address = 257018
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 139
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 20
            WRKデータ(address + 4) = 81
            address = 257031
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 140
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 21
            WRKデータ(address + 4) = 81
            ' A 33-byte block spanning 257232–257264 that replaces the earlier writes at 257234,
            ' 257245 and 257256. Bytes 3–8 equal the run c0 writes, 12–17 the run of c1, 20–23 the
            ' run of c2 and 26–29 the run of c4.
            address = 257232
            WRKデータ(address + 0) = 173
            WRKデータ(address + 1) = 109
            WRKデータ(address + 2) = 4
            WRKデータ(address + 3) = 74
            WRKデータ(address + 4) = 9
            WRKデータ(address + 5) = 128
            WRKデータ(address + 6) = 141
            WRKデータ(address + 7) = 37
            WRKデータ(address + 8) = 81
            WRKデータ(address + 9) = 173
            WRKデータ(address + 10) = 110
            WRKデータ(address + 11) = 4
            WRKデータ(address + 12) = 74
            WRKデータ(address + 13) = 9
            WRKデータ(address + 14) = 128
            WRKデータ(address + 15) = 141
            WRKデータ(address + 16) = 39
            WRKデータ(address + 17) = 81
            WRKデータ(address + 18) = 165
            WRKデータ(address + 19) = 52
            WRKデータ(address + 20) = 74
            WRKデータ(address + 21) = 141
            WRKデータ(address + 22) = 33
            WRKデータ(address + 23) = 81
            WRKデータ(address + 24) = 165
            WRKデータ(address + 25) = 53
            WRKデータ(address + 26) = 74
            WRKデータ(address + 27) = 141
            WRKデータ(address + 28) = 35
            WRKデータ(address + 29) = 81
            WRKデータ(address + 30) = 76
            WRKデータ(address + 31) = 12
            WRKデータ(address + 32) = 237
            ' A 14-byte block spanning 258076–258089; it must follow the writes at 258078 and
            ' 258086, both of which it covers.
            address = 258076
            WRKデータ(address + 0) = 72
            WRKデータ(address + 1) = 152
            WRKデータ(address + 2) = 74
            WRKデータ(address + 3) = 141
            WRKデータ(address + 4) = 33
            WRKデータ(address + 5) = 81
            WRKデータ(address + 6) = 24
            WRKデータ(address + 7) = 105
            WRKデータ(address + 8) = 1
            WRKデータ(address + 9) = 141
            WRKデータ(address + 10) = 35
            WRKデータ(address + 11) = 81
            WRKデータ(address + 12) = 104
            WRKデータ(address + 13) = 96
            ' A 15-byte block spanning 259040–259054; it covers the earlier writes at 259042 and
            ' 259051 and so must come after them.
            address = 259040
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 228
            WRKデータ(address + 2) = 74
            WRKデータ(address + 3) = 141
            WRKデータ(address + 4) = 33
            WRKデータ(address + 5) = 81
            WRKデータ(address + 6) = 169
            WRKデータ(address + 7) = 230
            WRKデータ(address + 8) = 74
            WRKデータ(address + 9) = 141
            WRKデータ(address + 10) = 35
            WRKデータ(address + 11) = 81
            WRKデータ(address + 12) = 76
            WRKデータ(address + 13) = 182
            WRKデータ(address + 14) = 241
            ' A 13-byte block spanning 260240–260252; it covers the earlier write at 260242 whole
            ' and the first byte of the one at 260252.
            address = 260240
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 145
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 20
            WRKデータ(address + 4) = 81
            WRKデータ(address + 5) = 169
            WRKデータ(address + 6) = 132
            WRKデータ(address + 7) = 141
            WRKデータ(address + 8) = 21
            WRKデータ(address + 9) = 81
            WRKデータ(address + 10) = 76
            WRKデータ(address + 11) = 0
            WRKデータ(address + 12) = 128
            ' Each MemCopy2 call moves 1024 bytes within CHRデータ, one between offsets 250880 and
            ' 245760, the other between 195584 and 247808. None of the four ranges overlaps
            ' another (250880–251903, 245760–246783, 195584–196607, 247808–248831), so neither
            ' copy reads bytes the other writes, their mutual order doesn't matter, and repeating
            ' them yields the same bytes.
            MemCopy2(CHRデータ, 250880, CHRデータ, 245760, 1024)
            MemCopy2(CHRデータ, 195584, CHRデータ, 247808, 1024)
            ' 256783 gets the same three bytes, 141, 234, 234, as the run at the start of this
            ' block, and no other write here touches 256783–256785.
            address = 256783
            WRKデータ(address + 0) = 141
            WRKデータ(address + 1) = 234
            WRKデータ(address + 2) = 234
            ' 258540–258544 and 258558–258562 sit between earlier three-byte writes (258537–258539
            ' and 258546–258548; 258555–258557 and 258564–258566) without overlapping them, so
            ' order relative to those doesn't matter.
            address = 258540
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 200
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 33
            WRKデータ(address + 4) = 81
            address = 258558
            WRKデータ(address + 0) = 169
            WRKデータ(address + 1) = 201
            WRKデータ(address + 2) = 141
            WRKデータ(address + 3) = 35
            WRKデータ(address + 4) = 81
            ' Three bytes at 257167–257169, ending just below the run at 257172.
            address = 257167
            WRKデータ(address + 0) = 76
            WRKデータ(address + 1) = 0
            WRKデータ(address + 2) = 255
            ' A 103-byte block spanning 261888–261990, the longest single write here; no other
            ' write in this method falls in that range. It holds the run c0 writes at offsets
            ' 6–11, the run of c1 at 14–19, the run of c2 at 38–41 and the run of c4 at 56–59.
            address = 261888
            WRKデータ(address + 0) = 165
            WRKデータ(address + 1) = 172
            WRKデータ(address + 2) = 201
            WRKデータ(address + 3) = 155
            WRKデータ(address + 4) = 240
            WRKデータ(address + 5) = 57
            WRKデータ(address + 6) = 74
            WRKデータ(address + 7) = 9
            WRKデータ(address + 8) = 128
            WRKデータ(address + 9) = 141
            WRKデータ(address + 10) = 37
            WRKデータ(address + 11) = 81
            WRKデータ(address + 12) = 165
            WRKデータ(address + 13) = 173
            WRKデータ(address + 14) = 201
            WRKデータ(address + 15) = 155
            WRKデータ(address + 16) = 240
            WRKデータ(address + 17) = 53
            WRKデータ(address + 18) = 74
            WRKデータ(address + 19) = 9
            WRKデータ(address + 20) = 128
            WRKデータ(address + 21) = 141
            WRKデータ(address + 22) = 39
            WRKデータ(address + 23) = 81
            WRKデータ(address + 24) = 165
            WRKデータ(address + 25) = 81
            WRKデータ(address + 26) = 201
            WRKデータ(address + 27) = 245
            WRKデータ(address + 28) = 240
            WRKデータ(address + 29) = 49
            WRKデータ(address + 30) = 201
            WRKデータ(address + 31) = 191
            WRKデータ(address + 32) = 240
            WRKデータ(address + 33) = 49
            WRKデータ(address + 34) = 201
            WRKデータ(address + 35) = 155
            WRKデータ(address + 36) = 240
            WRKデータ(address + 37) = 49
            WRKデータ(address + 38) = 74
            WRKデータ(address + 39) = 141
            WRKデータ(address + 40) = 33
            WRKデータ(address + 41) = 81
            WRKデータ(address + 42) = 165
            WRKデータ(address + 43) = 83
            WRKデータ(address + 44) = 201
            WRKデータ(address + 45) = 245
            WRKデータ(address + 46) = 240
            WRKデータ(address + 47) = 43
            WRKデータ(address + 48) = 201
            WRKデータ(address + 49) = 191
            WRKデータ(address + 50) = 240
            WRKデータ(address + 51) = 43
            WRKデータ(address + 52) = 201
            WRKデータ(address + 53) = 155
            WRKデータ(address + 54) = 240
            WRKデータ(address + 55) = 43
            WRKデータ(address + 56) = 74
            WRKデータ(address + 57) = 141
            WRKデータ(address + 58) = 35
            WRKデータ(address + 59) = 81
            WRKデータ(address + 60) = 76
            WRKデータ(address + 61) = 12
            WRKデータ(address + 62) = 237
            ' From offset 63 the block switches from the pattern above to short runs; from offset
            ' 79 on they repeat every four bytes in the form 169, X, 208, Y, up to the last write
            ' at offset 102.
            WRKデータ(address + 63) = 169
            WRKデータ(address + 64) = 154
            WRKデータ(address + 65) = 74
            WRKデータ(address + 66) = 141
            WRKデータ(address + 67) = 37
            WRKデータ(address + 68) = 81
            WRKデータ(address + 69) = 208
            WRKデータ(address + 70) = 197
            WRKデータ(address + 71) = 169
            WRKデータ(address + 72) = 154
            WRKデータ(address + 73) = 74
            WRKデータ(address + 74) = 141
            WRKデータ(address + 75) = 39
            WRKデータ(address + 76) = 81
            WRKデータ(address + 77) = 208
            WRKデータ(address + 78) = 201
            WRKデータ(address + 79) = 169
            WRKデータ(address + 80) = 240
            WRKデータ(address + 81) = 208
            WRKデータ(address + 82) = 211
            WRKデータ(address + 83) = 169
            WRKデータ(address + 84) = 242
            WRKデータ(address + 85) = 208
            WRKデータ(address + 86) = 207
            WRKデータ(address + 87) = 169
            WRKデータ(address + 88) = 154
            WRKデータ(address + 89) = 208
            WRKデータ(address + 90) = 203
            WRKデータ(address + 91) = 169
            WRKデータ(address + 92) = 240
            WRKデータ(address + 93) = 208
            WRKデータ(address + 94) = 217
            WRKデータ(address + 95) = 169
            WRKデータ(address + 96) = 242
            WRKデータ(address + 97) = 208
            WRKデータ(address + 98) = 213
            WRKデータ(address + 99) = 169
            WRKデータ(address + 100) = 154
            WRKデータ(address + 101) = 208
            WRKデータ(address + 102) = 209
        End If
        ' Returned unchanged whether or not the writes ran, so this value alone tells the caller
        ' whether the rewrite was applied.
        Return result
    End Function

    ''' <summary>
    ''' Writes a six-byte run at address through address + 5 of WRKデータ; the same run sits at bytes
    ''' 3–8 of the 257232 block and 6–11 of the 261888 block above. It differs from c1 only in the
    ''' fifth byte, 37 against 39, and the caller must leave six bytes of room from address.
    ''' </summary>
    Private Sub c0(ByVal address As Integer)
        Dim index As Integer = address
        WRKデータ(index + 0) = 74
        WRKデータ(index + 1) = 9
        WRKデータ(index + 2) = 128
        WRKデータ(index + 3) = 141
        WRKデータ(index + 4) = 37
        WRKデータ(index + 5) = 81
    End Sub

    ''' <summary>
    ''' Same six-byte shape as c0 with 39 as the fifth byte; the run appears at bytes 12–17 of the
    ''' 257232 block and 14–19 of the 261888 block.
    ''' </summary>
    Private Sub c1(ByVal address As Integer)
        Dim index As Integer = address
        WRKデータ(index + 0) = 74
        WRKデータ(index + 1) = 9
        WRKデータ(index + 2) = 128
        WRKデータ(index + 3) = 141
        WRKデータ(index + 4) = 39
        WRKデータ(index + 5) = 81
    End Sub

    ''' <summary>
    ''' Writes four bytes at address through address + 3; it differs from c4 only in the third byte,
    ''' 33 against 35, and matches bytes 20–23 of the 257232 block and 38–41 of the 261888 block.
    ''' </summary>
    Private Sub c2(ByVal address As Integer)
        Dim index As Integer = address
        WRKデータ(index + 0) = 74
        WRKデータ(index + 1) = 141
        WRKデータ(index + 2) = 33
        WRKデータ(index + 3) = 81
    End Sub

    ''' <summary>
    ''' Same four-byte shape as c2 with 35 as the third byte, matching bytes 26–29 of the 257232
    ''' block and 56–59 of the 261888 block.
    ''' </summary>
    Private Sub c4(ByVal address As Integer)
        Dim index As Integer = address
        WRKデータ(index + 0) = 74
        WRKデータ(index + 1) = 141
        WRKデータ(index + 2) = 35
        WRKデータ(index + 3) = 81
    End Sub

    ''' <summary>
    ''' Writes five bytes at address through address + 4; the run equals bytes 2–6 of each
    ''' eight-byte write at 249935, 250572 and 250710, and differs from c7 only in the fourth byte,
    ''' 20 against 21.
    ''' </summary>
    Private Sub c6(ByVal address As Integer)
        Dim index As Integer = address
        WRKデータ(index + 0) = 9
        WRKデータ(index + 1) = 128
        WRKデータ(index + 2) = 141
        WRKデータ(index + 3) = 20
        WRKデータ(index + 4) = 81
    End Sub

    ''' <summary>
    ''' Same five-byte shape as c6 with 21 as the fourth byte; like the other helpers it writes
    ''' WRKデータ directly and returns nothing, so the caller must choose an offset with five bytes of
    ''' room.
    ''' </summary>
    Private Sub c7(ByVal address As Integer)
        Dim index As Integer = address
        WRKデータ(index + 0) = 9
        WRKデータ(index + 1) = 128
        WRKデータ(index + 2) = 141
        WRKデータ(index + 3) = 21
        WRKデータ(index + 4) = 81
    End Sub
End Module
