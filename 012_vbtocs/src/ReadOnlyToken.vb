''' <summary>
''' Modifier "ReadOnly" of a field or property.
''' </summary>
Public NotInheritable Class ReadOnlyToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsReadOnlyToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Keyword gives the VB spelling, which differs from the C# text only in case.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "ReadOnly"
        End Get
    End Property

    ''' <summary>
    ''' VB ReadOnly is written as C#'s lowercase readonly; the qualifier argument plays no part in
    ''' the result.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "readonly"
    End Function

End Class
