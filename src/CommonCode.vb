''' <summary>
''' The maker's registration key scheme is not part of these files, and no key may be made for it,
''' so ValidateRegKey accepts no key at all: the program always runs in demo mode.
''' </summary>
Module CommonCode

    Public Function ValidateRegKey(ByVal sKey As String) As Boolean
        Return False
    End Function

End Module
