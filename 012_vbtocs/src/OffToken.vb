''' <summary>
''' "Off" of Option ... Off.
''' </summary>
Public NotInheritable Class OffToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsOffToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            ' The VB spelling; with no ToTargetLanguage override here, the C# text is whatever
            ' KeywordToken produces.
            Return "Off"
        End Get
    End Property

End Class
