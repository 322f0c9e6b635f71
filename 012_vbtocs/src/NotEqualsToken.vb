''' <summary>
''' "&lt;&gt;", written != in C#.
''' </summary>
Public NotInheritable Class NotEqualsToken
    Inherits ComparisonOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsNotEqualsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "<>"
        End Get
    End Property

    ''' <summary>
    ''' Only the plain operator text is given here; the final output comes from
    ''' ComparisonOperatorToken's ToTargetLanguage, which this class does not override.
    ''' </summary>
    Public Overrides Function PlainTargetText() As String
        Return "!="
    End Function

End Class
