Public NotInheritable Class MyClassToken
    Inherits KeywordToken


    Public Overrides Function IsMyClassToken() As Boolean
        Return True
    End Function

#Region "Token specific routines"

    ''' <summary>
    ''' Only the keyword text is defined here; there is no ToTargetLanguage override.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "MyClass"
        End Get
    End Property

#End Region
End Class
