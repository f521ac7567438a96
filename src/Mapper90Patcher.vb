''' <summary>
''' Chooses and applies one of two fixed sets of byte patches to the shared buffer WRKデータ.
''' CheckProgramChange tries two signature tables in turn, each through プログラム変更チェック. A zero result
''' from that call selects the matching private routine. Super_Mario_World is tried first, then
''' サムライスプリッツ２. Each routine writes literal byte runs at hard-coded offsets and reads nothing back.
''' Whatever already fills WRKデータ must therefore be in place before CheckProgramChange runs. The
''' buffer must also be large enough for the highest offset the chosen routine writes.
''' </summary>
Module Mapper90Patcher
	''' <summary>
	''' Signature table for the first check, passed whole to プログラム変更チェック. It holds three entries,
	''' with zero at both ends. Its contents are only meaningful to that function.
	''' </summary>
	Public ram_mod_090_01 As Integer() = {0, -1059051735, 0}
	''' <summary>
	''' Signature table for the second check, in the same zero-bounded form as ram_mod_090_01 but
	''' far longer. The entries are not sorted, so any reading of them is left entirely to
	''' プログラム変更チェック.
	''' </summary>
	Public ram_mod_090_02 As Integer() = {0, 1934331858, 34918, 34934, 34941, 50366610, 50366620, 116409, 116821, 119754, 120332, 120441, 121158, 124950, 125048, 126926, 151029909, 151029919, 151111361, 151111770, 151115462, 151119997, 151121875, 302114761, 453109710, 453111768, 654436620, 654436713, 704769070, 704769277, 654437724, 654437762, 654437793, 654437844, 654437875, 654437926, 654437957, 654438004, 654438040, 654438061, 654438080, 654438127, 654438158, 654438209, 654438246, 654438301, 805431661, 855764018, 855764225, 956426513, 956426610, 1006758966, 1006759173, 956427619, 956427657, 956427688, 956427739, 956427770, 956427821, 956427852, 956427899, 956427935, 956427956, 956427975, 956428022, 956428053, 956428104, 956428141, 956428196, 1107421558, 1157753914, 1157754121, 1258416407, 1258416440, 1258417503, 1258417541, 1258417572, 1258417623, 1258417654, 1258417705, 1258417736, 1258417783, 1258417819, 1258417840, 1258417859, 1258417871, 1258417906, 1258417937, 1258417988, 1258418025, 1258418080, 1409411388, 1560406301, 1560406354, 1560407398, 1560407436, 1560407467, 1560407518, 1560407549, 1560407600, 1560407631, 1560407678, 1560407714, 1560407735, 1560407754, 1560407763, 1560407801, 1560407832, 1560407883, 1560407920, 1560407975, 1711401302, 1812064160, 1812064945, 1812065242, 1812065364, 1812065411, 1812065454, 1812065617, 1862397289, 1812065650, 1812065688, 1812065732, 1812065770, 1812065814, 1812065852, 1812065891, 1812065927, 1862397626, 1862397654, 1812066015, 1812066053, 1812066097, 1812066131, 1812066141, 1862397866, 1812066223, 1963059900, 1963060189, 1963060311, 1963060597, 1963060679, 1963060761, 1963060962, 1963061044, 1963061078, 2114054841, -2029917516, -2029917193, -2029917076, -2029916783, -2029916701, -2029916619, -2029916418, -2029916336, -1878931016, -1878923289, -1728028581, -1728026594, -1728021601, -1727952866, -1727947873, -1727944674, -1727936629, -1727928360, -1727928135, -1727928062, -1727927280, -1727927083, -1727926394, -1727926240, -1727926162, -1577033179, -1577029470, -1577029465, -1577026387, -1577025441, -1576955742, -1576955737, -1576952659, -1576933393, -1576931440, 0}

	''' <summary>
	''' Returns 0 when one of the two tables matches and its patch set has been applied. Otherwise
	''' it passes through the non-zero result of the second check. The first table wins whenever
	''' both would match, because its branch returns before the second check runs.
	''' </summary>
	Public Function CheckProgramChange() As Integer
		Dim i As Integer
		' A zero result is the only value this code treats as a match. Any other value falls
		' through to the next check.
		i = プログラム変更チェック(ram_mod_090_01)
		If i = 0 Then
			' The patch routine's own return value is discarded by Call. Only the writes it makes
			' to WRKデータ matter here.
			Call Super_Mario_World()
			' The patches are still applied when NIN1_EXE_NO is non-zero. The message box only
			' warns that this patch set works correctly only when the file is given on the first
			' line. Execution blocks until the user dismisses it.
			If NIN1_EXE_NO <> 0 Then
				MsgBox("「Super Mario World」は 一行目のファイル指定でないと正常に動作しません。")
			End If
			' Returning here means the second table is never consulted once the first has matched
			' and patched.
			Return 0
		End If
		' Reached only when the first table did not match. The same variable i is reused, so its
		' earlier result is discarded.
		i = プログラム変更チェック(ram_mod_090_02)
		If i = 0 Then
			' Runs the second patch set, which writes only below offset &H20000. No message is
			' shown in this branch.
			Call サムライスプリッツ２()
			Return 0
		End If
		' The value comes straight from the second call to プログラム変更チェック. The first call's non-zero
		' result is never reported to the caller.
		Return i			'全てのチェックで当てはまらない
	End Function
	''' <summary>
	''' Writes fixed byte runs to WRKデータ and always returns 0. Every offset lies between &amp;H60B7
	''' and &amp;H1FFFF, so WRKデータ must accept indices up to &amp;H1FFFF, which is 131071. None of
	''' the runs here overlaps another, so the order of the statements does not change the final
	''' buffer.
	''' </summary>
	Private Function サムライスプリッツ２() As Integer
		Dim i As Integer
		Dim ad As Integer
		' Each statement pair sets ad and then writes through ad + n. Moving a patch only needs
		' the ad value changed, while the byte order within the run stays relative to it.
		ad = &H1FFFA: WRKデータ(ad + 0) = &H0: WRKデータ(ad + 1) = &H5D
		ad = &H1FFFE: WRKデータ(ad + 0) = &H3: WRKデータ(ad + 1) = &H5D
		ad = &H1FFFE
		' Together with the two preceding writes, this fills the last six bytes, &H1FFFA through
		' &H1FFFF, as three two-byte pairs. This statement supplies &HE0 then &HFF to the middle
		' pair.
		ad = &H1FFFC: WRKデータ(ad + 0) = &HE0: WRKデータ(ad + 1) = &HFF
		' Eight bytes fill &H1FFE0 through &H1FFE7. That leaves &H1FFE8–&H1FFF9 untouched, between
		' this run and the pairs above.
		ad = &H1FFE0: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &H2: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H1: WRKデータ(ad + 4) = &H51: WRKデータ(ad + 5) = &H4C: WRKデータ(ad + 6) = &H99: WRKデータ(ad + 7) = &HE7
		' The three-byte runs from here down all share first byte &H20 and third byte &H5C. Only
		' the middle byte changes, stepping by 3 through &HAB, &HAE, &HB1, &HB4, &HB7, &HBA, &HBD,
		' &HC0, &HC3 and &HC6 as the groups go on.
		ad = &H1C7F9: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HAB: WRKデータ(ad + 2) = &H5C
		ad = &H1E92F: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HAE: WRKデータ(ad + 2) = &H5C
		ad = &H1E949: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HB1: WRKデータ(ad + 2) = &H5C
		ad = &H1E95B: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HB4: WRKデータ(ad + 2) = &H5C
		ad = &H1EC47: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HB7: WRKデータ(ad + 2) = &H5C
		ad = &H1ED0E: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HBA: WRKデータ(ad + 2) = &H5C
		' First of nine sites sharing middle byte &HBD. Some offsets repeat their low bits in
		' another region. For example, &H6440 and &H18440 differ by &H12000, and &H6C9A and
		' &H19C9A differ by &H13000.
		ad = &H61AB: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H5C
		ad = &H6440: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H5C
		ad = &H6C9A: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H5C
		ad = &H7DBC: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H5C
		' The higher half of the &HBD sites sits at or above &H18000. &H7DBC and &H19DBC again
		' differ by &H12000 as a worked pair.
		ad = &H18440: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H5C
		ad = &H19C9A: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H5C
		ad = &H19DBC: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H5C
		ad = &H1E7E2: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H5C
		' Thirteen sites share middle byte &HC0. As a worked triple, &H683A, &H1883A and &H1A83A
		' differ in steps of &H12000 and then &H2000. &H6FBB, &H18FBB and &H1AFBB follow the same
		' steps.
		ad = &H60B7: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H683A: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H6E5B: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H6FBB: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H7089: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H7BD6: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H1883A: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H18E5B: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H18FBB: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H19089: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H19BD6: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H1A83A: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		ad = &H1AFBB: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC0: WRKデータ(ad + 2) = &H5C
		' The last two groups pair up four bytes apart: &H1EC27 with &H1EC2B and &H1ECEC with
		' &H1ECF0. Each three-byte run ends one byte before its partner starts, so they do not
		' collide.
		ad = &H1EC27: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC3: WRKデータ(ad + 2) = &H5C
		ad = &H1ECEC: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC3: WRKデータ(ad + 2) = &H5C
		ad = &H1EC2B: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC6: WRKデータ(ad + 2) = &H5C
		ad = &H1ECF0: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC6: WRKデータ(ad + 2) = &H5C
		' The fixed zero is ignored by the only caller shown, which uses Call.
		Return 0
	End Function
	''' <summary>
	''' Writes fixed byte runs to WRKデータ from &amp;H4E1CC up to &amp;H7FFFF. WRKデータ must therefore
	''' accept indices up to &amp;H7FFFF, which is 524287. Runs that touch, such as
	''' &amp;H7E176–&amp;H7E17A followed by &amp;H7E17B–&amp;H7E17F, meet end to start without
	''' overlapping. There is no Return statement, so VB yields the Integer default of 0.
	''' </summary>
	Private Function Super_Mario_World() As Integer
		Dim i As Integer
		Dim ad As Integer
		' Same pair positions as the other routine's &H1FFFA/&H1FFFE, but at the top of a region
		' four times larger. The second byte is &H5C here instead of &H5D.
		ad = &H7FFFA: WRKデータ(ad + 0) = &H0: WRKデータ(ad + 1) = &H5C
		ad = &H7FFFE: WRKデータ(ad + 0) = &H3: WRKデータ(ad + 1) = &H5C
		' This three-byte run &H20 &HA0 &H5E is written unchanged at &H52078, &H680CD and &H7EFD1.
		' All three sites must change together if the run changes.
		ad = &H52078: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HA0: WRKデータ(ad + 2) = &H5E
		' Five-byte runs follow the form &HA9, v, &H8D, &H14, &H51. Only v varies between sites,
		' taking &HAA here and later &HBC, &HB5 and &HBA.
		ad = &H520B9: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H52764: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H528C3: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H5291B: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H52ACB: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H52DCC: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H52E0C: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H5300A: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H53035: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		' These three-byte runs are exactly the last three bytes of the five-byte form above. They
		' are written on their own, so the byte before each site is left as it was.
		ad = &H53564: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H5368B: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H536A3: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H536AC: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H53825: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H53A12: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H53E6D: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H53E85: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H53E8E: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H53EA6: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		' Same five-byte form with v = &HBC. It appears between the three-byte runs rather than
		' grouped with the other &HAA sites.
		ad = &H52EAD: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBC: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H53F3D: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H53F4F: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H53F67: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H53F72: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBC: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		' These three sites are &H53F4F, &H53F67 and &H53F72 plus &H8000 exactly, and they receive
		' the same bytes as their lower partners.
		ad = &H5BF4F: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H5BF67: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H5BF72: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBC: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		' This variant uses v = &HB5. It sits directly before the &H680CD run above, with
		' &H68085–&H680CC left untouched between them.
		ad = &H68080: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB5: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H680CD: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HA0: WRKデータ(ad + 2) = &H5E
		ad = &H6C012: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6C0B2: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6D0E4: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6D101: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6D10A: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6D116: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6D12E: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6D1EB: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6D3C5: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6D481: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6D5DE: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H6D803: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		' Sixteen sites run from &H73B19 to &H73D2D. The next sixteen repeat them at +&H4000, for
		' example &H73B19 → &H77B19 and &H73D2D → &H77D2D. Edits to one block usually need the
		' mirror entry updated too.
		ad = &H73B19: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73B37: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73B40: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73B53: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73BA5: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73BC3: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73BCC: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73BDF: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73C8E: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73CAC: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73CB5: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73CC8: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73CF3: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73D11: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73D1A: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H73D2D: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		' Start of the +&H4000 copy of the block above. Its order and spacing are identical, so
		' the two blocks can be compared line by line.
		ad = &H77B19: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77B37: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77B40: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77B53: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77BA5: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77BC3: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77BCC: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77BDF: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77C8E: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77CAC: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77CB5: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77CC8: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77CF3: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77D11: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77D1A: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H77D2D: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		' Six more sites of the three-byte form in the &H7Axxx–&H7Bxxx range, with no mirrored
		' partner.
		ad = &H7AF4A: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H7B071: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H7B089: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H7B092: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H7B3BC: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		ad = &H7B65B: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H14: WRKデータ(ad + 2) = &H51
		' The five-byte form returns with v = &HBA and &HBC. &H7E176 and &H7E17B are back to back,
		' so this run ends exactly where the &H15 run begins.
		ad = &H7E176: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H7E22D: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H7E361: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBC: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H7E3A5: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBC: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H7EFBA: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBA: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H14: WRKデータ(ad + 4) = &H51
		ad = &H7EFD1: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HA0: WRKデータ(ad + 2) = &H5E
		' Runs now end &H8D &H15 &H51 instead of &H8D &H14 &H51. The fourth byte climbs &H14,
		' &H15, &H16, &H17 across successive groups, while the fifth stays &H51.
		ad = &H7E17B: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBB: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E232: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBB: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		' Another three-byte run of the &H20 … &H5E shape, with middle byte &HAC. It is not part
		' of the surrounding five-byte sequence.
		ad = &H7E2C2: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HAC: WRKデータ(ad + 2) = &H5E
		ad = &H7E366: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E3AA: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		' In this group v cycles through &HB9, &HB6, &HBD and &HB4 at closely spaced sites. For
		' example, &H7E6ED, &H7E6F5, &H7E6FD and &H7E702 are only 5 to 8 bytes apart, so each
		' five-byte run stays clear of the next.
		ad = &H7E41E: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB9: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E5D4: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB9: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E5DF: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB6: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E5ED: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E5FA: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E622: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB9: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E6ED: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB9: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E6F5: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB6: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E6FD: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E702: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E7A2: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB9: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E7B0: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB6: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E7BA: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E7D0: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB9: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E7D8: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB6: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E7E6: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E7EE: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E864: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E8ED: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E93E: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB9: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E974: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB9: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E9C8: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB9: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7E9D3: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7ED14: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB9: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7ED1C: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB6: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7ED2A: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7ED32: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7EDEB: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7EE4B: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		ad = &H7EF16: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBD: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		' Lands directly after the &HBA run at &H7EFBA, which covers &H7EFBA–&H7EFBE, so the two
		' form one ten-byte stretch.
		ad = &H7EFBF: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBB: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H15: WRKデータ(ad + 4) = &H51
		' Same shape as the &H52078 run but with middle byte &HA6.
		ad = &H7EFD6: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HA6: WRKデータ(ad + 2) = &H5E
		' Runs ending &H8D &H16 &H51 use v = &HAF or &HA4. The &H729F7–&H72AE3 sites repeat at
		' +&H4000 as &H769F7–&H76AE3.
		ad = &H68132: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H682E4: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H6847D: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H68DB9: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H7214F: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H72189: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H721B6: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H721D1: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H721E0: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H72382: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H7239D: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H7246B: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H72487: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H724BC: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H729F7: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H72A12: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H72AC8: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H72AE3: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H769F7: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H76A12: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H76AC8: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HAF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H76AE3: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		' Lands right after the &H7E1AD–&H7E1B1 gap, and the &H17 run at &H7E1B7 directly follows
		' it. Together they form a ten-byte stretch &H7E1B2–&H7E1BB.
		ad = &H7E1B2: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBE: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		ad = &H7ED48: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA4: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H16: WRKデータ(ad + 4) = &H51
		' Runs ending &H8D &H17 &H51 alternate v between a low value (&HB3 or &HA7) and &HBF. The
		' &H73xxx sites mirror at +&H4000 as &H77xxx.
		ad = &H6C015: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB3: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H6C01D: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H6C087: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB3: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H6C096: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H73B5A: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA7: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H73B62: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H73BF0: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA7: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H73BF8: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H73E83: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA7: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H73E8B: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H77B5A: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA7: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H77B62: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H77BF0: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA7: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H77BF8: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H77E83: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA7: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H77E8B: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H7B36B: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HA7: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H7B388: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		ad = &H7E1B7: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HBF: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H17: WRKデータ(ad + 4) = &H51
		' A lone two-byte run ending at &H6C00D, just before the three-byte run at &H6C012.
		ad = &H6C00C: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &HB5
		' Four bytes cover &H6C0AE–&H6C0B1 and end one byte before the &H6C0B2 run, so together
		' they fill seven consecutive bytes.
		ad = &H6C0AE: WRKデータ(ad + 0) = &H9: WRKデータ(ad + 1) = &H80: WRKデータ(ad + 2) = &H85: WRKデータ(ad + 3) = &HAC
		' From here through &H7F040, three-byte runs end in &H51 with a middle byte of &H20
		' through &H27. The first byte is &H8D or &H8E depending on the site. Sites in each group
		' tend to be 6 bytes apart from the matching site of the neighbouring group, for example
		' &H7E028, &H7E02E, &H7E034.
		ad = &H7E028: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H20: WRKデータ(ad + 2) = &H51
		ad = &H7E143: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H20: WRKデータ(ad + 2) = &H51
		ad = &H7EF79: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H20: WRKデータ(ad + 2) = &H51
		ad = &H7F01A: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H20: WRKデータ(ad + 2) = &H51
		ad = &H7F0FA: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H20: WRKデータ(ad + 2) = &H51
		ad = &H7F143: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H20: WRKデータ(ad + 2) = &H51
		ad = &H7F886: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H20: WRKデータ(ad + 2) = &H51
		ad = &H7F8F5: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H20: WRKデータ(ad + 2) = &H51
		ad = &H7F911: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H20: WRKデータ(ad + 2) = &H51
		ad = &H7E02E: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H21: WRKデータ(ad + 2) = &H51
		ad = &H7E149: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H21: WRKデータ(ad + 2) = &H51
		ad = &H7EF7D: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H21: WRKデータ(ad + 2) = &H51
		ad = &H7F01E: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H21: WRKデータ(ad + 2) = &H51
		ad = &H7F0FE: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H21: WRKデータ(ad + 2) = &H51
		ad = &H7F147: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H21: WRKデータ(ad + 2) = &H51
		ad = &H7F88B: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H21: WRKデータ(ad + 2) = &H51
		ad = &H7F8FA: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H21: WRKデータ(ad + 2) = &H51
		ad = &H7E034: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H22: WRKデータ(ad + 2) = &H51
		ad = &H7E14F: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H22: WRKデータ(ad + 2) = &H51
		ad = &H7EF83: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H22: WRKデータ(ad + 2) = &H51
		ad = &H7F024: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H22: WRKデータ(ad + 2) = &H51
		ad = &H7F104: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H22: WRKデータ(ad + 2) = &H51
		ad = &H7F14B: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H22: WRKデータ(ad + 2) = &H51
		ad = &H7F890: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H22: WRKデータ(ad + 2) = &H51
		ad = &H7F8FF: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H22: WRKデータ(ad + 2) = &H51
		ad = &H7E03A: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H23: WRKデータ(ad + 2) = &H51
		ad = &H7E155: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H23: WRKデータ(ad + 2) = &H51
		ad = &H7EF87: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H23: WRKデータ(ad + 2) = &H51
		ad = &H7F028: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H23: WRKデータ(ad + 2) = &H51
		ad = &H7F108: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H23: WRKデータ(ad + 2) = &H51
		ad = &H7F14F: WRKデータ(ad + 0) = &H8E: WRKデータ(ad + 1) = &H23: WRKデータ(ad + 2) = &H51
		ad = &H7F80E: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H23: WRKデータ(ad + 2) = &H51
		ad = &H7F895: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H23: WRKデータ(ad + 2) = &H51
		ad = &H7F904: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H23: WRKデータ(ad + 2) = &H51
		ad = &H7E040: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H24: WRKデータ(ad + 2) = &H51
		ad = &H7E15B: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H24: WRKデータ(ad + 2) = &H51
		' From the &H24 group on, &H8D is used at every site, including the &H7EF8D/&H7F02E pair
		' where the earlier groups had &H8E.
		ad = &H7EF8D: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H24: WRKデータ(ad + 2) = &H51
		ad = &H7F02E: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H24: WRKデータ(ad + 2) = &H51
		ad = &H7E046: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H25: WRKデータ(ad + 2) = &H51
		ad = &H7E161: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H25: WRKデータ(ad + 2) = &H51
		ad = &H7EF93: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H25: WRKデータ(ad + 2) = &H51
		ad = &H7F034: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H25: WRKデータ(ad + 2) = &H51
		ad = &H7E04C: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H26: WRKデータ(ad + 2) = &H51
		ad = &H7E167: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H26: WRKデータ(ad + 2) = &H51
		ad = &H7EF99: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H26: WRKデータ(ad + 2) = &H51
		ad = &H7F03A: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H26: WRKデータ(ad + 2) = &H51
		ad = &H7E052: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H27: WRKデータ(ad + 2) = &H51
		ad = &H7E16D: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H27: WRKデータ(ad + 2) = &H51
		ad = &H7EF9F: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H27: WRKデータ(ad + 2) = &H51
		ad = &H7F040: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &H27: WRKデータ(ad + 2) = &H51
		' Four identical runs sit exactly five bytes apart: &H7E1C8, &H7E1CD, &H7E1D2, &H7E1D7.
		' Each leaves a two-byte gap before the next.
		ad = &H7E1C8: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &HFF: WRKデータ(ad + 2) = &HFF
		ad = &H7E1CD: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &HFF: WRKデータ(ad + 2) = &HFF
		ad = &H7E1D2: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &HFF: WRKデータ(ad + 2) = &HFF
		ad = &H7E1D7: WRKデータ(ad + 0) = &H8D: WRKデータ(ad + 1) = &HFF: WRKデータ(ad + 2) = &HFF
		' Runs of the form &H20, n, &H5C use n = &H06, &H09, &H0C or &H0F, a step of 3 like the
		' other routine's &H20 … &H5C runs. &H06 has nine sites.
		ad = &H7E19A: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H6: WRKデータ(ad + 2) = &H5C
		ad = &H7E1F9: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H6: WRKデータ(ad + 2) = &H5C
		ad = &H7F123: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H6: WRKデータ(ad + 2) = &H5C
		ad = &H7F152: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H6: WRKデータ(ad + 2) = &H5C
		ad = &H7F6FF: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H6: WRKデータ(ad + 2) = &H5C
		ad = &H7F85C: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H6: WRKデータ(ad + 2) = &H5C
		ad = &H7F899: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H6: WRKデータ(ad + 2) = &H5C
		ad = &H7F8B1: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H6: WRKデータ(ad + 2) = &H5C
		ad = &H7F907: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H6: WRKデータ(ad + 2) = &H5C
		ad = &H7F70A: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H9: WRKデータ(ad + 2) = &H5C
		ad = &H7F7D3: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H9: WRKデータ(ad + 2) = &H5C
		' &H7F7D3 and &H7F7D6 are exactly three apart, so these two runs cover &H7F7D3–&H7F7D8
		' with no gap.
		ad = &H7F7D6: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H9: WRKデータ(ad + 2) = &H5C
		ad = &H7F85F: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H9: WRKデータ(ad + 2) = &H5C
		ad = &H7F702: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC: WRKデータ(ad + 2) = &H5C
		ad = &H7F862: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC: WRKデータ(ad + 2) = &H5C
		' The only n = &H0F site. It ends at &H7E1C5, just before the first &H8D &HFF &HFF run at
		' &H7E1C8.
		ad = &H7E1C3: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HF: WRKデータ(ad + 2) = &H5C
		' Five-byte form with fourth byte &H05 instead of &H14–&H17, used at two sites.
		ad = &H7E1E5: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &H50: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H5: WRKデータ(ad + 4) = &H51
		ad = &H7E3CF: WRKデータ(ad + 0) = &HA9: WRKデータ(ad + 1) = &H50: WRKデータ(ad + 2) = &H8D: WRKデータ(ad + 3) = &H5: WRKデータ(ad + 4) = &H51
		' Runs made only of &HEA bytes, two at a time. The run at &H7F868 follows the
		' &H7F862–&H7F864 run with three untouched bytes between.
		ad = &H7F868: WRKデータ(ad + 0) = &HEA: WRKデータ(ad + 1) = &HEA
		ad = &H7F89F: WRKデータ(ad + 0) = &HEA: WRKデータ(ad + 1) = &HEA
		ad = &H7F8B8: WRKデータ(ad + 0) = &HEA: WRKデータ(ad + 1) = &HEA
		ad = &H7FFE2: WRKデータ(ad + 0) = &HEA: WRKデータ(ad + 1) = &HEA
		' This run and the next are contiguous, giving six &HEA bytes at &H7FFD2–&H7FFD7.
		ad = &H7FFD2: WRKデータ(ad + 0) = &HEA: WRKデータ(ad + 1) = &HEA: WRKデータ(ad + 2) = &HEA
		ad = &H7FFD5: WRKデータ(ad + 0) = &HEA: WRKデータ(ad + 1) = &HEA: WRKデータ(ad + 2) = &HEA
		' Two-byte runs start with &HC9, and the second byte is &HA3, &HA6 or &HAB. They are
		' interleaved with three-byte &H20 … &H5D runs rather than grouped.
		ad = &H4E1CC: WRKデータ(ad + 0) = &HC9: WRKデータ(ad + 1) = &HA3
		' Runs &H20, n, &H5D with n = &H00, &H06 or &H0C follow a step of 6. At &H53775 the three
		' sites are themselves 6 bytes apart.
		ad = &H53775: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H0: WRKデータ(ad + 2) = &H5D
		ad = &H5377B: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H6: WRKデータ(ad + 2) = &H5D
		ad = &H53781: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC: WRKデータ(ad + 2) = &H5D
		ad = &H6323C: WRKデータ(ad + 0) = &HC9: WRKデータ(ad + 1) = &HA3
		ad = &H6F37B: WRKデータ(ad + 0) = &HC9: WRKデータ(ad + 1) = &HA6
		ad = &H72D2A: WRKデータ(ad + 0) = &HC9: WRKデータ(ad + 1) = &HA6
		ad = &H76D2A: WRKデータ(ad + 0) = &HC9: WRKデータ(ad + 1) = &HA6
		' These four sites alternate n between &H0C and &H00.
		ad = &H7B1CE: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC: WRKデータ(ad + 2) = &H5D
		ad = &H7B1F4: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H0: WRKデータ(ad + 2) = &H5D
		ad = &H7B200: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC: WRKデータ(ad + 2) = &H5D
		ad = &H7B226: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H0: WRKデータ(ad + 2) = &H5D
		ad = &H7E3F2: WRKデータ(ad + 0) = &HC9: WRKデータ(ad + 1) = &HA3
		ad = &H7E8DE: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &H0: WRKデータ(ad + 2) = &H5D
		ad = &H7E8FA: WRKデータ(ad + 0) = &H20: WRKデータ(ad + 1) = &HC: WRKデータ(ad + 2) = &H5D
		ad = &H7F7E2: WRKデータ(ad + 0) = &HC9: WRKデータ(ad + 1) = &HA6
		ad = &H7F7ED: WRKデータ(ad + 0) = &HC9: WRKデータ(ad + 1) = &HA3
		' Last write. Control then reaches End Function with no Return, so the caller receives 0.
		ad = &H7F7F1: WRKデータ(ad + 0) = &HC9: WRKデータ(ad + 1) = &HAB
	End Function
End Module
