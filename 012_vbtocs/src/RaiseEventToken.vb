''' <summary>
''' "RaiseEvent"; C# raises an event by calling it.
''' </summary>
Public NotInheritable Class RaiseEventToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsRaiseEventToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "RaiseEvent"
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string: the keyword vanishes, and RaiseEventLine writes the whole statement
    ''' as a null check followed by a call.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
