''' <summary>
''' "Strict" of Option Strict.
''' </summary>
Public NotInheritable Class StrictToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsStrictToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Only the keyword text is defined, so the C# output is whatever KeywordToken produces.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Strict"
        End Get
    End Property

End Class
