''' <summary>
''' Represents the MyClass keyword: it flags itself as a MyClass token, reports "MyClass" as its
''' keyword and emits TargetMyClassKeyword as its target-language text.
''' </summary>
Public NotInheritable Class MyClassToken
    Inherits KeywordToken


    Public Overrides Function IsMyClassToken() As Boolean
        Return True
    End Function

#Region "Token specific routines"

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "MyClass"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        Return TargetMyClassKeyword
    End Function

#End Region
End Class
