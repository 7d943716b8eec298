''' <summary>
''' Provides culture-invariant, case-insensitive string equality for use across the program.
''' </summary>
Module globalUtil
    Friend Function StrCompX(ByRef nameA As String, ByRef nameB As String) As Boolean
        Return String.Compare(nameA, nameB, StringComparison.InvariantCultureIgnoreCase) = 0
    End Function
End Module
