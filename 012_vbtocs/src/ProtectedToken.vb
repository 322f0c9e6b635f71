''' <summary>
''' Visibility "Protected".
''' </summary>
Public NotInheritable Class ProtectedToken
    Inherits VisibilityToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsProtectedToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Keyword gives the VB spelling, which differs from the C# text only in its capital letter.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Protected"
        End Get
    End Property

    ''' <summary>
    ''' VB's Protected becomes C#'s lowercase protected; the qualifier argument plays no part in the
    ''' result.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "protected"
    End Function

End Class
