''' <summary>
''' Keyword token for MyBase. Its output is whatever TargetMyBaseKeyword holds, rather than a fixed
''' literal like the other keyword tokens here.
''' </summary>
Public NotInheritable Class MyBaseToken
    Inherits KeywordToken

    Public Overrides Function IsMyBaseToken() As Boolean
        Return True
    End Function

#Region "Token specific routines"

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "MyBase"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        Return TargetMyBaseKeyword
    End Function

#End Region

End Class
