''' <summary>
''' "ParamArray" of an argument.
''' </summary>
Public NotInheritable Class ParamArrayToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsParamArrayToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "ParamArray"
        End Get
    End Property

    ''' <summary>
    ''' The keyword keeps its place before the argument, which is where C# puts params, as in
    ''' "ParamArray args() As Object".
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "params"
    End Function

End Class
