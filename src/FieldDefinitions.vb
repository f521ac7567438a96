Option Strict Off
Option Explicit On

'ＦＬＤ（リソースに埋め込んだ６５０２ルーチン・テーブル・フォント）の格納領域
Module FieldDefinitions

    ''' <summary>
    ''' Each array is public module state shared by all callers, and each stays Nothing until
    ''' FLD_GET_OBJ assigns it, so indexing one before that call throws NullReferenceException.
    ''' </summary>
    Public DISKSYS() As Byte
    Public DISKSYS2() As Byte
    Public DSK_FND_RTN() As Byte
    Public DSK_FND_RTN2() As Byte
    Public DSK_ROM_MOD1() As Byte
    Public DSK_ROM_MOD2() As Byte
    Public DSK_RTN() As Byte
    Public DSK_SAV_RTN() As Byte
    Public DSK_SAV_RTN2() As Byte
    Public DSK_SAV_RTN3() As Byte
    Public DSK_SAV_RTN4() As Byte
    Public DSK_SAV_RTN9() As Byte
    Public DSK_SVX_RTN() As Byte
    Public DSK_SVX_SET() As Byte
    Public HEX_DMP() As Byte
    Public MISAKi2() As Byte
    Public R1X_000() As Byte
    Public R1X_002() As Byte
    Public R1X_BOOT() As Byte
    Public R1_000() As Byte
    Public R1_001() As Byte
    Public R1_003() As Byte
    Public R1_066() As Byte
    Public R1_087() As Byte
    Public R1_999() As Byte
    Public R1_9992() As Byte
    Public R1_MEMR2() As Byte
    Public R1_MEMRY() As Byte
    Public R1_MHDR() As Byte
    Public R1_MHDR2() As Byte
    Public R1_RESET() As Byte
    Public R4X_002() As Byte
    Public R4_000() As Byte
    Public R4_003() As Byte
    Public R4_004() As Byte
    Public R4_087() As Byte
    Public R5_000() As Byte
    Public R5_000X() As Byte
    Public R5_MAP75() As Byte
    Public RAM_put() As Byte
    Public SVX_CHR() As Byte
    Public SVX_RTN() As Byte
    Public SVX_RTN4() As Byte
    Public SVX_SUB() As Byte
    Public SVX_SUB4() As Byte
    Public savツール2() As Byte
    Public savツール21() As Byte
    Public メニュー() As Byte

    'リソースから各ＦＬＤを取得する
    Public Sub FLD_GET_OBJ()
        ' Each line stores the array returned by the generated My.Resources property as is, with
        ' no length or content check, and calling the method again reassigns every field.
        DISKSYS = My.Resources.DISKSYS
        DISKSYS2 = My.Resources.DISKSYS2
        DSK_FND_RTN = My.Resources.DSK_FND_RTN
        DSK_FND_RTN2 = My.Resources.DSK_FND_RTN2
        DSK_ROM_MOD1 = My.Resources.DSK_ROM_MOD1
        DSK_ROM_MOD2 = My.Resources.DSK_ROM_MOD2
        DSK_RTN = My.Resources.DSK_RTN
        DSK_SAV_RTN = My.Resources.DSK_SAV_RTN
        DSK_SAV_RTN2 = My.Resources.DSK_SAV_RTN2
        DSK_SAV_RTN3 = My.Resources.DSK_SAV_RTN3
        DSK_SAV_RTN4 = My.Resources.DSK_SAV_RTN4
        DSK_SAV_RTN9 = My.Resources.DSK_SAV_RTN9
        DSK_SVX_RTN = My.Resources.DSK_SVX_RTN
        DSK_SVX_SET = My.Resources.DSK_SVX_SET
        HEX_DMP = My.Resources.HEX_DMP
        ' The field and resource spellings differ only in case, which VB ignores; the same holds
        ' for RAM_put and the savツール pair.
        MISAKi2 = My.Resources.misaki2
        R1X_000 = My.Resources.R1X_000
        R1X_002 = My.Resources.R1X_002
        R1X_BOOT = My.Resources.R1X_BOOT
        R1_000 = My.Resources.R1_000
        R1_001 = My.Resources.R1_001
        R1_003 = My.Resources.R1_003
        R1_066 = My.Resources.R1_066
        R1_087 = My.Resources.R1_087
        R1_999 = My.Resources.R1_999
        R1_9992 = My.Resources.R1_9992
        R1_MEMR2 = My.Resources.R1_MEMR2
        R1_MEMRY = My.Resources.R1_MEMRY
        R1_MHDR = My.Resources.R1_MHDR
        R1_MHDR2 = My.Resources.R1_MHDR2
        R1_RESET = My.Resources.R1_RESET
        R4X_002 = My.Resources.R4X_002
        R4_000 = My.Resources.R4_000
        R4_003 = My.Resources.R4_003
        R4_004 = My.Resources.R4_004
        R4_087 = My.Resources.R4_087
        R5_000 = My.Resources.R5_000
        R5_000X = My.Resources.R5_000X
        R5_MAP75 = My.Resources.R5_MAP75
        RAM_put = My.Resources.RAM_PUT
        SVX_CHR = My.Resources.SVX_CHR
        SVX_RTN = My.Resources.SVX_RTN
        SVX_RTN4 = My.Resources.SVX_RTN4
        SVX_SUB = My.Resources.SVX_SUB
        SVX_SUB4 = My.Resources.SVX_SUB4
        savツール2 = My.Resources.SAVツール2
        savツール21 = My.Resources.SAVツール21
        メニュー = My.Resources.メニュー
    End Sub

End Module
