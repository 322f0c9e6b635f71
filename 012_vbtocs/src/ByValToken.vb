''' <summary>
''' "ByVal" of an argument, the C# default.
''' </summary>
Public NotInheritable Class ByValToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' This answers True just as ByRefToken does; the IsByValToken override below is the test that
    ''' separates them.
    ''' </summary>
    Public Overrides Function IsByRefOrByValToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "ByVal"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' This writes nothing, because a C# parameter with no modifier is passed by value.
        Return ""
    End Function

    Public Overrides Function IsByValToken() As Boolean
        Return True
    End Function

End Class
