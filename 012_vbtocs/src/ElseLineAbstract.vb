''' <summary>
''' Base of Else and ElseIf. Such a line ends the block before it and opens its own; it is a
''' sibling of the If, so End If may close it.
''' </summary>
Public MustInherit Class ElseLineAbstract
    Inherits AggregateLogicalLine

    ''' <summary>
    ''' The If or ElseIf block this line follows.
    ''' </summary>
    Public PreviousBlock As AggregateLogicalLine

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        PreviousBlock = Parent
        If PreviousBlock IsNot Nothing Then
            PreviousBlock.IsClosed = True
            Parent = PreviousBlock.Parent
        End If
    End Sub

    Public Overrides Function IsElseLineAbstract() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The If line that starts the chain this line belongs to.
    ''' </summary>
    Public Function IfLine() As IfThenLine
        Dim b As AggregateLogicalLine = PreviousBlock
        While b IsNot Nothing AndAlso b.IsElseLineAbstract
            b = CType(b, ElseLineAbstract).PreviousBlock
        End While
        Return TryCast(b, IfThenLine)
    End Function

End Class
