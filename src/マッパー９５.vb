''' <summary>
''' Runs プログラム変更チェック on a zero-terminated table and, only when that returns 0, patches WRKデータ in
''' place. Entries from index 2 onward whose top byte is 0 or 4 give an offset in their low 20 bits;
''' each such offset receives a three-byte sequence, and other entries are skipped. Two fixed
''' three-byte writes follow, and they must stay after the loop because they overwrite spots the
''' loop also writes. A nonzero result is returned with nothing changed.
''' </summary>
Module マッパー９５


    Public ram_mod_0951() As Integer = {
            77868, 9240704,
            77868, 201404465,
            77885, 201404482,
            78157, 201404754,
            86037, 201412634,
            87089, 201413686,
            87606, 201414203,
            88022, 201414619,
            88195, 201414792,
            115217, 201441814,
            115244, 201441841,
            115901, 201442499,
            120223, 201446820,
            120234, 201446831,
            120245, 201446842,
            120256, 201446853,
            120267, 201446864,
            120568, 201447166,
            127254, 201453852,
            127867, 201454465,
            127915, 201454511,
            127941, 201454538,
            127981, 201454578,
            129089, 201455686,
            67238063, 201455799,
            67238080, 201455814,
            129696, 201456293,
            129712, 201456309,
            129948, 201456545,
            67238925, 201456656,
            130680, 201457278,
            0}

    Public Function マッパー９５_プログラム変更チェック() As Integer

        Dim ret As Integer

        ret = プログラム変更チェック(ram_mod_0951)

        If ret = 0 Then
            For i As Integer = 2 To ram_mod_0951.Length - 1
                If ram_mod_0951(i) = 0 Then
                    Exit For
                End If
                ' Example: 67238063 >> 24 = 4, and its low 20 bits give 129199; 201404465 >> 24 =
                ' 12, so that entry matches no case.
                Select Case ram_mod_0951(i) >> 24
                    Case 0
                        Dim pt As Integer = ram_mod_0951(i) And &HFFFFF
                        WRKデータ(pt + 0) = &H8D
                        WRKデータ(pt + 1) = &H1B
                        WRKデータ(pt + 2) = &H5C
                    Case 4
                        Dim pt As Integer = ram_mod_0951(i) And &HFFFFF
                        WRKデータ(pt + 0) = &H8E
                        WRKデータ(pt + 1) = &H1B
                        WRKデータ(pt + 2) = &H5C
                End Select
            Next

            Dim adr As Integer

            ' The table entry 67238063 also lands here with 8E 1B 5C, and this write replaces it.
            adr = 129199
            WRKデータ(adr + 0) = &H4C
            WRKデータ(adr + 1) = &H1C
            WRKデータ(adr + 2) = &H5C

            adr = 129216
            WRKデータ(adr + 0) = &H4C
            WRKデータ(adr + 1) = &H18
            WRKデータ(adr + 2) = &H5C

            マッパー９５_プログラム変更チェック = 0
            Exit Function
        End If

        マッパー９５_プログラム変更チェック = ret

    End Function

End Module
