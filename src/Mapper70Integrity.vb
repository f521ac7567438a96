''' <summary>
''' Runs プログラム変更チェック over six fixed Integer tables, ram_mod_701 to ram_mod_706, in that order. It
''' stops at the first table for which the check returns 0. The tables are Public module fields, so
''' other code can change them between calls. This module writes nothing to WRKデータ; its only output
''' is the Integer result.
''' </summary>
Module Mapper70Integrity
    ''' <summary>
    ''' In ram_mod_701 to ram_mod_705 the first and third elements are equal (&amp;H3F9A twice
    ''' here), and each table ends in &amp;H0.
    ''' </summary>
    Public ram_mod_701() As Integer = {&H3F9A, &H9900C0, &H3F9A,
        &H10FC0, &H10FD9, &H10FF9, &H1C3E6, &H1C422, &H1C430, &H1CE73, &H1CE7C, &H1CF55, &H1DEF6, &H1DF1E, &H1E025,
        &H1E02E, &H0}
    Public ram_mod_702() As Integer = {&H101D1, &H8D4FC0, &H101D1,
        &H15C8D, &H1C225, &H1CACB, &H1CB00, &H1CD4B, &H1CD59, &H1CF7D, &H1CF89, &H1CF9F, &H1CFEE, &H1D013, &H1D03C,
        &H1D06D, &H1D07A, &H1D5B2, &H1D5E1, &H1D61E, &H1D650, &H1DBE1, &H1DC4B, &H1E913, &H1E957, &H1EBC4, &H0}
    Public ram_mod_703() As Integer = {&H266, &H9900C0, &H266,
        &H28C, &H14235, &H1427B, &H143CB, &H143F1, &H149B3, &H149CB, &H14A92, &H1C2B4, &H1C2D8, &H1C49B, &H1C4A4,
        &H1DC7B, &H1DC96, &H1DCAE, &H1E139, &H1E148, &H1E6F9, &H1F387, &H1F3C3, &H1F3D1, &H1FA3D, &H1FA78, &H0}
    Public ram_mod_704() As Integer = {&H3C1D, &H9D00C0, &H3C1D,
        &H1054E, &H1057C, &H10A5B, &H10A86, &H1C48A, &H1C4C6, &H1C4D4, &H1D127, &H1D147, &H1D562, &H1D5AE, &H1D734,
        &H1D760, &H1D772, &H1D835, &H1EF35, &H1EF4E, &H0}
    Public ram_mod_705() As Integer = {&H45C9, &H9D00C0, &H45C9,
        &H45EF, &H45FE, &H4627, &HD55F, &HD714, &HD732, &HDAC9, &HDAEE, &H0}
    ''' <summary>
    ''' Unlike the tables above, the first element here (&amp;H3003D) differs from the third.
    ''' </summary>
    Public ram_mod_706() As Integer = {&H3003D, &H8D0A80, &H5A03003D, &H7503ABAE, &H7503ABB3, &H7503ABC6, &H7503AC3E,
        &H7503AC4F, &H7503AC72, &H7503AC85, &H7503AC95, &H7503AC9A, &H7503AC9F, &H7503ACC6, &H5A03C008, &H7503C038,
        &H6303C0C5, &H6C03C0CA, &H5A03C0CF, &H5A03C185, &H6303C18C, &H6C03C191, &H5A03C196, &H5103C1D5, &H5103C215,
        &H5103C240, &H5103C26C, &H5103C279, &H5103C2BF, &H5103C2CC, &H5103C5AD, &H5103C5D7, &H4803C931, &H5103C9D2,
        &H4803CB06, &H5103D141, &H4803D1BB, &H0}

    ''' <summary>
    ''' If no check gives 0, the code from ram_mod_706 alone is returned, so non-zero codes from the
    ''' first five checks are overwritten. Moving a call earlier gives that table priority when more
    ''' than one would give 0.
    ''' </summary>
    Function CheckMapper70ProgramChange() As Integer
        Dim リターンコード As Integer
        リターンコード = プログラム変更チェック(ram_mod_701)
        If リターンコード = 0 Then
            Return 0
        End If
        リターンコード = プログラム変更チェック(ram_mod_702)
        If リターンコード = 0 Then
            Return 0
        End If
        リターンコード = プログラム変更チェック(ram_mod_703)
        If リターンコード = 0 Then
            Return 0
        End If
        リターンコード = プログラム変更チェック(ram_mod_704)
        If リターンコード = 0 Then
            Return 0
        End If
        リターンコード = プログラム変更チェック(ram_mod_705)
        If リターンコード = 0 Then
            Return 0
        End If
        リターンコード = プログラム変更チェック(ram_mod_706)
        If リターンコード = 0 Then
            Return 0
        End If
        Return リターンコード
    End Function
End Module
