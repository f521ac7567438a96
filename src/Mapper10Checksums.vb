''' <summary>
''' Runs プログラム変更チェック over three integer tables in a fixed order and stops at the first table for
''' which it returns 0. The order of the checks decides which tables are ever passed. When no table
''' gives 0, the caller receives the third check's value and not the first two.
''' </summary>
Module Mapper10Checksums
    Public ram_mod_1001() As Integer = {&H0, &H458B6A, &H3C1FD, &H3C205, &H3C99F, &H3CA44, &H3E423, &H3E42D, &H3E6C9, &H3E6D3, &H3E6E2, &H3E719, &H18014135, &H1801458E, &H1801614C, &H180161E4, &H18016227, &H18016260, &H1801636E, &H180163CB, &H1801645B, &H180164C7, &H180164F8, &H1801663B, &H1801668C, &H180166FC, &H180167F8, &H1801686D, &H18016945, &H18016A78, &H18016B2C, &H18016BDD, &H18016C20, &H18016CCB, &H18016D59, &H18016E20, &H18016E67, &H18016F08, &H18016F6E, &H18016FB0, &H1802EC2F, &H1802EE7A, &H1803CA4C, &H1803E41A, &H2401413A, &H24014591, &H2402EC32, &H2402EE7D, &H2403CA54, &H3001481F, &H300245E9, &H3002EC35, &H3002EE80, &H3003C1B7, &H3003C1F2, &H3003CA5C, &H3C014822, &H3C0245EC, &H3C02EC38, &H3C02EE83, &H3C03C1BA, &H3C03C1F7, &H3C03CA64, &H4803CA6C, &H4803CA74, &H0}
Public ram_mod_1002() As Integer = {&H0, &H738D80, &H3C1FD, &H3C205, &H3C99F, &H3C9AA, &H3E422, &H3E43E, &H3E6A1, &H3E6AB, &H3E6BA, &H3E6F1, &H3E71D, &H3E736, &H1801410E, &H180145E9, &H18014D25, &H1801562F, &H180162F8, &H18016382, &H180163D6, &H18016413, &H18016527, &H18016584, &H18016642, &H180166DE, &H1801677E, &H18016807, &H1801686E, &H18016890, &H18016911, &H18016962, &H180169A1, &H180169F1, &H18016A64, &H18016AD1, &H18016B16, &H18016B69, &H18016CB6, &H1801EC35, &H1802DBF2, &H1802DEAE, &H180343AB, &H1803C9B2, &H1803E414, &H24014113, &H240145EC, &H24014D28, &H2401EC38, &H2402DBF5, &H2402DEB1, &H240343AE, &H2403C9BA, &H3001480E, &H3001EC3B, &H3002DBF8, &H3002DEB4, &H30034036, &H3003C1B7, &H3003C1F2, &H3003C9C2, &H3003CF28, &H3C014811, &H3C01EC3E, &H3C02DBFB, &H3C02DEB7, &H3C034039, &H3C03C1BA, &H3C03C1F7, &H3C03C9CA, &H3C03CF2B, &H4803C9D2, &H4803C9DA, &H0}
Public ram_mod_1003() As Integer = {&H1C73D, &H8D00A0, &H1C73D, &H1801C745, &H2401C74D, &H3001C755, &H3C01C75D, &H4801C765, &H4801C76D, &H0}
''' <summary>
''' Tables are tried as 1001, 1002, then 1003; for example, if 1001 gives 5 and 1002 gives 0, the
''' function returns 0 and 1003 is never checked.
''' </summary>
Function Mapper10CheckProgramChange() As Integer
    Dim ret As Integer

    ret = プログラム変更チェック(ram_mod_1001)
    If (ret = 0) Then
        Return (0)
    End If

    ' Runs only after ram_mod_1001 gave a nonzero result.
    ret = プログラム変更チェック(ram_mod_1002)
    If (ret = 0) Then
        Return (0)
    End If

    ret = プログラム変更チェック(ram_mod_1003)
    If (ret = 0) Then
        Return (0)
    End If

    ' Reached only when all three checks gave nonzero results, so ret holds the 1003 result and
    ' the earlier nonzero values are discarded.
    Return ret

End Function

End Module
