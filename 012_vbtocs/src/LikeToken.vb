''' <summary>
''' "Like", pattern matching. C# has no such operator: "s Like p" is written as a call of the
''' Visual Basic runtime, LikeOperator.LikeString(s, p, CompareMethod.Binary); this token writes
''' the comma between the operands and the operands' first and last tokens write the rest.
''' </summary>
Public NotInheritable Class LikeToken
    Inherits ComparisonOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsLikeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Like"
        End Get
    End Property

    Public Overrides Function PlainTargetText() As String
        Return ","
    End Function

    ''' <summary>
    ''' Written in front of the left operand.
    ''' </summary>
    Public Shared ReadOnly Property CallStart() As String
        Get
            Return "Microsoft.VisualBasic.CompilerServices.LikeOperator.LikeString("
        End Get
    End Property

    ''' <summary>
    ''' Written after the right operand: the comparison Option Compare Binary gives.
    ''' </summary>
    Public Shared ReadOnly Property CallEnd() As String
        Get
            Return ", Microsoft.VisualBasic.CompareMethod.Binary)"
        End Get
    End Property

End Class
