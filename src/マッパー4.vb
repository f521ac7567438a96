' Holds a flat set of public, module-level Integer arrays that serve as storage reachable from
' anywhere in the project; the module has no methods and does no work of its own. Because Module
' members are implicitly Shared, each array exists once per process and can be named without
' qualification. None of the arrays is given a size or an initializer here, so each one starts as
' Nothing and must be allocated with ReDim or by assignment before any element is read or written.
' Declaration order and gaps in the numbering have no effect on behavior.
Partial Module マッパー4

    ''' <summary>
    ''' The _11_ series runs from 001 to 135 plus one extra entry, 128_1, giving 136 arrays. Each is
    ''' an independent reference, so filling or resizing one never touches its neighbours, even when
    ''' their names differ by a single digit.
    ''' </summary>
    Public ram_mod_004_11_001() As Integer
    Public ram_mod_004_11_002() As Integer
    Public ram_mod_004_11_003() As Integer
    Public ram_mod_004_11_004() As Integer
    Public ram_mod_004_11_005() As Integer
    Public ram_mod_004_11_006() As Integer
    Public ram_mod_004_11_007() As Integer
    Public ram_mod_004_11_008() As Integer
    Public ram_mod_004_11_009() As Integer
    Public ram_mod_004_11_010() As Integer
    Public ram_mod_004_11_011() As Integer
    Public ram_mod_004_11_012() As Integer
    Public ram_mod_004_11_013() As Integer
    Public ram_mod_004_11_014() As Integer
    Public ram_mod_004_11_015() As Integer
    Public ram_mod_004_11_016() As Integer
    Public ram_mod_004_11_017() As Integer
    Public ram_mod_004_11_018() As Integer
    Public ram_mod_004_11_019() As Integer
    Public ram_mod_004_11_020() As Integer
    Public ram_mod_004_11_021() As Integer
    Public ram_mod_004_11_022() As Integer
    Public ram_mod_004_11_023() As Integer
    Public ram_mod_004_11_024() As Integer
    Public ram_mod_004_11_025() As Integer
    Public ram_mod_004_11_026() As Integer
    Public ram_mod_004_11_027() As Integer
    Public ram_mod_004_11_028() As Integer
    Public ram_mod_004_11_029() As Integer
    Public ram_mod_004_11_030() As Integer
    Public ram_mod_004_11_031() As Integer
    Public ram_mod_004_11_032() As Integer
    Public ram_mod_004_11_033() As Integer
    Public ram_mod_004_11_034() As Integer
    Public ram_mod_004_11_035() As Integer
    Public ram_mod_004_11_036() As Integer
    Public ram_mod_004_11_037() As Integer
    Public ram_mod_004_11_038() As Integer
    Public ram_mod_004_11_039() As Integer
    Public ram_mod_004_11_040() As Integer
    Public ram_mod_004_11_041() As Integer
    Public ram_mod_004_11_042() As Integer
    Public ram_mod_004_11_043() As Integer
    Public ram_mod_004_11_044() As Integer
    Public ram_mod_004_11_045() As Integer
    Public ram_mod_004_11_046() As Integer
    Public ram_mod_004_11_047() As Integer
    Public ram_mod_004_11_048() As Integer
    Public ram_mod_004_11_049() As Integer
    Public ram_mod_004_11_050() As Integer
    Public ram_mod_004_11_051() As Integer
    Public ram_mod_004_11_052() As Integer
    Public ram_mod_004_11_053() As Integer
    Public ram_mod_004_11_054() As Integer
    Public ram_mod_004_11_055() As Integer
    Public ram_mod_004_11_056() As Integer
    Public ram_mod_004_11_057() As Integer
    Public ram_mod_004_11_058() As Integer
    Public ram_mod_004_11_059() As Integer
    Public ram_mod_004_11_060() As Integer
    Public ram_mod_004_11_061() As Integer
    Public ram_mod_004_11_062() As Integer
    Public ram_mod_004_11_063() As Integer
    Public ram_mod_004_11_064() As Integer
    Public ram_mod_004_11_065() As Integer
    Public ram_mod_004_11_066() As Integer
    Public ram_mod_004_11_067() As Integer
    Public ram_mod_004_11_068() As Integer
    Public ram_mod_004_11_069() As Integer
    Public ram_mod_004_11_070() As Integer
    Public ram_mod_004_11_071() As Integer
    Public ram_mod_004_11_072() As Integer
    Public ram_mod_004_11_073() As Integer
    Public ram_mod_004_11_074() As Integer
    Public ram_mod_004_11_075() As Integer
    Public ram_mod_004_11_076() As Integer
    Public ram_mod_004_11_077() As Integer
    Public ram_mod_004_11_078() As Integer
    Public ram_mod_004_11_079() As Integer
    Public ram_mod_004_11_080() As Integer
    Public ram_mod_004_11_081() As Integer
    Public ram_mod_004_11_082() As Integer
    Public ram_mod_004_11_083() As Integer
    Public ram_mod_004_11_084() As Integer
    Public ram_mod_004_11_085() As Integer
    Public ram_mod_004_11_086() As Integer
    Public ram_mod_004_11_087() As Integer
    Public ram_mod_004_11_088() As Integer
    Public ram_mod_004_11_089() As Integer
    Public ram_mod_004_11_090() As Integer
    Public ram_mod_004_11_091() As Integer
    Public ram_mod_004_11_092() As Integer
    Public ram_mod_004_11_093() As Integer
    Public ram_mod_004_11_094() As Integer
    Public ram_mod_004_11_095() As Integer
    Public ram_mod_004_11_096() As Integer
    Public ram_mod_004_11_097() As Integer
    Public ram_mod_004_11_098() As Integer
    Public ram_mod_004_11_099() As Integer
    Public ram_mod_004_11_100() As Integer
    Public ram_mod_004_11_101() As Integer
    Public ram_mod_004_11_102() As Integer
    Public ram_mod_004_11_103() As Integer
    Public ram_mod_004_11_104() As Integer
    Public ram_mod_004_11_105() As Integer
    Public ram_mod_004_11_106() As Integer
    Public ram_mod_004_11_107() As Integer
    Public ram_mod_004_11_108() As Integer
    Public ram_mod_004_11_109() As Integer
    Public ram_mod_004_11_110() As Integer
    Public ram_mod_004_11_111() As Integer
    Public ram_mod_004_11_112() As Integer
    Public ram_mod_004_11_113() As Integer
    Public ram_mod_004_11_114() As Integer
    Public ram_mod_004_11_115() As Integer
    Public ram_mod_004_11_116() As Integer
    Public ram_mod_004_11_117() As Integer
    Public ram_mod_004_11_118() As Integer
    Public ram_mod_004_11_119() As Integer
    Public ram_mod_004_11_120() As Integer
    Public ram_mod_004_11_121() As Integer
    Public ram_mod_004_11_122() As Integer
    Public ram_mod_004_11_123() As Integer
    Public ram_mod_004_11_124() As Integer
    Public ram_mod_004_11_125() As Integer
    Public ram_mod_004_11_126() As Integer
    Public ram_mod_004_11_127() As Integer
    Public ram_mod_004_11_128() As Integer
    ''' <summary>
    ''' ram_mod_004_11_128_1 is its own array, not a slice or alias of ram_mod_004_11_128, and the
    ''' suffix creates no link in code. Assigning one of these variables to the other makes both
    ''' names refer to the same object rather than copying the elements.
    ''' </summary>
    Public ram_mod_004_11_128_1() As Integer
    Public ram_mod_004_11_129() As Integer
    Public ram_mod_004_11_130() As Integer
    Public ram_mod_004_11_131() As Integer
    Public ram_mod_004_11_132() As Integer
    Public ram_mod_004_11_133() As Integer
    Public ram_mod_004_11_134() As Integer
    Public ram_mod_004_11_135() As Integer
    ''' <summary>
    ''' Integer is the 32-bit signed type, so each element holds values from -2147483648 to
    ''' 2147483647. Unless integer overflow checks are turned off for the project, arithmetic whose
    ''' result leaves that range throws OverflowException when computed, rather than wrapping before
    ''' it is stored.
    ''' </summary>
    Public ram_mod_004_32_16_1() As Integer
    Public ram_mod_004_32_32_1() As Integer
    Public ram_mod_004_32_32_2() As Integer
    Public ram_mod_004_32_32_3() As Integer
    Public ram_mod_004_32_32_4() As Integer
    Public ram_mod_004_32_32_5() As Integer
    Public ram_mod_004_32_32_6() As Integer
    Public ram_mod_004_32_32_7() As Integer
    Public ram_mod_004_64_32_1() As Integer
    Public ram_mod_004_64_32_2() As Integer
    Public ram_mod_004_64_64_1() As Integer
    Public ram_mod_004_64_64_2() As Integer
    Public ram_mod_004_64_64_3() As Integer
    Public ram_mod_004_64_64_4() As Integer
    Public ram_mod_004_64_64_5() As Integer
    ''' <summary>
    ''' Indexing any of these arrays while it is still Nothing throws NullReferenceException, and
    ''' UBound on it throws ArgumentNullException. An Is Nothing test is therefore needed wherever
    ''' code may run before allocation has happened.
    ''' </summary>
    Public ram_mod_004_1_32_1() As Integer
    Public ram_mod_004_1_32_2() As Integer
    Public ram_mod_004_1_32_3() As Integer
    Public ram_mod_004_1_32_4() As Integer
    Public ram_mod_004_1_64_01() As Integer
    Public ram_mod_004_1_64_02() As Integer
    ''' <summary>
    ''' ram_mod_004_1_64_02_1 sits between 02 and 03 by name only; it has its own length and
    ''' contents.
    ''' </summary>
    Public ram_mod_004_1_64_02_1() As Integer
    Public ram_mod_004_1_64_03() As Integer
    Public ram_mod_004_1_64_04() As Integer
    Public ram_mod_004_1_64_05() As Integer
    Public ram_mod_004_1_64_06() As Integer
    Public ram_mod_004_1_64_07() As Integer
    Public ram_mod_004_1_64_08() As Integer
    Public ram_mod_004_1_64_09() As Integer
    Public ram_mod_004_1_64_10() As Integer
    Public ram_mod_004_1_64_11() As Integer
    Public ram_mod_004_1_64_12() As Integer
    Public ram_mod_004_1_64_13() As Integer
    Public ram_mod_004_1_64_14() As Integer
    Public ram_mod_004_1_64_15() As Integer
    Public ram_mod_004_1_64_16() As Integer
    Public ram_mod_004_1_64_17() As Integer
    ''' <summary>
    ''' Using ReDim on one of these fields without Preserve discards the old contents and zero-fills
    ''' the new array. ReDim Preserve keeps existing elements up to the new upper bound, and it can
    ''' resize freely here because each array has a single dimension. For example, ReDim Preserve
    ''' from upper bound 9 to 4 keeps elements 0 through 4 and drops 5 through 9.
    ''' </summary>
    Public ram_mod_004_21_01() As Integer
    Public ram_mod_004_21_02() As Integer
    Public ram_mod_004_21_03() As Integer
    Public ram_mod_004_21_04() As Integer
    Public ram_mod_004_21_05() As Integer
    Public ram_mod_004_21_06() As Integer
    Public ram_mod_004_21_07() As Integer
    Public ram_mod_004_21_08() As Integer
    Public ram_mod_004_21_09() As Integer
    Public ram_mod_004_21_10() As Integer
    Public ram_mod_004_21_11() As Integer
    ''' <summary>
    ''' The _11_2 and _11_3 entries extend ram_mod_004_21_11 by name only; resizing one leaves the
    ''' other two unchanged.
    ''' </summary>
    Public ram_mod_004_21_11_2() As Integer
    Public ram_mod_004_21_11_3() As Integer
    Public ram_mod_004_21_12() As Integer
    Public ram_mod_004_21_13() As Integer
    Public ram_mod_004_21_14() As Integer
    Public ram_mod_004_21_15() As Integer
    Public ram_mod_004_21_16() As Integer
    Public ram_mod_004_21_17() As Integer
    Public ram_mod_004_21_18() As Integer
    Public ram_mod_004_21_19() As Integer
    Public ram_mod_004_21_20() As Integer
    Public ram_mod_004_21_21() As Integer
    Public ram_mod_004_21_22() As Integer
    Public ram_mod_004_21_23() As Integer
    Public ram_mod_004_21_24() As Integer
    Public ram_mod_004_21_25() As Integer
    Public ram_mod_004_21_26() As Integer
    Public ram_mod_004_21_27() As Integer
    ''' <summary>
    ''' The _22_ series numbers 01 to 15 consecutively, while ram_mod_004_22_99 further down carries
    ''' the same prefix but is declared apart from it; position in the file gives it no relation to
    ''' this group.
    ''' </summary>
    Public ram_mod_004_22_01() As Integer
    Public ram_mod_004_22_02() As Integer
    Public ram_mod_004_22_03() As Integer
    Public ram_mod_004_22_04() As Integer
    Public ram_mod_004_22_05() As Integer
    Public ram_mod_004_22_06() As Integer
    Public ram_mod_004_22_07() As Integer
    Public ram_mod_004_22_08() As Integer
    Public ram_mod_004_22_09() As Integer
    Public ram_mod_004_22_10() As Integer
    Public ram_mod_004_22_11() As Integer
    Public ram_mod_004_22_12() As Integer
    Public ram_mod_004_22_13() As Integer
    Public ram_mod_004_22_14() As Integer
    Public ram_mod_004_22_15() As Integer
    ''' <summary>
    ''' ram_mod_004_41_1 and ram_mod_004_42_1 are single entries with no siblings here, and
    ''' ram_mod_004_42_99 at the end of the module shares the 42 prefix without any link in code.
    ''' </summary>
    Public ram_mod_004_41_1() As Integer
    Public ram_mod_004_42_1() As Integer
    Public ram_mod_004_10_1() As Integer
    Public ram_mod_004_20_1() As Integer
    Public ram_mod_004_20_2() As Integer
    Public ram_mod_004_20_3() As Integer
    Public ram_mod_004_20_4() As Integer
    Public ram_mod_004_20_5() As Integer
    Public ram_mod_004_20_6() As Integer
    Public ram_mod_004_40_01() As Integer
    Public ram_mod_004_40_02() As Integer
    Public ram_mod_004_40_03() As Integer
    Public ram_mod_004_40_04() As Integer
    Public ram_mod_004_40_05() As Integer
    Public ram_mod_004_40_06() As Integer
    Public ram_mod_004_40_07() As Integer
    ''' <summary>
    ''' ram_mod_004_40_18 is declared ahead of 08 through 15. Field order inside a module does not
    ''' affect allocation or lookup, so entries can be reordered or regrouped without changing
    ''' behavior.
    ''' </summary>
    Public ram_mod_004_40_18() As Integer

    Public ram_mod_004_40_08() As Integer
    Public ram_mod_004_40_09() As Integer
    Public ram_mod_004_40_10() As Integer
    Public ram_mod_004_40_11() As Integer
    Public ram_mod_004_40_12() As Integer
    Public ram_mod_004_40_13() As Integer
    Public ram_mod_004_40_14() As Integer
    Public ram_mod_004_40_15() As Integer
    ''' <summary>
    ''' ram_mod_450 lacks the 004 segment that every other field here carries, yet it lives in the
    ''' same module and is reached the same way. Renaming it, like renaming any field here, breaks
    ''' every unqualified reference to that name in the project.
    ''' </summary>
    Public ram_mod_450() As Integer
    Public ram_mod_004_22_99() As Integer
    ''' <summary>
    ''' To duplicate the contents of one of these arrays instead of sharing it, use Clone or
    ''' Array.Copy; plain assignment between two fields copies only the reference, so later writes
    ''' through either name show up in both.
    ''' </summary>
    Public ram_mod_004_003() As Integer

    Public ram_mod_004_004() As Integer
    Public ram_mod_004_005() As Integer
    ''' <summary>
    ''' ram_mod_004_10 and ram_mod_004_11 share their prefixes with the numbered _10_ and _11_
    ''' series but are separate arrays; reallocating either one leaves every array in those series
    ''' untouched.
    ''' </summary>
    Public ram_mod_004_10() As Integer
    Public ram_mod_004_11() As Integer
    ''' <summary>
    ''' Because these fields are public and writable, any caller can replace a whole array by
    ''' assignment, and later reads of the field then see the new object. A local variable that
    ''' captured the old reference keeps pointing at the old array and no longer sees writes made
    ''' through the field.
    ''' </summary>
    Public ram_mod_004_42_99() As Integer

End Module
