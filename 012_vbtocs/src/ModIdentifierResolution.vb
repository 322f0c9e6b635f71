''' <summary>
''' Identifier resolution: finds what each term of a name stands for.
''' </summary>
Public Module ModIdentifierResolution

    Public Function ResolveIdentifier(ByVal it As IdentifierToken, ByVal resolveExternal As Boolean) As Boolean
        Return False
    End Function

End Module
