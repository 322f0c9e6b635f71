''' <summary>
''' End Module: closes the module class.
''' </summary>
Public Class EndModuleLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    ''' <summary>
    ''' Lets other lines recognise the end of a module, which is written as a class.
    ''' </summary>
    Public Overrides Function IsEndModuleLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches "End Module"; the output text comes from AggregateClosureLine.
            Return u.StartsWithWords("END", "MODULE")
        End Get
    End Property

End Class
