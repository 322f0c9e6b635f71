''' <summary>
''' A compound assignment operator (+=, -=, *=, /=, \=, ^=, &amp;=, &lt;&lt;=, &gt;&gt;=).
''' </summary>
Public MustInherit Class AssignmentToken
    Inherits KeywordToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsAssignmentToken() As Boolean
        Return True
    End Function

End Class
