' Declares module-wide arrays, mostly Integer and a few Byte, that any code in the program can
' read or replace by name, because members of a Module are shared and need no instance. None is
' given bounds or an initializer, so each starts as Nothing and has no elements until code
' allocates it with ReDim or assigns an array to it. Option Strict Off allows implicit narrowing,
' so storing an Integer into a Byte element compiles and the conversion happens at run time
' instead.
Option Strict Off
Option Explicit On


Partial Module MapperBanks

    ''' <summary>
    ''' Integer arrays: each element is a 32-bit signed value. Indexing one of these, or reading its
    ''' Length, while it is still Nothing throws NullReferenceException, so callers must allocate
    ''' before use.
    ''' </summary>
    Public ram_mod_001_10_01() As Integer
    Public ram_mod_001_10_02() As Integer
    Public ram_mod_001_10_04() As Integer
    Public ram_mod_001_10_06() As Integer
    Public ram_mod_001_10_07() As Integer
    Public ram_mod_001_10_08() As Integer
    Public ram_mod_001_10_09() As Integer
    Public ram_mod_001_10_10() As Integer
    Public ram_mod_001_10_11() As Integer
    Public ram_mod_001_10_12() As Integer
    Public ram_mod_001_10_13() As Integer
    Public ram_mod_001_10_14() As Integer
    Public ram_mod_001_10_15() As Integer
    Public ram_mod_001_10_16() As Integer
    Public ram_mod_001_10_17() As Integer
    Public ram_mod_001_10_18() As Integer
    Public ram_mod_001_10_19() As Integer
    Public ram_mod_001_10_20() As Integer
    Public ram_mod_001_10_21() As Integer
    Public ram_mod_001_10_22() As Integer
    Public ram_mod_001_10_23() As Integer
    Public ram_mod_001_10_24() As Integer
    Public ram_mod_001_10_25() As Integer
    ''' <summary>
    ''' Suffixed variants such as this one are independent arrays with their own storage, so writing
    ''' here never changes the array without the suffix.
    ''' </summary>
    Public ram_mod_001_10_25_1() As Integer
    Public ram_mod_001_10_26() As Integer
    Public ram_mod_001_10_27() As Integer
    Public ram_mod_001_10_28() As Integer
    Public ram_mod_001_10_29() As Integer
    Public ram_mod_001_10_30() As Integer
    Public ram_mod_001_10_32() As Integer

    ''' <summary>
    ''' Byte arrays hold one unsigned byte per element, range 0 to 255, using a quarter of the
    ''' memory per element of the Integer arrays above.
    ''' </summary>
    Public 谷川浩司の将棋指南２_mod() As Byte
    Public 谷川浩司の将棋指南３_mod() As Byte

    ''' <summary>
    ''' Another group of unallocated Integer arrays, following the same rules as the first group:
    ''' Nothing until allocated, and each variable is separate storage.
    ''' </summary>
    Public ram_mod_001_20_01() As Integer
    Public ram_mod_001_20_01_1() As Integer
    Public ram_mod_001_20_02() As Integer
    Public ram_mod_001_20_03() As Integer
    Public ram_mod_001_20_04() As Integer
    Public ram_mod_001_20_05() As Integer
    Public ram_mod_001_20_06() As Integer
    Public ram_mod_001_20_07() As Integer
    Public ram_mod_001_20_08() As Integer
    Public ram_mod_001_20_09() As Integer
    Public ram_mod_001_20_10() As Integer
    Public ram_mod_001_20_11() As Integer
    Public ram_mod_001_20_12() As Integer
    Public ram_mod_001_20_13() As Integer
    Public ram_mod_001_20_14() As Integer
    Public ram_mod_001_20_15() As Integer
    Public ram_mod_001_20_16() As Integer
    Public ram_mod_001_20_17() As Integer
    Public ram_mod_001_20_18() As Integer
    Public ram_mod_001_20_19() As Integer
    Public ram_mod_001_20_20() As Integer
    Public ram_mod_001_20_21() As Integer
    Public ram_mod_001_20_22() As Integer
    Public ram_mod_001_20_23() As Integer
    Public ram_mod_001_20_24() As Integer
    Public ram_mod_001_20_25() As Integer
    Public ram_mod_001_20_26() As Integer
    Public ram_mod_001_20_27() As Integer
    Public ram_mod_001_20_28() As Integer
    Public ram_mod_001_20_29() As Integer
    Public ram_mod_001_20_30() As Integer
    Public ram_mod_001_20_31() As Integer
    Public ram_mod_001_20_32() As Integer
    Public ram_mod_001_20_33() As Integer
    Public ram_mod_001_20_34() As Integer
    Public ram_mod_001_20_35() As Integer
    Public ram_mod_001_20_36() As Integer
    Public ram_mod_001_20_37() As Integer
    Public ram_mod_001_20_38() As Integer
    Public ram_mod_001_20_39() As Integer
    Public ram_mod_001_20_40() As Integer
    Public ram_mod_001_20_41() As Integer
    Public ram_mod_001_20_42() As Integer
    Public ram_mod_001_20_43() As Integer
    Public ram_mod_001_20_44() As Integer
    Public ram_mod_001_20_45() As Integer
    Public ram_mod_001_20_46() As Integer
    Public ram_mod_001_20_47() As Integer
    Public ram_mod_001_20_48() As Integer
    Public ram_mod_001_20_49() As Integer
    Public ram_mod_001_20_50() As Integer
    Public ram_mod_001_20_51() As Integer
    Public ram_mod_001_20_52() As Integer
    Public ram_mod_001_20_53() As Integer
    Public ram_mod_001_20_54() As Integer
    Public ram_mod_001_20_55() As Integer
    Public ram_mod_001_20_56() As Integer
    Public ram_mod_001_20_58() As Integer
    Public ram_mod_001_20_59() As Integer
    Public ram_mod_001_20_60() As Integer
    Public ram_mod_001_20_61() As Integer
    Public ram_mod_001_20_62() As Integer
    ''' <summary>
    ''' Like the other suffixed names, this is a distinct array, unrelated in storage to the one
    ''' declared just above.
    ''' </summary>
    Public ram_mod_001_20_62_2() As Integer
    Public ram_mod_001_20_63() As Integer
    Public ram_mod_001_20_64() As Integer
    Public ram_mod_001_20_65() As Integer
    Public ram_mod_001_20_66() As Integer
    Public ram_mod_001_20_67() As Integer
    Public ram_mod_001_20_68() As Integer
    Public ram_mod_001_20_70() As Integer
    Public ram_mod_001_20_71() As Integer
    Public ram_mod_001_20_71_2() As Integer
    Public ram_mod_001_20_72() As Integer
    Public ram_mod_001_20_73() As Integer
    Public ram_mod_001_20_74() As Integer
    Public ram_mod_001_20_75() As Integer
    Public ram_mod_001_20_76() As Integer
    Public ram_mod_001_20_77() As Integer
    Public ram_mod_001_20_78() As Integer
    Public ram_mod_001_20_79() As Integer
    Public ram_mod_001_20_80() As Integer
    Public ram_mod_001_20_81() As Integer
    Public ram_mod_001_20_82() As Integer
    Public ram_mod_001_20_83() As Integer
    Public ram_mod_001_20_84() As Integer

    ''' <summary>
    ''' More Byte arrays, limited like the earlier ones to element values from 0 to 255.
    ''' </summary>
    Public 井崎修五郎の競馬必勝学_mod() As Byte
    Public ぎゅわんぶらあ自己中心派１_mod() As Byte
    Public 神仙伝_mod() As Byte
    Public ウルティマ２聖者への道_mod() As Byte
    Public スーパーブラックオニキス_mod() As Byte
    Public バーズティル１_mod() As Byte
    Public バーズティル２_mod() As Byte
    Public 松本亨の株式必勝学２_mod() As Byte

    ''' <summary>
    ''' A third, smaller group of Integer arrays, unallocated until code gives them a size.
    ''' </summary>
    Public ram_mod_001_40_1() As Integer
    Public ram_mod_001_40_2() As Integer
    Public ram_mod_001_40_3() As Integer

    ''' <summary>
    ''' Declaration order inside a module has no effect on behaviour, so these arrays act the same
    ''' as the similarly named group at the top of the module.
    ''' </summary>
    Public ram_mod_001_10_50() As Integer
    Public ram_mod_001_10_51() As Integer
    Public ram_mod_001_10_52() As Integer

End Module
