''' <summary>
''' "Enum" of an Enum statement.
''' </summary>
Public NotInheritable Class EnumToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsEnumToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            ' The keyword as VB spells it; ToTargetLanguage writes the lower-case C# form instead.
            Return "Enum"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "enum"
    End Function

End Class
