' Represents the Assembly keyword as a keyword token that identifies itself as an assembly token.
Option Strict On
Option Explicit On
Imports vbtocsdll7
Public NotInheritable Class AssemblyToken
 Inherits KeywordToken

    Public Overrides Function IsAssemblyToken() As Boolean
        Return True
    End Function


    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "Assembly"
        End Get
    End Property

End Class
