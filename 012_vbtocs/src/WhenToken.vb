''' <summary>
''' "When" of a Catch filter.
''' </summary>
Public NotInheritable Class WhenToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsWhenToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "When"
        End Get
    End Property

    ''' <summary>
    ''' Only the case changes. C# writes a catch filter with the lowercase contextual keyword when,
    ''' as in catch (Exception e) when (condition).
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "when"
    End Function

End Class
