''' <summary>
''' Matches a program against a fixed series of Int32 tables and, for two of them, patches bytes in
''' the shared WRKデータ buffer. CheckProgramChange passes each table in turn to プログラム変更チェック and stops
''' at the first one whose result is zero. Most matches only end the search. A match on ram_mod_300
''' may overwrite five bytes around each of six addresses, and a match on ram_mod_367 overwrites
''' three bytes. The search order is part of the behaviour, because a table listed earlier wins over
''' any later table that would also match.
''' </summary>
Module Mapper3Data
''' <summary>
''' Every table here ends with a zero element, and their lengths run from four to fourteen elements;
''' each is handed whole to プログラム変更チェック.
''' </summary>
Public ram_mod_003_99() As Int32 = {370, 2146025, 8075, &H0}
''' <summary>
''' The elements after the second, 17557 through 28275, are the same six addresses patched in the
''' マッパー５ branch of CheckProgramChange, so a change to one must be made to the other as well.
''' </summary>
Public ram_mod_300() As Int32 = {15788, 10061211, 17557, 17907, 17913, 17919, 17925, 28275, &H0}
Public ram_mod_301() As Int32 = {366, 10351076, 366, &H0}
Public ram_mod_302() As Int32 = {23446, 10328795, 23446, &H0}
Public ram_mod_303() As Int32 = {14260, 10354615, 14260, &H0}
Public ram_mod_304() As Int32 = {27, 9262466, 27, 671, 1240, 1250, 1260, 1270, 3017, 4832, 14248, &H0}
Public ram_mod_305() As Int32 = {7450, 10088863, 7450, 8173, 8252, 8518, &H0}
Public ram_mod_306() As Int32 = {127, 9276032, 127, 134, &H0}
Public ram_mod_307() As Int32 = {82, 10032514, 82, 522, &H0}
Public ram_mod_308() As Int32 = {46, 9264256, 46, 59, &H0}
Public ram_mod_309() As Int32 = {376, 10058881, 376, &H0}
Public ram_mod_310() As Int32 = {24307, 10289280, 24307, &H0}
''' <summary>
''' Each _1 table starts with zero and keeps its base table's later elements but has a different
''' second element; CheckProgramChange tries it before the base table.
''' </summary>
Public ram_mod_310_1() As Int32 = {&H0, 64814555, 24307, &H0}
Public ram_mod_311() As Int32 = {13196, 10337203, 13196, 13234, &H0}
Public ram_mod_312() As Int32 = {32617, 10055935, 32617, 32620, &H0}
Public ram_mod_313() As Int32 = {2759, 10079882, 2759, 2762, &H0}
Public ram_mod_314() As Int32 = {43, 9264256, 43, 56, 1303, 11925, 13533, 17337, &H0}
Public ram_mod_315() As Int32 = {173, 9261184, 173, 6725, 10709, 14423, &H0}
Public ram_mod_316() As Int32 = {28798, 10061040, 28798, &H0}
Public ram_mod_317() As Int32 = {8859, 10289280, 8859, 8862, &H0}
Public ram_mod_318() As Int32 = {1936, 10327175, 1936, &H0}
Public ram_mod_319() As Int32 = {726, 10345602, 726, &H0}
Public ram_mod_320() As Int32 = {11251, 10090411, 11251, &H0}
Public ram_mod_321() As Int32 = {16818, 10289280, 16818, &H0}
Public ram_mod_322() As Int32 = {32038, 10082559, 32038, 32724, &H0}
Public ram_mod_323() As Int32 = {69, 9242496, 69, 80, &H0}
Public ram_mod_324() As Int32 = {24347, 10297823, 24347, &H0}
Public ram_mod_325() As Int32 = {8075, 10306768, 8075, &H0}
Public ram_mod_326() As Int32 = {457, 10329473, 457, 510, &H0}
Public ram_mod_327() As Int32 = {3492, 10332301, 3492, 4414, 10630, &H0}
Public ram_mod_328() As Int32 = {78, 10350464, 78, &H0}
Public ram_mod_329() As Int32 = {71, 9240704, 71, 15558, 16323, 16659, &H0}
Public ram_mod_330() As Int32 = {8382, 10339232, 8382, &H0}
Public ram_mod_331() As Int32 = {31567, 10289394, 31567, &H0}
Public ram_mod_332() As Int32 = {834, 10289336, 834, 8716, &H0}
Public ram_mod_333() As Int32 = {38, 10337152, 38, 156, &H0}
Public ram_mod_334() As Int32 = {3955, 9241024, 3955, 3994, &H0}
Public ram_mod_335() As Int32 = {574, 10289280, 574, 19663, 20262, 20607, 21373, &H0}
Public ram_mod_336() As Int32 = {132, 9240704, 132, 542, &H0}
Public ram_mod_336_1() As Int32 = {&H0, 2113297964, 132, 542, &H0}
Public ram_mod_337() As Int32 = {193, 9294079, 193, 293, 369, 817, 831, 1146, 24467, 25310, &H0}
Public ram_mod_338() As Int32 = {12526, 9276832, 12526, &H0}
Public ram_mod_339() As Int32 = {17809, 10327493, 17809, &H0}
Public ram_mod_340() As Int32 = {722, 10027136, 722, &H0}
Public ram_mod_341() As Int32 = {6518, 10320537, 6518, &H0}
Public ram_mod_342() As Int32 = {604, 10028283, 604, 31480, &H0}
Public ram_mod_343() As Int32 = {31229, 9293819, 31229, 31611, &H0}
Public ram_mod_344() As Int32 = {97, 9297138, 97, 29049, 29350, &H0}
Public ram_mod_345() As Int32 = {20004, 10289280, 20004, 20273, 29795, &H0}
Public ram_mod_346() As Int32 = {30842, 10031097, 30842, 30894, &H0}
Public ram_mod_347() As Int32 = {98, 10049532, 98, 31820, &H0}
Public ram_mod_348() As Int32 = {14895, 10040250, 14895, &H0}
Public ram_mod_350() As Int32 = {23, 10289280, 23, &H0}
Public ram_mod_351() As Int32 = {560, 10302594, 560, &H0}
Public ram_mod_352() As Int32 = {4, 10029952, 4, 7, &H0}
Public ram_mod_353() As Int32 = {20762, 10289280, 20762, &H0}
Public ram_mod_354() As Int32 = {10393, 10329512, 10393, &H0}
Public ram_mod_355() As Int32 = {177, 10027136, 177, 180, &H0}
Public ram_mod_356() As Int32 = {11812, 10089727, 11812, 11815, 11818, 12408, 28903, 28977, &H0}
Public ram_mod_357() As Int32 = {258, 9241216, 258, 572, 654, &H0}
Public ram_mod_358() As Int32 = {&H0, -655483325, 342, 780, 827, 925, 1067, 1096, 1234, 15811, 17200, 20774, 21791, &H0}
Public ram_mod_359() As Int32 = {645, 10325122, 645, 648, &H0}
Public ram_mod_360() As Int32 = {797, 10036099, 797, &H0}
Public ram_mod_361() As Int32 = {6339, 9240704, 6339, &H0}
Public ram_mod_361_1() As Int32 = {&H0, 1139365393, 6339, &H0}
Public ram_mod_362() As Int32 = {900, 10088703, 900, 903, &H0}
Public ram_mod_363() As Int32 = {12425, 10325424, 12425, &H0}
Public ram_mod_364() As Int32 = {7303, 9240704, 7303, &H0}
Public ram_mod_364_1() As Int32 = {&H0, 1304706444, 7303, &H0}
Public ram_mod_365() As Int32 = {1529, 9240704, 1529, &H0}
Public ram_mod_366() As Int32 = {2107, 10350727, 2107, 2599, 4167, 6216, 6251, 12942, 30947, &H0}
Public ram_mod_367() As Int32 = {1128, 12169951, 1134, &H0}
Public ram_mod_368() As Int32 = {2187, 9240672, 2187, &H0}
Public ram_mod_370() As Int32 = {1007, 10289280, 1007, 8827, &H0}
''' <summary>
''' ram_mod_003_10 and ram_mod_003_11 differ only in their second element and are the last two
''' tables CheckProgramChange tries.
''' </summary>
Public ram_mod_003_10() As Int32 = {&H0, -1046836271, 917, 2620, 2889, &H0}
Public ram_mod_003_11() As Int32 = {&H0, 1525633490, 917, 2620, 2889, &H0}
''' <summary>
''' Returns 0 as soon as any table gives a zero result, applying that table's patch first where
''' there is one; otherwise it returns the non-zero result of the final check. Because the first
''' match ends the search, inserting a table earlier in the list can hide a later one.
''' </summary>
Function CheckProgramChange() As Int32
  ' wret% holds the latest check result, and wadr% and wkadr% are base indices for the byte
  ' patches into WRKデータ.
  Dim wret%, wadr%, wkadr%
' *** ＲＡＭカセット選択 ***
  wret% = プログラム変更チェック(ram_mod_300): If (wret% = 0) Then
  ' Only the first five characters of the selection text are compared, so any text that starts
  ' with マッパー５ passes; if the text does not match, nothing is written but the function still
  ' returns 0 below.
  Dim flg1 As Boolean = Mid(Form1.RAMカセット選択入力.Text, 1, 5) = "マッパー５"
  If (flg1) Then
    ' Each of these lines writes the five consecutive bytes wadr%-2 through wadr%+2. For example,
    ' wadr% = 17557 sets indices 17555..17559 to A9, 01, 20, 50, 5C.
    wadr% = 17557: WRKデータ(wadr% - 2) = &HA9 : WRKデータ(wadr% - 1) = &H1 : WRKデータ(wadr% + 0) = &H20 : WRKデータ(wadr% + 1) = &H50 : WRKデータ(wadr% + 2) = &H5C
    ' Across the six lines, only the byte at wadr%-1 changes (1, 0, 1, 2, 3, 1). The addresses
    ' 17907, 17913, 17919 and 17925 are six apart, so their windows, such as 17905–17909 and
    ' 17911–17915, leave one untouched byte between them.
    wadr% = 17907: WRKデータ(wadr% - 2) = &HA9 : WRKデータ(wadr% - 1) = &H0 : WRKデータ(wadr% + 0) = &H20 : WRKデータ(wadr% + 1) = &H50 : WRKデータ(wadr% + 2) = &H5C
    wadr% = 17913: WRKデータ(wadr% - 2) = &HA9 : WRKデータ(wadr% - 1) = &H1 : WRKデータ(wadr% + 0) = &H20 : WRKデータ(wadr% + 1) = &H50 : WRKデータ(wadr% + 2) = &H5C
    wadr% = 17919: WRKデータ(wadr% - 2) = &HA9 : WRKデータ(wadr% - 1) = &H2 : WRKデータ(wadr% + 0) = &H20 : WRKデータ(wadr% + 1) = &H50 : WRKデータ(wadr% + 2) = &H5C
    wadr% = 17925: WRKデータ(wadr% - 2) = &HA9 : WRKデータ(wadr% - 1) = &H3 : WRKデータ(wadr% + 0) = &H20 : WRKデータ(wadr% + 1) = &H50 : WRKデータ(wadr% + 2) = &H5C
    wadr% = 28275: WRKデータ(wadr% - 2) = &HA9 : WRKデータ(wadr% - 1) = &H1 : WRKデータ(wadr% + 0) = &H20 : WRKデータ(wadr% + 1) = &H50 : WRKデータ(wadr% + 2) = &H5C
  End If
  ' The caller gets 0 for a ram_mod_300 match whether or not the patch was applied, so it cannot
  ' tell the two cases apart from the return value.
  Return 0
  End If
  ' From here, each line ends the search with 0 on a zero result and otherwise moves on to the
  ' next table.
  wret% = プログラム変更チェック(ram_mod_301): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_302): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_303): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_304): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_305): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_306): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_307): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_308): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_309): If (wret% = 0) Then Return 0
  ' ram_mod_310_1 is tried before ram_mod_310, so when both would match, the variant's zero result
  ' ends the search first.
  wret% = プログラム変更チェック(ram_mod_310_1): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_310): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_311): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_312): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_313): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_314): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_315): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_316): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_317): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_318): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_319): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_320): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_321): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_322): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_323): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_324): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_325): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_326): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_327): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_328): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_329): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_330): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_331): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_332): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_333): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_334): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_335): If (wret% = 0) Then Return 0
  ' The same ordering rule applies here: the _1 variant is tried ahead of ram_mod_336.
  wret% = プログラム変更チェック(ram_mod_336_1): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_336): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_337): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_338): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_339): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_340): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_341): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_342): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_343): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_344): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_345): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_346): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_347): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_348): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_350): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_351): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_352): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_353): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_354): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_355): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_356): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_357): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_358): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_359): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_360): If (wret% = 0) Then Return 0
  ' Both ram_mod_361_1 and, four lines below, ram_mod_364_1 come directly before their base
  ' tables.
  wret% = プログラム変更チェック(ram_mod_361_1): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_361): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_362): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_363): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_364_1): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_364): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_365): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_366): If (wret% = 0) Then Return 0
  ' This table belongs to the Mapper113Checksums module, and its place between ram_mod_366 and
  ' ram_mod_367 fixes its priority in the search.
  wret% = プログラム変更チェック(Mapper113Checksums.ram_mod_113_01): If (wret% = 0) Then Return 0
  ' This and ram_mod_300 are the only matches that change WRKデータ before returning.
  wret% = プログラム変更チェック(ram_mod_367): If (wret% = 0) Then
    ' Writes 29, 07, EA to indices 1131, 1132 and 1133, which lie between the table's values 1128
    ' and 1134.
    wkadr% = 1131 : WRKデータ(wkadr% + 0) = &H29 : WRKデータ(wkadr% + 1) = &H7 : WRKデータ(wkadr% + 2) = &HEA
    Return 0
  End If
  wret% = プログラム変更チェック(ram_mod_368): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_370): If (wret% = 0) Then Return 0
  ' A zero result from either ram_mod_003 table returns 0 without a patch.
  wret% = プログラム変更チェック(ram_mod_003_10): If (wret% = 0) Then Return 0
  wret% = プログラム変更チェック(ram_mod_003_11): If (wret% = 0) Then Return 0
  ' This line runs only when every check above gave a non-zero result, so it passes on the
  ' non-zero result of the ram_mod_003_11 check.
  Return wret%
End Function
End Module
