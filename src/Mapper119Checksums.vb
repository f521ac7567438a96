''' <summary>
''' Holds one function that, never assigning its result, returns Integer's default, 0.
''' </summary>
Module Mapper119Checksums


    Function Mapper119CheckProgramChange() As Integer

        Dim ua As Integer
    End Function

End Module
