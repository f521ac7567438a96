' Reverses or applies three-byte code patches in a disk image held in byte arrays.
' ApplyFds4032Patches works on the shared WRKデータ buffer: it checks the first five bytes against
' eight header signatures, rewrites one byte inside every six-byte A5 FA 29 78 85 FA run, and then
' picks an offset list by looking at the bytes at &H3F and &H1003F (sometimes &H2003F and &H3003F
' too). At each listed offset it turns AD 32 40 into 20 50 F0. The two ReverseCheck functions undo
' that rewrite on a passed-in array, taking their offsets from the FileLocations or
' FileLocationsAlt tables that match the array's first five bytes.
Option Strict Off
Option Explicit On

Partial Module Module1




    ''' <summary>
    ''' Always returns 0. The branches that match set it explicitly, and a path that assigns nothing
    ''' returns the Integer default, which is also 0. Every patch checks the bytes already in place
    ''' before it writes, so running the function a second time changes nothing: bytes already
    ''' turned into 20 50 F0 no longer match AD 32 40. The function needs WRKデータ to be at least
    ''' &amp;H30040 bytes long whenever the header matches, because it reads offset &amp;H3003F.
    ''' </summary>
    Public Function ApplyFds4032Patches() As Integer

        Dim L_lst_max As Integer
        L_lst_max = FileNamesAlt.Length \ 5

        Dim add As Integer '共通サブルーチン 4032書換位置記憶

        Dim Chk_a As Integer
        Dim sub_a As Integer
        Dim チェックRTS() As Byte = {&HA5, &HFA, &H29, &H78, &H85, &HFA}

        ' When DSK_PUT_SW is 1, the buffer is left exactly as it is. Every other value goes on to
        ' the header check below.
        If DSK_PUT_SW = 1 Then

            ApplyFds4032Patches = 0

        ElseIf ( _
            (WRKデータ(0) = &H0 And WRKデータ(1) = &H0 And WRKデータ(2) = &H0 And WRKデータ(3) = &H0 And WRKデータ(4) = &H0) _
         Or (WRKデータ(0) = &H0 And WRKデータ(1) = &H43 And WRKデータ(2) = &H41 And WRKデータ(3) = &H53 And WRKデータ(4) = &H49) _
         Or (WRKデータ(0) = &H0 And WRKデータ(1) = &H4B And WRKデータ(2) = &H32 And WRKデータ(3) = &H20 And WRKデータ(4) = &H20) _
         Or (WRKデータ(0) = &H0 And WRKデータ(1) = &H50 And WRKデータ(2) = &H48 And WRKデータ(3) = &H4F And WRKデータ(4) = &H45) _
         Or (WRKデータ(0) = &H0 And WRKデータ(1) = &H53 And WRKデータ(2) = &H59 And WRKデータ(3) = &H41 And WRKデータ(4) = &H31) _
         Or (WRKデータ(0) = &H0 And WRKデータ(1) = &H53 And WRKデータ(2) = &H59 And WRKデータ(3) = &H41 And WRKデータ(4) = &H32) _
         Or (WRKデータ(0) = &H0 And WRKデータ(1) = &H57 And WRKデータ(2) = &H49 And WRKデータ(3) = &H4C And WRKデータ(4) = &H44) _
         Or (WRKデータ(0) = &HFF And WRKデータ(1) = &HFF And WRKデータ(2) = &HFF And WRKデータ(3) = &HFF And WRKデータ(4) = &HFF) _
        ) Then

            ' The last window starts at PRGサイズ - 9 and reads up to index PRGサイズ - 4, so WRKデータ
            ' must hold at least PRGサイズ - 3 bytes. For example, with PRGサイズ = 100 the windows
            ' start at 0 through 91, and the furthest byte read is 96.
            For Chk_a = 0 To (PRGサイズ - 9)
                If (WRKデータ(Chk_a + 0) = &HA5 And WRKデータ(Chk_a + 1) = &HFA And WRKデータ(Chk_a + 2) = &H29 _
                    And WRKデータ(Chk_a + 3) = &H78 And WRKデータ(Chk_a + 4) = &H85 And WRKデータ(Chk_a + 5) = &HFA) Then

                    ' Only the fourth byte of the six-byte run changes, from &H78 to &H7F. Once
                    ' rewritten, a run no longer matches the pattern, so it is not changed again
                    ' on a later pass.
                    WRKデータ(Chk_a + 3) = &H7F

                End If
            Next

            ' The branches are tested in order, and only the first match patches anything. This
            ' branch needs all four marker bytes, so an image with &H09 at &H3F but different
            ' bytes at &H1003F falls through. Such an image can still match the later two-byte
            ' test on &H09 and &H0D.
            If (WRKデータ(&H3F) = &H9 And WRKデータ(&H1003F) = &HC And WRKデータ(&H2003F) = &HF And WRKデータ(&H3003F) = &HC) Then

                ' Every branch repeats the same loop and differs only in this offset list. Each
                ' offset is the start of a three-byte group that is patched only if it currently
                ' reads AD 32 40. If it reads anything else, it is skipped with no message.
                Dim sub_lst As Integer()
                sub_lst = {&H6EF3, &H6F01}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    ' The whole group must match before anything is written. This means an offset
                    ' that is wrong for a given image leaves those bytes untouched instead of
                    ' corrupting them.
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        ' The three replacement bytes are written in order at add, add + 1 and add
                        ' + 2. They are exactly the bytes that ReverseCheckFds4032 later looks for
                        ' and turns back into AD 32 40.
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &HD And WRKデータ(&H1003F) = &H16 And WRKデータ(&H2003F) = &H20 And WRKデータ(&H3003F) = &H25) Then

                ' Offsets can be above &H8000, as with &H8C2D here. These still index straight
                ' into WRKデータ, so the buffer must reach at least add + 2 for every listed offset.
                Dim sub_lst As Integer()
                sub_lst = {&H987, &H995, &H8C2D, &H8C37}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H7 And WRKデータ(&H1003F) = &H25 And WRKデータ(&H2003F) = &H25 And WRKデータ(&H3003F) = &H25) Then

                ' This branch tests &H07 at &H3F together with &H25 at all three of the other
                ' marker offsets. It comes before the later two-byte &H07 tests (&H0F, &H05, &H10,
                ' &H0B, &H09), none of which can match when &H1003F holds &H25.
                Dim sub_lst As Integer()
                sub_lst = {&H92F, &H940, &H9B9, &H9C7, &H9DE, &H9E7, &H9F1}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &HA And WRKデータ(&H1003F) = &H10) Then

                ' This list is the same one used by the branch that matches &H07 and &H0F. The
                ' branch for &H07 and &H10 starts with the same first two offsets, &HC23 and
                ' &HD96.
                Dim sub_lst As Integer()
                sub_lst = {&HC23, &HD96, &H847A, &H8484, &H851F, &H8529, &H8641, &H864B}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H9 And WRKデータ(&H1003F) = &HD) Then
                '★海外版忍者タートルズ

                Dim sub_lst As Integer()
                ' Only two offsets are checked here. If the bytes at &H3F and &H1003F are &H09 and
                ' &H0D, the four-byte &H09/&H0C/&H0F/&H0C branch above cannot have matched first.
                sub_lst = {&H5485, &H549A}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H7 And WRKデータ(&H1003F) = &HF) Then

                Dim sub_lst As Integer()
                sub_lst = {&HC23, &HD96, &H847A, &H8484, &H851F, &H8529, &H8641, &H864B}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H7 And WRKデータ(&H1003F) = &H5) Then
                '★ヘルファイヤー

                Dim sub_lst As Integer()
                ' A list with a single entry still goes through the same loop, running it once
                ' with sub_a = 0.
                sub_lst = {&H3262}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H8 And WRKデータ(&H1003F) = &HC) Then
                '★スーパーロボット大戦

                Dim sub_lst As Integer()
                ' The list is not sorted, and the loop visits the offsets in the order written.
                ' Since no two offsets here are within three bytes of each other, the order does
                ' not change the result.
                sub_lst = {&HED6, &HF06, &H1F5A, &H1F87, &HED9, &HF09, &H2189, &H21B6, &HB47, &H7EB5, &H9254, &H9264}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H6 And WRKデータ(&H1003F) = &H6) Then '▲ジッピーズランドFDS（海外版超リアル野球２）

                Dim sub_lst As Integer()


                ' This list is written across three lines with VB line continuations. It holds 17
                ' offsets, and each one is checked and patched on its own.
                sub_lst = {&H6774, &H6782, &H6051, &H605F, &H6193, &H61A1, &H4CB9, &H4CC7, _
                           &H51AA, &H51B8, &H1758, &H1769, &H17D4, &H17E2, &H17F9, &H1802, _
                           &H180C}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H6 And WRKデータ(&H1003F) = &HF) Then

                Dim sub_lst As Integer()
                sub_lst = {&H22A6, &H22D4}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H5 And WRKデータ(&H1003F) = &HC) Then

                Dim sub_lst As Integer()
                ' Offsets such as &HCFC8 and &HD2F5 require WRKデータ to be at least &HD2F8 bytes
                ' long for this branch.
                sub_lst = {&H4C6B, &H4C7E, &H4C8C, &H4C9D, &H4CB0, &H4CBA, &HCFC8, &HCFD3, &HD216, &HD2E1, &HD2F5}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &HB And WRKデータ(&H1003F) = &HE) Then

                Dim sub_lst As Integer()
                sub_lst = {&H1390, &H139E}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H7 And WRKデータ(&H1003F) = &H10) Then

                Dim sub_lst As Integer()
                sub_lst = {&HC23, &HD96, &H50CC}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H4 And WRKデータ(&H1003F) = &H10) Then

                Dim sub_lst As Integer()
                sub_lst = {&HC23, &HD96, &H2D41, &H2D4B, &H311D, &H3127}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H7 And WRKデータ(&H1003F) = &HB) Then

                Dim sub_lst As Integer()
                sub_lst = {&H1F83, &H1F91}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H4 And WRKデータ(&H1003F) = &H7) Then

                Dim sub_lst As Integer()
                sub_lst = {&H366D, &H3679, &H3685, &H368C1}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H5 And WRKデータ(&H1003F) = &HD) Then

                Dim sub_lst As Integer()
                sub_lst = {&HBD5, &H8900}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H4 And WRKデータ(&H1003F) = &HF) Then

                Dim sub_lst As Integer()
                sub_lst = {&H106D, &H109B, &H2E18}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H1B And WRKデータ(&H1003F) = &HB) Then

                Dim sub_lst As Integer()
                sub_lst = {&H24A2, &H24AD}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ApplyFds4032Patches = 0

            ElseIf (WRKデータ(&H3F) = &H7 And WRKデータ(&H1003F) = &H9) Then

                Dim sub_lst As Integer()
                sub_lst = {&H3A76, &H3A84, &H3A6F, &H3A7D}
                For sub_a = 0 To sub_lst.Length - 1

                    add = sub_lst(sub_a)
                    If (WRKデータ(add + 0) = &HAD And WRKデータ(add + 1) = &H32 And WRKデータ(add + 2) = &H40) Then
                        WRKデータ(add + 0) = &H20
                        WRKデータ(add + 1) = &H50
                        WRKデータ(add + 2) = &HF0
                    End If
                Next

                ' This is the last branch. If an image passes the header check but no marker pair
                ' matches, the six-byte rewrite above has still been applied.
                ApplyFds4032Patches = 0

            Else
            End If

        Else
        End If

    End Function

    ''' <summary>
    ''' Undoes the patch on the array passed in (this parameter, not the shared buffer that
    ''' ApplyFds4032Patches uses). For the first row of FileNames whose five leading values equal
    ''' the array's first five bytes, every offset listed in that row must read 20 50 F0, and each
    ''' one is restored to AD 32 40.
    ''' </summary>
    Public Function ReverseCheckFds4032(ByRef WRKデータ() As Byte) As Integer

        Dim L_lst_max As Integer
        ' Length counts every element of the two-dimensional table. L_lst_max equals the row count
        ' only when the table is exactly five columns wide; for example, 20 elements give 4, and
        ' rows 0 to 2 are then compared.
        L_lst_max = FileNames.Length \ 5

        Dim L_a As Integer
        For L_a = 0 To L_lst_max - 2

            ' The comparison uses the non-short-circuit And, so all five pairs are evaluated even
            ' after one of them fails.
            If (FileNames(L_a, 0) = WRKデータ(0) And _
                FileNames(L_a, 1) = WRKデータ(1) And _
                FileNames(L_a, 2) = WRKデータ(2) And _
                FileNames(L_a, 3) = WRKデータ(3) And _
                FileNames(L_a, 4) = WRKデータ(4) _
                ) Then

                Dim buf As Integer '共通サブルーチン y加算値

                ' Column 0 of a FileLocations row holds how many offsets follow, and columns 1 to
                ' L_add hold those offsets. If the count is 0, the loop body never runs and the
                ' function returns 0.
                Dim L_add As Integer = FileLocations(L_a, 0)
                For buf = 1 To L_add
                    If (WRKデータ(FileLocations(L_a, buf) + 0) = &H20 And _
                        WRKデータ(FileLocations(L_a, buf) + 1) = &H50 And _
                        WRKデータ(FileLocations(L_a, buf) + 2) = &HF0 _
                        ) Then
                        ' Offsets are restored one at a time. If a later offset fails the check,
                        ' the earlier ones in the same row have already been turned back to AD 32
                        ' 40.
                        WRKデータ(FileLocations(L_a, buf) + 0) = &HAD
                        WRKデータ(FileLocations(L_a, buf) + 1) = &H32
                        WRKデータ(FileLocations(L_a, buf) + 2) = &H40
                    Else
                        ' A mismatch at any listed offset shows a message box and stops with -1.
                        ' The caller gets -1 only in this case.
                        MsgBox("一致しませんLDA $4032")
                        Return -1
                    End If
                Next
                ' Only the first matching row is processed, even if later rows carry the same
                ' five-byte name.
                Return 0
            End If

        Next

        ' When no row matches, the function also returns 0, so the caller cannot tell "nothing to
        ' undo" apart from a successful restore.
        Return 0
    End Function

    ''' <summary>
    ''' Works the same way as ReverseCheckFds4032, but reads FileNamesAlt and FileLocationsAlt. The
    ''' row-count rule, the partial-restore behaviour on a mismatch and the 0 and -1 return values
    ''' are the same.
    ''' </summary>
    Public Function ReverseCheckFds4032Alt(ByRef WRKデータ() As Byte) As Integer

        Dim L_lst_max As Integer
        ' This is the same formula ApplyFds4032Patches uses for its L_lst_max, and it only gives
        ' the row count if FileNamesAlt is five columns wide.
        L_lst_max = FileNamesAlt.Length \ 5

        Dim L_a As Integer
        For L_a = 0 To L_lst_max - 2

            If (FileNamesAlt(L_a, 0) = WRKデータ(0) And _
                FileNamesAlt(L_a, 1) = WRKデータ(1) And _
                FileNamesAlt(L_a, 2) = WRKデータ(2) And _
                FileNamesAlt(L_a, 3) = WRKデータ(3) And _
                FileNamesAlt(L_a, 4) = WRKデータ(4) _
                ) Then

                Dim buf As Integer '共通サブルーチン y加算値

                ' As in the other table, column 0 of FileLocationsAlt holds the number of offsets
                ' stored in columns 1 onward for that row.
                Dim L_add As Integer = FileLocationsAlt(L_a, 0)
                For buf = 1 To L_add
                    If (WRKデータ(FileLocationsAlt(L_a, buf) + 0) = &H20 And _
                        WRKデータ(FileLocationsAlt(L_a, buf) + 1) = &H50 And _
                        WRKデータ(FileLocationsAlt(L_a, buf) + 2) = &HF0 _
                        ) Then
                        WRKデータ(FileLocationsAlt(L_a, buf) + 0) = &HAD
                        WRKデータ(FileLocationsAlt(L_a, buf) + 1) = &H32
                        WRKデータ(FileLocationsAlt(L_a, buf) + 2) = &H40
                    Else
                        MsgBox("一致しませんLDA $4032")
                        ' Any offsets in this row that were already restored stay restored after
                        ' this early return.
                        Return -1
                    End If
                Next
                Return 0
            End If

        Next

        ' This is reached only when no FileNamesAlt row matches the first five bytes, and it
        ' returns the same 0 as a full successful restore.
        Return 0
    End Function

End Module
