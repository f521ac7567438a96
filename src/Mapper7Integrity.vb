''' <summary>
''' Runs プログラム変更チェック over ram_mod_007_01, ram_mod_007_02 and ram_mod_007_03 in that order. It
''' returns 0 at the first table that gives 0, else the code from the ram_mod_007_03 check. The
''' tables are Public module fields and each ends in &amp;H0. This module writes nothing to WRKデータ.
''' </summary>
Module Mapper7Integrity
    ''' <summary>
    ''' Several entries repeat at steps of &amp;H8000, for example &amp;H7F93, &amp;HFF93,
    ''' &amp;H17F93 and &amp;H1FF93.
    ''' </summary>
    Public ram_mod_007_01() As Integer = {&H184, &H8E0080, &H20000184,
        &H4E0, &H20000664, &H89C, &H8AD, &H9F5, &H337E, &H352A, &H3536, &H20003939, &H3FC6, &H3FDF, &H461E,
        &H4DA8, &H4DB0, &H4DB8, &H20004DC4, &H4F02, &H7F93, &H7FB9, &H7FC1, &HFF93, &HFFB9, &HFFC1,
        &H17F93, &H17FB9, &H17FC1, &H1FF93, &H1FFB9, &H1FFC1, &H4DCB, &H4DFA, &H7F77, &H7F83, &H7FA5, &H7FAE,
        &HFF77, &HFF83, &HFFA5, &HFFAE, &H17F77, &H17F83, &H17FA5, &H17FAE, &H1FF77, &H1FF83, &H1FFA5, &H1FFAE,
        &H4DEE, &H83, &H1A5, &H381, &H3376, &H33F7, &H35C7, &H3670, &H3725, &H3FBE, &H0}
    ''' <summary>
    ''' The shortest table: after the first two values it lists &amp;H7E0A and three more, each
    ''' &amp;H8000 above the last.
    ''' </summary>
    Public ram_mod_007_02() As Integer = {&H7E0A, &H9D11FE, &H7E0A, &HFE0A, &H17E0A, &H1FE0A, &H0}
    ''' <summary>
    ''' The largest table here; its entries run up to &amp;H3FFD1, above those of ram_mod_007_01 and
    ''' ram_mod_007_02.
    ''' </summary>
    Public ram_mod_007_03() As Integer = {&H657, &H8EC7FF, &H10000657, &H7F74, &H10007F94, &H7FD1, &H7FE7, &H1000FF94,
        &HFFD1, &HFFE7, &H10017F94, &H17FD1, &H17FE7, &H1FF74, &H1001FF94, &H1FFD1, &H1FFE7, &H10027F94, &H27FD1,
        &H27FE7, &H1002FF94, &H2FFD1, &H2FFE7, &H10037F94, &H37FD1, &H37FE7, &H1003FF94, &H3FFD1, &H7F7F, &H7F88,
        &H7F9F, &H7FB5, &H7FC3, &HFF7F, &HFF88, &HFF9F, &HFFB5, &HFFC3, &H17F7F, &H17F88, &H17F9F, &H17FB5, &H17FC3,
        &H1FF7F, &H1FF88, &H1FF9F, &H1FFB5, &H1FFC3, &H27F7F, &H27F88, &H27F9F, &H27FB5, &H27FC3, &H2FF57, &H2FF7F,
        &H2FF88, &H2FF9F, &H2FFB5, &H2FFC3, &H37F57, &H37F7F, &H37F88, &H37F9F, &H37FB5, &H37FC3, &H3FF7F, &H3FF88,
        &H3FF9F, &H3FFB5, &H3FFC3, &HCFB, &HD49, &H7F6E, &H7FDF, &HFFDF, &H17FDF, &H1FF6E, &H1FFDF, &H27FDF, &H2FFDF,
        &H37FDF, &H2FF5F, &H37F5F, &H2FF50, &H1802FF66, &H319B7, &H31A10, &H32281, &H3260F, &H3270B, &H32747, &H32D1B,
        &H32DF6, &H37EC6, &H37F50, &H18037F66, &H386E0, &H1D8, &H7F67, &H38D29, &H38CB1, &H318A6, &H319F9, &H31DA0,
        &H32252, &H32605, &H3265B, &H3267A, &H326A7, &H326E0, &H32701, &H32C1F, &H32C7C, &H32D0A, &H32DC8, &H3585A,
        &H37EBE, &H0}

    ''' <summary>
    ''' Non-zero codes from the first two checks are overwritten, so the returned non-zero code is
    ''' the one from ram_mod_007_03.
    ''' </summary>
    Function CheckMapper7ProgramChange() As Integer
        Dim リターンコード As Integer
        リターンコード = プログラム変更チェック(ram_mod_007_01)
        If リターンコード = 0 Then
            Return 0
        End If
        リターンコード = プログラム変更チェック(ram_mod_007_02)
        If リターンコード = 0 Then
            Return 0
        End If
        リターンコード = プログラム変更チェック(ram_mod_007_03)
        If リターンコード = 0 Then
            Return 0
        End If
        Return リターンコード
    End Function
End Module
