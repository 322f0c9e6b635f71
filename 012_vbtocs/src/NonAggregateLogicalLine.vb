''' <summary>
''' A statement that opens no block: the lines after it stay in its parent.
''' </summary>
Public MustInherit Class NonAggregateLogicalLine
    Inherits LogicalLine

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

End Class
