''' <summary>
''' Modifier "Overloads"; C# overloads without a keyword.
''' </summary>
Public NotInheritable Class OverloadsToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsOverloadsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Overloads"
        End Get
    End Property

    ''' <summary>
    ''' Nothing is written, because C# overloads by signature alone and so the modifier drops out of
    ''' the declaration.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
