''' <summary>
''' The Boolean literal False.
''' </summary>
Public NotInheritable Class FalseToken
    Inherits BooleanValueToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Overriding the base test lets callers pick out this literal by its type instead of comparing
    ''' its text.
    ''' </summary>
    Public Overrides Function IsFalseToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "False"
        End Get
    End Property

End Class
