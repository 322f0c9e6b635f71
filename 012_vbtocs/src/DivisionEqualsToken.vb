''' <summary>
''' "/=".
''' </summary>
Public NotInheritable Class DivisionEqualsToken
    Inherits AssignmentToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDivisionEqualsToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' C# uses the same "/=" text. This class has no ToTargetLanguage override, so its output comes
    ''' from AssignmentToken.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "/="
        End Get
    End Property

End Class
