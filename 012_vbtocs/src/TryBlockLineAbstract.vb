''' <summary>
''' Base of Catch and Finally: the line ends the block before it (the Try or a Catch) and opens
''' its own as a sibling of the Try, so End Try closes it.
''' </summary>
Public MustInherit Class TryBlockLineAbstract
    Inherits AggregateLogicalLine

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

    Public Overrides Function IsExitableLine() As Boolean
        Return True
    End Function

    Public Overrides Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        Return l.IsExitTryLine
    End Function

End Class
