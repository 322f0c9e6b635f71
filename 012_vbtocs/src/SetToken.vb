''' <summary>
''' "Set" of a property setter.
''' </summary>
Public NotInheritable Class SetToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsSetToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Set"
        End Get
    End Property

    ''' <summary>
    ''' Writes the accessor keyword in lower case, as C# spells it, while Keyword above keeps the
    ''' Visual Basic spelling Set.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "set"
    End Function

End Class
