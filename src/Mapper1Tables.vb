' Declares shared, program-wide storage for a large set of lookup tables: many Integer arrays, and
' further down a group of Byte arrays. All of them are public fields of a module, so any code in
' the project can read or replace them without naming the module. No array is given a size or
' contents here, so each field stays Nothing until some code assigns an array to it or uses ReDim,
' and indexing it before then throws a NullReferenceException. Whoever fills a table must do so
' before any reader uses it, and a reassignment is seen by every later reader.
Partial Module Mapper1Tables

    ''' <summary>
    ''' Empty parentheses declare an array reference with no bounds. A later assignment fixes the
    ''' length, and only indexes 0 to Length - 1 are valid, so reading index Length raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public ram_mod_001_32_32_0() As Integer

    Public ram_mod_001_32_32_1() As Integer

    Public ram_mod_001_32_32_2() As Integer

    Public ram_mod_001_32_32_3() As Integer

    Public ram_mod_001_32_32_4() As Integer

    Public ram_mod_001_32_32_5() As Integer

    Public ram_mod_001_32_32_6() As Integer


    ''' <summary>
    ''' Module fields are reached by name. The order they are declared in, and the numbering inside
    ''' their names, mean nothing to the language, so a new table can be declared anywhere in the
    ''' module.
    ''' </summary>
    Public ram_mod_001_1_16_1() As Integer

    ''' <summary>
    ''' Assigning one of these fields replaces only the reference. Code that copied the old
    ''' reference into a local keeps working on the old array, while code that reads the field again
    ''' sees the new one.
    ''' </summary>
    Public ram_mod_001_1_32_01() As Integer
    Public ram_mod_001_1_32_02() As Integer
    Public ram_mod_001_1_32_03() As Integer
    Public ram_mod_001_1_32_04() As Integer
    Public ram_mod_001_1_32_05() As Integer
    Public ram_mod_001_1_32_06() As Integer
    Public ram_mod_001_1_32_07() As Integer
    Public ram_mod_001_1_32_08() As Integer
    Public ram_mod_001_1_32_09() As Integer
    Public ram_mod_001_1_32_10() As Integer
    Public ram_mod_001_1_32_11() As Integer
    Public ram_mod_001_1_32_12() As Integer
    Public ram_mod_001_1_32_13() As Integer
    Public ram_mod_001_1_32_14() As Integer
    Public ram_mod_001_1_32_15() As Integer
    Public ram_mod_001_1_32_16() As Integer
    Public ram_mod_001_1_32_17() As Integer
    Public ram_mod_001_1_32_18() As Integer
    Public ram_mod_001_1_32_19() As Integer
    Public ram_mod_001_1_32_20() As Integer
    Public ram_mod_001_1_32_21() As Integer
    Public ram_mod_001_1_32_22() As Integer

    ''' <summary>
    ''' Integer elements are not limited to byte range. CByte keeps only the low 8 bits of any value
    ''' below 0 or above 255, so values headed for a byte buffer must stay within 0 to 255.
    ''' </summary>
    Public ram_mod_001_11_001() As Integer

    ''' <summary>
    ''' Each element is a 32-bit signed value from -2147483648 to 2147483647. With the language's
    ''' default overflow checking, arithmetic that leaves that range throws OverflowException
    ''' instead of wrapping.
    ''' </summary>
    Public ram_mod_001_11_002() As Integer

    Public ram_mod_001_11_003() As Integer

    Public ram_mod_001_11_004() As Integer

    Public ram_mod_001_11_005() As Integer

    Public ram_mod_001_11_006() As Integer

    Public ram_mod_001_11_007() As Integer

    Public ram_mod_001_11_008() As Integer

    Public ram_mod_001_11_009() As Integer

    Public ram_mod_001_11_010() As Integer

    Public ram_mod_001_11_011() As Integer

    Public ram_mod_001_11_012() As Integer
    ''' <summary>
    ''' A field with a _1 suffix is its own array, separate from the field above it. Filling one
    ''' leaves the other untouched, so each must be assigned before it is read.
    ''' </summary>
    Public ram_mod_001_11_012_1() As Integer

    Public ram_mod_001_11_013() As Integer

    Public ram_mod_001_11_014() As Integer

    Public ram_mod_001_11_015() As Integer

    Public ram_mod_001_11_016() As Integer

    Public ram_mod_001_11_017() As Integer

    Public ram_mod_001_11_018() As Integer

    Public ram_mod_001_11_019() As Integer

    Public ram_mod_001_11_020() As Integer

    Public ram_mod_001_11_021() As Integer

    Public ram_mod_001_11_022() As Integer

    Public ram_mod_001_11_023() As Integer

    Public ram_mod_001_11_024() As Integer


    Public ram_mod_001_11_027() As Integer

    Public ram_mod_001_11_028() As Integer


    Public ram_mod_001_11_025() As Integer

    Public ram_mod_001_11_026() As Integer


    Public ram_mod_001_11_029() As Integer

    Public ram_mod_001_11_030() As Integer

    Public ram_mod_001_11_031() As Integer

    Public ram_mod_001_11_032() As Integer

    Public ram_mod_001_11_033() As Integer

    Public ram_mod_001_11_034() As Integer

    Public ram_mod_001_11_035() As Integer

    Public ram_mod_001_11_036() As Integer

    Public ram_mod_001_11_037() As Integer
    Public ram_mod_001_11_037_1() As Integer

    Public ram_mod_001_11_038() As Integer

    Public ram_mod_001_11_039() As Integer

    Public ram_mod_001_11_040() As Integer

    Public ram_mod_001_11_041() As Integer

    Public ram_mod_001_11_042() As Integer

    Public ram_mod_001_11_043() As Integer

    Public ram_mod_001_11_044() As Integer

    Public ram_mod_001_11_045() As Integer

    Public ram_mod_001_11_046() As Integer

    Public ram_mod_001_11_047() As Integer

    Public ram_mod_001_11_048() As Integer

    Public ram_mod_001_11_049() As Integer

    Public ram_mod_001_11_050() As Integer

    Public ram_mod_001_11_051() As Integer

    Public ram_mod_001_11_052() As Integer

    Public ram_mod_001_11_053() As Integer

    Public ram_mod_001_11_054() As Integer

    Public ram_mod_001_11_055() As Integer

    Public ram_mod_001_11_056() As Integer

    Public ram_mod_001_11_057() As Integer

    Public ram_mod_001_11_058() As Integer

    Public ram_mod_001_11_059() As Integer

    Public ram_mod_001_11_060() As Integer

    Public ram_mod_001_11_061() As Integer

    Public ram_mod_001_11_062() As Integer

    Public ram_mod_001_11_063() As Integer

    Public ram_mod_001_11_064() As Integer

    Public ram_mod_001_11_065() As Integer

    Public ram_mod_001_11_066() As Integer

    Public ram_mod_001_11_067() As Integer
    ''' <summary>
    ''' Two fields can refer to the same array if one is assigned from the other. After that,
    ''' writing an element through either name changes what both of them see.
    ''' </summary>
    Public ram_mod_001_11_067_1() As Integer

    Public ram_mod_001_11_068() As Integer

    Public ram_mod_001_11_069() As Integer

    Public ram_mod_001_11_070() As Integer

    Public ram_mod_001_11_071() As Integer

    Public ram_mod_001_11_072() As Integer

    Public ram_mod_001_11_073() As Integer

    Public ram_mod_001_11_074() As Integer

    Public ram_mod_001_11_075() As Integer

    Public ram_mod_001_11_076() As Integer

    Public ram_mod_001_11_077() As Integer

    Public ram_mod_001_11_078() As Integer

    Public ram_mod_001_11_079() As Integer

    Public ram_mod_001_11_080() As Integer

    Public ram_mod_001_11_081() As Integer

    Public ram_mod_001_11_082() As Integer

    Public ram_mod_001_11_083() As Integer

    Public ram_mod_001_11_084() As Integer
    Public ram_mod_001_11_084_1() As Integer

    Public ram_mod_001_11_085() As Integer

    Public ram_mod_001_11_086() As Integer

    Public ram_mod_001_11_087() As Integer

    Public ram_mod_001_11_088() As Integer

    Public ram_mod_001_11_089() As Integer

    Public ram_mod_001_11_090() As Integer

    Public ram_mod_001_11_091() As Integer

    Public ram_mod_001_11_092() As Integer
    Public ram_mod_001_11_092_1() As Integer

    Public ram_mod_001_11_093() As Integer
    Public ram_mod_001_11_093_1() As Integer

    Public ram_mod_001_11_094() As Integer

    Public ram_mod_001_11_095() As Integer

    Public ram_mod_001_11_096() As Integer

    Public ram_mod_001_11_097() As Integer

    Public ram_mod_001_11_098() As Integer

    Public ram_mod_001_11_099() As Integer

    Public ram_mod_001_11_100() As Integer

    Public ram_mod_001_11_101() As Integer


    ''' <summary>
    ''' ReDim Preserve resizes a table and keeps the elements that still fit. Plain ReDim gives a
    ''' fresh array of zeros, so ReDim t(3) on a filled table leaves four elements, all 0.
    ''' </summary>
    Public ram_mod_001_11_102() As Integer

    Public ram_mod_001_11_103() As Integer


    Public ram_mod_001_11_104() As Integer

    Public ram_mod_001_11_105() As Integer


    Public ram_mod_001_11_106() As Integer

    Public ram_mod_001_11_107() As Integer


    Public ram_mod_001_11_108() As Integer


    Public ram_mod_001_11_110() As Integer

    Public ram_mod_001_11_111() As Integer

    Public ram_mod_001_11_112() As Integer

    Public ram_mod_001_11_113() As Integer

    Public ram_mod_001_11_114() As Integer

    Public ram_mod_001_11_115() As Integer

    Public ram_mod_001_11_116() As Integer

    Public ram_mod_001_11_117() As Integer


    Public ram_mod_001_11_118() As Integer

    Public ram_mod_001_11_119() As Integer


    Public ram_mod_001_11_120() As Integer

    Public ram_mod_001_11_121() As Integer


    Public ram_mod_001_11_122() As Integer

    Public ram_mod_001_11_123() As Integer


    Public ram_mod_001_11_124() As Integer

    Public ram_mod_001_11_125() As Integer


    Public ram_mod_001_11_126() As Integer

    Public ram_mod_001_11_127() As Integer


    Public ram_mod_001_11_128() As Integer

    Public ram_mod_001_11_129() As Integer


    Public ram_mod_001_11_130() As Integer

    Public ram_mod_001_11_131() As Integer


    Public ram_mod_001_11_132() As Integer


    Public ram_mod_001_11_133() As Integer


    Public ram_mod_001_11_134() As Integer


    Public ram_mod_001_11_135() As Integer


    Public ram_mod_001_11_136() As Integer
    Public ram_mod_001_11_136_1() As Integer


    Public ram_mod_001_11_137() As Integer


    Public ram_mod_001_11_138() As Integer


    Public ram_mod_001_11_139() As Integer
    Public ram_mod_001_11_139_1() As Integer

    Public ram_mod_001_11_140() As Integer


    Public ram_mod_001_11_141() As Integer


    Public ram_mod_001_11_142() As Integer


    Public ram_mod_001_11_143() As Integer


    Public ram_mod_001_11_144() As Integer


    Public ram_mod_001_11_145() As Integer


    Public ram_mod_001_11_146() As Integer


    Public ram_mod_001_11_147() As Integer


    Public ram_mod_001_11_148() As Integer

    Public ram_mod_001_11_149() As Integer


    Public ram_mod_001_11_150() As Integer

    Public ram_mod_001_11_151() As Integer


    Public ram_mod_001_11_152() As Integer

    Public ram_mod_001_11_153() As Integer

    ''' <summary>
    ''' Nothing in this module synchronizes access. If one thread fills or replaces a table while
    ''' another reads it, the reader has no guarantee of seeing the finished contents.
    ''' </summary>
    Public ram_mod_001_21_1() As Integer

    Public ram_mod_001_21_2() As Integer

    Public ram_mod_001_21_3() As Integer

    ''' <summary>
    ''' From here the fields are Byte arrays, and every element holds only 0 to 255. They take one
    ''' byte per element, so their contents can be passed to stream or file reads and writes as they
    ''' are, unlike the Integer tables, which use four bytes per element.
    ''' </summary>
    Public ParamedisOneData() As Byte

    ''' <summary>
    ''' Use element-by-element comparison, or SequenceEqual, to check whether two tables hold the
    ''' same bytes. Is only tells whether both fields refer to the same array object.
    ''' </summary>
    Public 囲碁九路対局_mod() As Byte


    Public THEGOLF92_mod() As Byte

    Public エキサイティングラリー_mod() As Byte

    Public かってにシロクマ_mod() As Byte

    Public クオーターバックスクランプル_mod() As Byte

    ''' <summary>
    ''' Length gives the element count directly. Because VB array bounds are inclusive, ReDim x(15)
    ''' creates 16 elements, indexed 0 through 15.
    ''' </summary>
    Public SteadStedData() As Byte


    Public ちいさなおばけアッチコッチ_mod() As Byte


    Public ファイナルミション_mod() As Byte


    Public メルヴィルの炎_mod() As Byte


    Public 大迷路_mod() As Byte


    Public 中華大仙_mod() As Byte


    Public 東方見文録_mod() As Byte


    Public 里見八犬伝_mod() As Byte


    Public 美味しんぼ_mod() As Byte

    ''' <summary>
    ''' An Integer() is not a Byte(), so one of these tables cannot simply be assigned to a Byte
    ''' field. Moving data between the two kinds needs a conversion of each element, and each value
    ''' must lie within 0 to 255 to fit.
    ''' </summary>
    Public ram_mod_001_11_201() As Integer

    Public ram_mod_001_11_202() As Integer

    Public ram_mod_001_11_203() As Integer

    ''' <summary>
    ''' Erase, or assigning Nothing, returns a field to its unassigned state. After that, any reader
    ''' that indexes it or asks for its Length gets a NullReferenceException until the field is
    ''' filled again.
    ''' </summary>
    Public ram_mod_001_11_204() As Integer


End Module
