''' <summary>
''' The Visual Basic constant vbVerticalTab, written as the literal \v in C#.
''' </summary>
Public NotInheritable Class VbVerticalTabToken
    Inherits VbConstantToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsVbVerticalTabToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "vbVerticalTab"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return """\v"""
    End Function

End Class
