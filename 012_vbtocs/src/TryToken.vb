''' <summary>
''' "Try" of a Try block.
''' </summary>
Public NotInheritable Class TryToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsTryToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Try"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' C# spells the keyword in lower case, while Keyword keeps the VB spelling "Try".
        Return "try"
    End Function

End Class
