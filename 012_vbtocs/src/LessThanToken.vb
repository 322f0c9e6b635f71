''' <summary>
''' "&lt;".
''' </summary>
Public NotInheritable Class LessThanToken
    Inherits ComparisonOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Overrides the predicate to report True, which marks this token as the strict less-than
    ''' comparison.
    ''' </summary>
    Public Overrides Function IsLessThanToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            ' VB and C# both write this comparison as "<".
            Return "<"
        End Get
    End Property

End Class
