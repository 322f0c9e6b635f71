''' <summary>
''' Keyword token for VB's Module, which converts to the C# word class. ModuleLine.Match looks for
''' this token to recognise a module declaration.
''' </summary>
Public NotInheritable Class ModuleToken
    Inherits KeywordToken

    Public Overrides Function IsModuleToken() As Boolean
        Return True
    End Function

#Region "Token specific routines"

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "Module"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        Return "class"
    End Function

#End Region

End Class
