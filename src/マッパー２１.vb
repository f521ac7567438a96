' Patches a program image held in WRKデータ for mapper 21 titles. It picks one of two fixed patch
' sets by passing each of two signature tables to プログラム変更チェック. The single function tries
' ram_mod_021_1 first and exits after applying the first set, so ram_mod_021_2 is tried only when
' the first check does not return 0, and an image matching neither check is left untouched. The
' first set is a long run of inline byte stores. The second copies GoemonPatchOne and
' GoemonPatchTwo into the image and then writes short sequences at fixed addresses, some of which
' land inside the copied ranges, so the order of writes decides the final bytes. The tables and
' arrays are public module state, so changing them changes both what is matched and what is
' written.
Option Explicit On

Module マッパー２１

    ''' <summary>
    ''' Signature table for the first patch set; in this module it is used only as the argument of
    ''' the first プログラム変更チェック call, so what its three entries mean is settled by that check, not
    ''' here.
    ''' </summary>
    Public ram_mod_021_1() As Integer = {&H0, -1308510942, &H0}

    ''' <summary>
    ''' Signature table for the second patch set, consumed the same way by the second check; like
    ''' ram_mod_021_1 it ends with &amp;H0, so any edit to its length or layout has to stay
    ''' consistent with what プログラム変更チェック expects to read.
    ''' </summary>
    Public ram_mod_021_2() As Integer = {&H3C74D, 9240704, &H3C74D, _
                                         100910949, &H3C795, &H3C79E, _
                                         151255995, 151256135, 151256221, _
                                         302203432, 402900816, 402900841, 402900897, _
                                         453245578, 453246241, 453246348, _
                                         604240529, 604241192, 604241299, _
                                         755235478, 755236143, 755236248, _
                                         906230429, 906231094, 906231199, _
                                         1057225378, 1057226045, 1057226148, _
                                         1208220329, 1208220996, 1208221099, _
                                         1359215278, 1359215947, 1359216048, _
                                         1510210229, 1510210898, 1510210999, _
                                         1661205032, 1661205081, 1661205179, 1661205737, 1661205851, _
                                         1812199983, 1812200032, 1812200130, 1812200688, 1812200802, _
                                         1963194932, 1963194981, 1963195079, 1963195639, 1963195751, _
                                         2114189883, 2114189932, 2114190030, 2114190590, 2114190702, _
                                         -2029782464, -2029782415, -2029782317, -2029781755, -2029781645, _
                                         -1878787513, -1878787464, -1878787366, -1878786804, -1878786694, _
                                         -1727792564, -1727792515, -1727792417, -1727791853, -1727791745, _
                                         -1576797613, -1576797564, -1576797466, -1576796902, -1576796794, _
                                         -1425803098, -1425803074, -1425802927, -1425802852, -1425802808, -1425802770, -1425802734, -1425802455, _
                                         -1274808148, -1274808125, -1274807978, -1274807903, -1274807859, -1274807821, -1274807785, -1274807506, _
                                         -1123813199, -1123813175, -1123813029, -1123812954, -1123812910, -1123812872, -1123812836, -1123812573, _
                                         -972818072, -972818044, -972818035, -972817996, -972817676, -972817634, -972817613, _
                                         &H0}

    ''' <summary>
    ''' Block of 196 bytes copied verbatim into WRKデータ from &amp;H3FA26, so it covers &amp;H3FA26
    ''' through &amp;H3FAE9 (&amp;H3FA26 + &amp;HC3); a later four-byte store at &amp;H3FA88
    ''' replaces its entries at offsets 98 to 101 (&amp;H3FA88 - &amp;H3FA26 = &amp;H62), so those
    ''' four array values never survive in the image.
    ''' </summary>
    Public GoemonPatchOne() As Byte =
{&HA9, &H7C, &H18, &H6D, &HFB, &H5F, &H8D, &H24, _
 &H51, &H8D, &H28, &H51, &HA9, &H7D, &H18, &H6D, _
 &HFB, &H5F, &H8D, &H25, &H51, &H8D, &H29, &H51, _
 &HA9, &H7E, &H18, &H6D, &HFB, &H5F, &H8D, &H26, _
 &H51, &H8D, &H2A, &H51, &HA9, &H7F, &H18, &H6D, _
 &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, &H51, _
 &H60, &HA5, &H59, &H18, &H6D, &HFB, &H5F, &H8D, _
 &H24, &H51, &H8D, &H28, &H51, &HA5, &H5A, &H18, _
 &H6D, &HFB, &H5F, &H8D, &H25, &H51, &H8D, &H29, _
 &H51, &HA5, &H5B, &H18, &H6D, &HFB, &H5F, &H8D, _
 &H26, &H51, &H8D, &H2A, &H51, &HA5, &H5C, &H18, _
 &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, _
 &H51, &H60, &HA9, &H44, &H18, &H6D, &HFB, &H5F, _
 &H8D, &H20, &H51, &HA9, &H44, &H18, &H6D, &HFB, _
 &H5F, &H8D, &H21, &H51, &HA9, &H44, &H18, &H6D, _
 &HFB, &H5F, &H8D, &H22, &H51, &HA9, &H44, &H18, _
 &H6D, &HFB, &H5F, &H8D, &H23, &H51, &H60, &H00, _
 &H00, &H00, &H00, &H00, &H00, &H00, &H00, &H00, _
 &H00, &H00, &H00, &HA9, &H44, &H18, &H6D, &HFB, _
 &H5F, &H8D, &H24, &H51, &H8D, &H28, &H51, &HA9, _
 &H44, &H18, &H6D, &HFB, &H5F, &H8D, &H25, &H51, _
 &H8D, &H29, &H51, &HA9, &H44, &H18, &H6D, &HFB, _
 &H5F, &H8D, &H26, &H51, &H8D, &H2A, &H51, &HA9, _
 &H44, &H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, _
 &H8D, &H2B, &H51, &H60 _
 }

    ''' <summary>
    ''' Block of 202 bytes copied into WRKデータ from &amp;H3FCE5, covering &amp;H3FCE5 through
    ''' &amp;H3FDAE (&amp;H3FCE5 + &amp;HC9); two later four-byte stores overwrite parts of the
    ''' copy, at &amp;H3FCE5 (offsets 0 to 3) and at &amp;H3FD8A (offsets 165 to 168, since
    ''' &amp;H3FD8A - &amp;H3FCE5 = &amp;HA5).
    ''' </summary>
    Public GoemonPatchTwo() As Byte =
{&HA5, &HF4, &H85, &H51, &H18, &H6D, &HFB, &H5F, _
 &H8D, &H24, &H51, &H8D, &H28, &H51, &HA5, &HF5, _
 &H85, &H52, &H18, &H6D, &HFB, &H5F, &H8D, &H25, _
 &H51, &H8D, &H29, &H51, &HA5, &HF6, &H85, &H53, _
 &H18, &H6D, &HFB, &H5F, &H8D, &H26, &H51, &H8D, _
 &H2A, &H51, &HA5, &HF7, &H85, &H54, &H18, &H6D, _
 &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, &H51, _
 &HA5, &HF0, &H85, &H55, &H18, &H6D, &HFB, &H5F, _
 &H8D, &H20, &H51, &HA5, &HF1, &H85, &H56, &H18, _
 &H6D, &HFB, &H5F, &H8D, &H21, &H51, &HA5, &HF2, _
 &H85, &H57, &H18, &H6D, &HFB, &H5F, &H8D, &H22, _
 &H51, &HA5, &HF3, &H85, &H58, &H18, &H6D, &HFB, _
 &H5F, &H8D, &H23, &H51, &H60, &H00, &H00, &H00, _
 &H00, &H00, &H00, &H00, &H00, &H00, &H00, &H00, _
 &H00, &H20, &H8A, &HFD, &HA5, &H51, &H18, &H6D, _
 &HFB, &H5F, &H8D, &H24, &H51, &H8D, &H28, &H51, _
 &HA5, &H52, &H18, &H6D, &HFB, &H5F, &H8D, &H25, _
 &H51, &H8D, &H29, &H51, &HA5, &H53, &H18, &H6D, _
 &HFB, &H5F, &H8D, &H26, &H51, &H8D, &H2A, &H51, _
 &HA5, &H54, &H18, &H6D, &HFB, &H5F, &H8D, &H27, _
 &H51, &H8D, &H2B, &H51, &H60, &HA5, &H55, &H18, _
 &H6D, &HFB, &H5F, &H8D, &H20, &H51, &HA5, &H56, _
 &H18, &H6D, &HFB, &H5F, &H8D, &H21, &H51, &HA5, _
 &H57, &H18, &H6D, &HFB, &H5F, &H8D, &H22, &H51, _
 &HA5, &H58, &H18, &H6D, &HFB, &H5F, &H8D, &H23, _
 &H51, &H60 _
 }

    ''' <summary>
    ''' Works purely by side effect on WRKデータ: it runs the two signature checks in order, patches in
    ''' place for the first check that returns 0, and stops.
    ''' </summary>
    Public Function マッパー２１_プログラム変更チェック() As Integer
        ' Base index for the current store in the first branch; each write uses base plus a small
        ' offset, so a run of N bytes covers base through base + N - 1.
        Dim ROM書込番地 As Integer
        ' Plays the same role in the second branch and also serves as the start index for both
        ' array copies.
        Dim パッチ番地 As Integer
        ' Offset shared by the array being read and the WRKデータ index being written during the copy
        ' loops.
        Dim t As Integer

        ' The first check wins; when it returns 0 the whole first set is written and the function
        ' leaves before ram_mod_021_2 is ever consulted.
        If プログラム変更チェック(ram_mod_021_1) = 0 Then

            ' The highest index this branch writes is &H3FFFF (&H3FFFE + 1), so WRKデータ has to be
            ' addressable at least that far for the stores here to succeed.
            ROM書込番地 = &H3FFFE : WRKデータ(ROM書込番地 + 0) = &HD0 : WRKデータ(ROM書込番地 + 1) = &H5C

            ' In the stores that begin with &H20 or &H4C, the third byte is &H5C throughout this
            ' module and only the middle byte varies, so sites sharing a middle byte end up
            ' holding identical three-byte sequences.
            ROM書込番地 = &H3F7C7 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HCA : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3F815 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HCD : WRKデータ(ROM書込番地 + 2) = &H5C
            ' Only two bytes are written here, both &HEA, so the byte at &H3F9D1 keeps whatever
            ' the image already held.
            ROM書込番地 = &H3F9CF : WRKデータ(ROM書込番地 + 0) = &HEA : WRKデータ(ROM書込番地 + 1) = &HEA
            ROM書込番地 = &H3F8DA : WRKデータ(ROM書込番地 + 0) = &H4C : WRKデータ(ROM書込番地 + 1) = &HBE : WRKデータ(ROM書込番地 + 2) = &H5C

            'これはサブルーチン追加分
            ROM書込番地 = &H3FA8E : WRKデータ(ROM書込番地 + 0) = &HA9 : WRKデータ(ROM書込番地 + 1) = &H7C : WRKデータ(ROM書込番地 + 2) = &H20 : WRKデータ(ROM書込番地 + 3) = &HBB : WRKデータ(ROM書込番地 + 4) = &H5C
            ' Finishes the eight-byte store begun at &H3FA8E (offsets 5 to 7), so the block ends
            ' at &H3FA95; the three bytes written later at &H3FA8B end at &H3FA8D, so the two
            ' patches sit back to back without overlapping.
            WRKデータ(ROM書込番地 + 5) = &H4C : WRKデータ(ROM書込番地 + 6) = &HAD : WRKデータ(ROM書込番地 + 7) = &HFA
            ' Six bytes from &H3FAC4 to &H3FAC9; the later three-byte stores at &H3FADE and
            ' &H3FAE3 begin beyond this range, so their order relative to this one does not affect
            ' the result.
            ROM書込番地 = &H3FAC4 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HC7 : WRKデータ(ROM書込番地 + 2) = &H5C : WRKデータ(ROM書込番地 + 3) = &H4C : WRKデータ(ROM書込番地 + 4) = &HDC : WRKデータ(ROM書込番地 + 5) = &HFA
            ' Five bytes from &H3FB70 to &H3FB74 that match the first five bytes written at
            ' &H3FA8E, except that &H4C replaces &H20 as the third byte.
            ROM書込番地 = &H3FB70 : WRKデータ(ROM書込番地 + 0) = &HA9 : WRKデータ(ROM書込番地 + 1) = &H7C : WRKデータ(ROM書込番地 + 2) = &H4C : WRKデータ(ROM書込番地 + 3) = &HBB : WRKデータ(ROM書込番地 + 4) = &H5C
            ' Eight bytes from &H3FBAB to &H3FBB2 with the same layout as the &H3FA8E block,
            ' differing only in the second, seventh and eighth bytes.
            ROM書込番地 = &H3FBAB : WRKデータ(ROM書込番地 + 0) = &HA9 : WRKデータ(ROM書込番地 + 1) = &H38 : WRKデータ(ROM書込番地 + 2) = &H20 : WRKデータ(ROM書込番地 + 3) = &HBB : WRKデータ(ROM書込番地 + 4) = &H5C
            WRKデータ(ROM書込番地 + 5) = &H4C : WRKデータ(ROM書込番地 + 6) = &HCA : WRKデータ(ROM書込番地 + 7) = &HFB

            'マッパー２１Ｂ　がんばれゴエモン外伝
            ROM書込番地 = &H3C4C8 : WRKデータ(ROM書込番地 + 0) = &H4C : WRKデータ(ROM書込番地 + 1) = &HC1 : WRKデータ(ROM書込番地 + 2) = &H5C
            ' Both &H4C stores are 17 bytes apart (&H3C4D9 - &H3C4C8 = &H11), so each three-byte
            ' write stays clear of the other.
            ROM書込番地 = &H3C4D9 : WRKデータ(ROM書込番地 + 0) = &H4C : WRKデータ(ROM書込番地 + 1) = &HC4 : WRKデータ(ROM書込番地 + 2) = &H5C

            ' From here each site receives &H20, a middle byte and &H5C; the middle byte sorts the
            ' sites into groups, &H6, &H12, &H9 and &HF in this block, then &HAF, &HB3 and &HB7
            ' further down.
            ROM書込番地 = &H3C625 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H6 : WRKデータ(ROM書込番地 + 2) = &H5C
            ' The sites are not confined to the top of the image; &H101A8, &H10493 and &H1C02F are
            ' patched too, so every region holding these addresses must already be in WRKデータ when
            ' this runs.
            ROM書込番地 = &H101A8 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H12 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H10493 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H12 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H1C02F : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H9 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3CAF6 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H9 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3F7F : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H9 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3F832 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H9 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3F88D : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H9 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FA8B : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H9 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FB25 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H9 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FC2A : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &H9 : WRKデータ(ROM書込番地 + 2) = &H5C
            ' &H3FCA1 is the only site given middle byte &HF, just as &H3C625 is the only one
            ' given &H6.
            ROM書込番地 = &H3FCA1 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HF : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H1FE6E : ROM書込番地 = &H1FE8B : ROM書込番地 = &H2FE6E : ROM書込番地 = &H2FE8B : ROM書込番地 = &H3F9D4 : ROM書込番地 = &H3F9F9 : ROM書込番地 = &H3FADE : ROM書込番地 = &H3FB45 : ROM書込番地 = &H3FC2F : ROM書込番地 = &H3FCCF : ROM書込番地 = &H3FD49 : ROM書込番地 = &H3FE6E : ROM書込番地 = &H3FE8B
            ' Thirteen sites each get &H8D followed by two &HEA bytes; &H1FE6E, &H2FE6E and
            ' &H3FE6E are the same low offset repeated &H10000 apart, and the same holds for
            ' &H1FE8B, &H2FE8B and &H3FE8B.
            ROM書込番地 = &H1FE6E : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H1FE8B : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H2FE6E : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H2FE8B : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H3F9D4 : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H3F9F9 : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H3FADE : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H3FB45 : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H3FC2F : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H3FCCF : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H3FD49 : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H3FE6E : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA
            ROM書込番地 = &H3FE8B : WRKデータ(ROM書込番地 + 0) = &H8D : WRKデータ(ROM書込番地 + 1) = &HEA : WRKデータ(ROM書込番地 + 2) = &HEA

            ROM書込番地 = &H1FE71 : ROM書込番地 = &H1FE95 : ROM書込番地 = &H2CB75 : ROM書込番地 = &H2FE71 : ROM書込番地 = &H2FE95 : ROM書込番地 = &H3F9DA : ROM書込番地 = &H3FAE3 : ROM書込番地 = &H3FB4D : ROM書込番地 = &H3FC34 : ROM書込番地 = &H3FCD7 : ROM書込番地 = &H3FD51 : ROM書込番地 = &H3FE71 : ROM書込番地 = &H3FE95
            ' Thirteen sites each get &H20, &HAF, &H5C; &H1FE71, &H2FE71 and &H3FE71 sit exactly
            ' three bytes after the &H8D stores at &H1FE6E, &H2FE6E and &H3FE6E, so those pairs
            ' form contiguous six-byte runs with no overlap.
            ROM書込番地 = &H1FE71 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H1FE95 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H2CB75 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H2FE71 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H2FE95 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3F9DA : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FAE3 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FB4D : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FC34 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FCD7 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FD51 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FE71 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FE95 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HAF : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H82E5 : ROM書込番地 = &H91D3 : ROM書込番地 = &H95D7 : ROM書込番地 = &H973E
            ' The &HB3 group covers 30 sites written in blocks of four; many low offsets recur at
            ' &H10000 spacing, for example &H1FD8A, &H2FD8A and &H3FD8A, so changing one copy
            ' usually means changing its siblings too.
            ROM書込番地 = &H82E5 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H91D3 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H95D7 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H973E : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &HAB05 : ROM書込番地 = &HAB8A : ROM書込番地 = &HAC53 : ROM書込番地 = &HACF5
            ROM書込番地 = &HAB05 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &HAB8A : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &HAC53 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &HACF5 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &HAF0A : ROM書込番地 = &HAFC3 : ROM書込番地 = &HB06C : ROM書込番地 = &H1FD8A
            ROM書込番地 = &HAF0A : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &HAFC3 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &HB06C : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H1FD8A : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H1FDB1 : ROM書込番地 = &H1FE65 : ROM書込番地 = &H1FE78 : ROM書込番地 = &H1FF0B
            ROM書込番地 = &H1FDB1 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H1FE65 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H1FE78 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H1FF0B : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H2FD8A : ROM書込番地 = &H2FDB1 : ROM書込番地 = &H2FE65 : ROM書込番地 = &H2FE78
            ROM書込番地 = &H2FD8A : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H2FDB1 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H2FE65 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H2FE78 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H2FF0B : ROM書込番地 = &H3468C : ROM書込番地 = &H3F9DF : ROM書込番地 = &H3FAE8
            ROM書込番地 = &H2FF0B : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3468C : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ' &H3F9DF starts five bytes after the &HAF store at &H3F9DA, and &H3FAE8 starts two
            ' bytes after the one at &H3FAE3 ends, so neither of these overwrites an earlier
            ' patch.
            ROM書込番地 = &H3F9DF : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FAE8 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H3FD26 : ROM書込番地 = &H3FD8A : ROM書込番地 = &H3FDB1 : ROM書込番地 = &H3FE65
            ROM書込番地 = &H3FD26 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FD8A : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FDB1 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FE65 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H3FE78 : ROM書込番地 = &H3FF0B
            ROM書込番地 = &H3FE78 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FF0B : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB3 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H1FD81 : ROM書込番地 = &H1FDA8 : ROM書込番地 = &H1FDE7 : ROM書込番地 = &H1FEF7
            ' The &HB7 group covers 14 sites: the &H1F, &H2F and &H3F copies of offsets &HFD81,
            ' &HFDA8, &HFDE7 and &HFEF7, plus &H3FB2E and &H3FD6A.
            ROM書込番地 = &H1FD81 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H1FDA8 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H1FDE7 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H1FEF7 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H2FD81 : ROM書込番地 = &H2FDA8 : ROM書込番地 = &H2FDE7 : ROM書込番地 = &H2FEF7
            ROM書込番地 = &H2FD81 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H2FDA8 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H2FDE7 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H2FEF7 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H3FB2E : ROM書込番地 = &H3FD6A : ROM書込番地 = &H3FD81 : ROM書込番地 = &H3FDA8
            ROM書込番地 = &H3FB2E : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FD6A : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FD81 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FDA8 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C

            ROM書込番地 = &H3FDE7 : ROM書込番地 = &H3FEF7
            ROM書込番地 = &H3FDE7 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C
            ROM書込番地 = &H3FEF7 : WRKデータ(ROM書込番地 + 0) = &H20 : WRKデータ(ROM書込番地 + 1) = &HB7 : WRKデータ(ROM書込番地 + 2) = &H5C

            ' Leaving here keeps the second set from also being applied to an image that passed
            ' the first check; without it, an image for which both checks return 0 would receive
            ' both patch sets, one on top of the other.
            Exit Function

        End If

        '================================================================================
        '================================================================================
        '================================================================================

        If プログラム変更チェック(ram_mod_021_2) = 0 Then

            'がんばれゴエモン外伝２の場合
            パッチ番地 = &H3FA26
            ' The copy has to come before the individual stores that follow, because the four
            ' bytes later written at &H3FA88 fall inside the copied range at offset 98 and replace
            ' the copied values only because they are written afterwards.
            For t = 0 To GoemonPatchOne.Length - 1
                ' t runs from 0 to 195, so indices &H3FA26 through &H3FAE9 are written.
                WRKデータ(パッチ番地 + t) = GoemonPatchOne(t)

            Next
            パッチ番地 = &H3FCE5
            ' The same ordering holds here: the four-byte stores at &H3FCE5 and &H3FD8A come later
            ' and overwrite offsets 0 to 3 and 165 to 168 of this copy. Moving them above the loop
            ' would let the array's own bytes stand instead.
            For t = 0 To GoemonPatchTwo.Length - 1
                ' t runs from 0 to 201, writing &H3FCE5 through &H3FDAE; the &H20 stores that
                ' follow, with middle bytes &HAB, &HAE, &HB1 and &HB4, all lie below &H3FA26 or
                ' between &H3FAE9 and &H3FCE5, so none of them touches the copied blocks.
                WRKデータ(パッチ番地 + t) = GoemonPatchTwo(t)

            Next

            パッチ番地 = &H3F8A6 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAB : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F8BE : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAB : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F951 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAB : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F99C : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAB : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F9C8 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAB : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F9EE : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAB : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3FA12 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAB : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3FB29 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAB : WRKデータ(パッチ番地 + 2) = &H5C

            パッチ番地 = &H3F8AC : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAE : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F8C3 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAE : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F956 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAE : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F9A1 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAE : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F9CD : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAE : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F9F3 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAE : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3FA17 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAE : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3FB2E : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HAE : WRKデータ(パッチ番地 + 2) = &H5C

            パッチ番地 = &H3F8B1 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB1 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F8C9 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB1 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F95B : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB1 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F9A6 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB1 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F9D2 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB1 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F9F8 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB1 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3FA1C : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB1 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3FB23 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB1 : WRKデータ(パッチ番地 + 2) = &H5C

            ' ram_mod_021_2 lists &H3FB23 among the &HBD sites, so it gets the &HB1 call as above.
            パッチ番地 = &H3FB23 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB1 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F968 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB4 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F984 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB4 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F98D : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB4 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3F9B4 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB4 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3FAF4 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB4 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3FB1E : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB4 : WRKデータ(パッチ番地 + 2) = &H5C
            パッチ番地 = &H3FB33 : WRKデータ(パッチ番地 + 0) = &H20 : WRKデータ(パッチ番地 + 1) = &HB4 : WRKデータ(パッチ番地 + 2) = &H5C

            パッチ番地 = &H3FA88 : WRKデータ(パッチ番地 + 0) = &H4C : WRKデータ(パッチ番地 + 1) = &HB7 : WRKデータ(パッチ番地 + 2) = &H5C : WRKデータ(パッチ番地 + 3) = &H60

            パッチ番地 = &H3FD8A : WRKデータ(パッチ番地 + 0) = &H4C : WRKデータ(パッチ番地 + 1) = &HBA : WRKデータ(パッチ番地 + 2) = &H5C : WRKデータ(パッチ番地 + 3) = &H60

            パッチ番地 = &H3FCE5 : WRKデータ(パッチ番地 + 0) = &H4C : WRKデータ(パッチ番地 + 1) = &HBD : WRKデータ(パッチ番地 + 2) = &H5C : WRKデータ(パッチ番地 + 3) = &H60

            ' Ends the call after the second set; an image that matched neither check falls
            ' through to End Function with WRKデータ unchanged.
            Exit Function

        End If

    End Function

End Module
