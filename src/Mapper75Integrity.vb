''' <summary>
''' Runs プログラム変更チェック over ram_mod_751 to ram_mod_754 in order. It returns 0 at the first table that
''' gives 0; otherwise it returns the code from the ram_mod_754 check. Only a 0 from ram_mod_751
''' leads to writes: nine fixed bytes go into WRKデータ at &amp;H1E17B, then the whole GoemonPatch
''' array is copied in from &amp;H1F9A0. A 0 from any of the other three tables returns without this
''' module touching WRKデータ.
''' </summary>
Module Mapper75Integrity
    Public ram_mod_751() As Integer = {&H1A9B4, &H8D00C0, &H2401A9B4,
        &H1801DB64, &H1DB6A, &H1801DB70, &H1DB75, &H2401E019, &H2401E093, &H1801E0D2, &H401E0D5, &HC01E17B, &H4C01E17E,
        &H4401E181, &H1801E18D, &H1E192, &H1801E1A0, &H1E1A5, &H1801E1B0, &H1E1B5, &H1801E1C2, &H1E1C7, &H1801E1DF,
        &H1E1E4, &H1801E1F1, &H1E1F6, &H1801E201, &H1E206, &H1801E213, &H1E218, &H1801E224, &H401E227, &H1801E2F3,
        &H401E2F6, &H1E35C, &H1C01E35F, &H1801E66E, &H401E671, &H1801EF52, &H401EF55, &H1801EFFD, &H401F000, &H1801F1CD,
        &H401F1D0, &H1801F2ED, &H401F2F0, &H1801F34C, &H401F34F, &H1801F3B8, &H401F3BB, &H1801F3EC, &H401F3EF, &H1801F5FB,
        &H401F5FE, &H0}
    Public ram_mod_752() As Integer = {&H1E0A6, &H8D00C0, &H2401E0A6, &H2401E0B0, &H2401E23B, &H2401E245, &H1E2D3, &H1801E2D8,
        &H2401E2E1, &H1E3DB, &H1801E3E2, &H1E3ED, &H1801E3F4, &H1E410, &H1801E417, &H1E421, &H1801E428, &H2401E440,
        &H1E452, &H1801E45A, &H2401E462, &H1E469, &H1801E470, &HC01E494, &H4C01E497, &H4401E49A, &H401EAF8, &H1C01EAFE,
        &H2801EB04, &H401EB0E, &H1C01EB14, &H2801EB1A, &H801F4C3, &H2001F4C9, &H1F4D1, &H1801F4D8, &H2401FAB7, &H1FB03, &H0}
    Public ram_mod_753() As Integer = {&HA025, &H8D00E0, &H3C00A025,
        &H4800A02C, &HC00A033, &H3C00A174, &H4800A17B, &HC00A182, &H480180BE, &H3C019654, &H4801965B, &HC019662,
        &H1C3D7, &H1C3DF, &H1C552, &H1C55A, &H1C566, &H1C56E, &H1C57A, &H1C582, &H1C8B6, &H1C8BE, &H2401E0B5,
        &H1801E0BA, &H1E0C1, &H4801E0CA, &H3C01E0D1, &HC01E0D8, &H3C01E11B, &H4801E120, &HC01E125, &H4801E212,
        &H3C01E215, &HC01E21A, &H4801EB91, &H3C01EB98, &HC01EB9F, &H1ED61, &H4801ED6A, &H3C01ED71, &HC01ED78,
        &H4801EED2, &HC01EED9, &H1F097, &H4801F09F, &H3C01F0A7, &HC01F0AF, &H1F4F0, &H1F500, &H1F512, &H1F51A, &H0}
    Public ram_mod_754() As Integer = {&H182A9, &H8C00A0, &H200182A9,
        &H180182CD, &H4801E075, &H1E1A7, &H3C01E256, &H4801E25B, &HC01E260, &H1801E368, &H801EAA0, &H2001EAA5, &H1EAD8,
        &H1801EADD, &H801ED61, &H2001ED65, &H801ED7A, &H2001ED7E, &H1ED92, &H1801ED97, &H801ED9D, &H2001EDA1, &H801EDAC,
        &H2001EDB0, &H801EDBB, &H2001EDBF, &H801EDCA, &H2001EDCE, &H1EF09, &H1801EF0E, &H2401EF13, &H2401EF2C, &H0}
    ''' <summary>
    ''' Holds 85 bytes, so the copy below fills &amp;H1F9A0 to &amp;H1F9F4 (&amp;H1F9A0 + 84).
    ''' Because it is a Public field, whatever it holds at call time is what gets copied; changing
    ''' its length moves the end of the written range.
    ''' </summary>
    Public GoemonPatch() As Byte =
        {&H8D, &H3F, &H5F, &HAD, &H40, &H5F, &H8D, &H42, &H5F, &HAD, &H3F, &H5F, &H29, &H1, &HF0, &H7, &HA9, &H50, &H8D, &H5,
         &H51, &HD0, &H5, &HA9, &H44, &H8D, &H5, &H51, &H8A, &H29, &HF, &H8D, &H41, &H5F, &H8D, &H42, &H5F, &HAD, &H3F, &H5F,
         &H29, &H4, &HA, &HA, &HD, &H42, &H5F, &H18, &H6D, &HFB, &H5F, &H8D, &H27, &H51, &H8D, &H2B, &H51, &H98, &H29, &HF,
         &H8D, &H40, &H5F, &H8D, &H42, &H5F, &HAD, &H3F, &H5F, &H29, &H2, &HA, &HA, &HA, &HD, &H42, &H5F, &H18, &H6D, &HFB,
         &H5F, &H8D, &H23, &H51, &H60}

    ''' <summary>
    ''' WRKデータ must accept indexes up to &amp;H1F9F4 when ram_mod_751 matches, because both write
    ''' blocks below index it directly with no bounds check.
    ''' </summary>
    Function CheckMapper75ProgramChange() As Integer
        Dim リターンコード As Integer
        リターンコード = プログラム変更チェック(ram_mod_751)
        ' The writes come only after this check has returned 0. They are not undone, and a later
        ' call that matches again rewrites the same bytes.
        If リターンコード = 0 Then
            Dim startAdr As Integer
            Dim cnt As Integer
            ' Overwrites the nine bytes &H1E17B to &H1E183 in place, one index at a time, leaving
            ' the bytes on either side as they were.
            startAdr = &H1E17B
            WRKデータ(startAdr + 0) = &H20
            WRKデータ(startAdr + 1) = &HA0
            WRKデータ(startAdr + 2) = &HF9
            WRKデータ(startAdr + 3) = &HEA
            WRKデータ(startAdr + 4) = &HEA
            WRKデータ(startAdr + 5) = &HEA
            WRKデータ(startAdr + 6) = &HEA
            WRKデータ(startAdr + 7) = &HEA
            WRKデータ(startAdr + 8) = &HEA

            ' Copies byte by byte from index 0 to GoemonPatch.Length - 1, so cnt and the target
            ' address advance together.
            startAdr = &H1F9A0
            For cnt = 0 To GoemonPatch.Length - 1
                WRKデータ(startAdr + cnt) = GoemonPatch(cnt)
            Next

            ' Returns before the other three tables are checked, so once ram_mod_751 matches,
            ' ram_mod_752 to ram_mod_754 never run on that call.
            Return 0
        End If

        リターンコード = プログラム変更チェック(ram_mod_752)
        If リターンコード = 0 Then
            Return 0
        End If
        リターンコード = プログラム変更チェック(ram_mod_753)
        If リターンコード = 0 Then
            Return 0
        End If
        リターンコード = プログラム変更チェック(ram_mod_754)
        If リターンコード = 0 Then
            Return 0
        End If
        Return リターンコード
    End Function
End Module
