''' <summary>
''' Implements: interfaces implemented by a class or structure.
''' </summary>
Public Class ImplementsLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsImplementsLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("IMPLEMENTS")
        End Get
    End Property

    ''' <summary>
    ''' The interfaces join the type's Interfaces, which its header writes.
    ''' </summary>
    Protected Overrides Function Parse() As Boolean
        ' i is the first logical token after the keyword; a bare "Implements" has none, and Parse
        ' fails.
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If i = -1 Then Return False
        Dim p As AggregateLogicalLine = Parent
        ' Region lines are passed over, so an Implements inside a #Region still reaches the type
        ' that encloses it.
        While p IsNot Nothing AndAlso p.IsRegionLine
            p = p.Parent
        End While
        If p Is Nothing OrElse Not p.IsTypeLine Then Return False
        Dim tl As TypeLine = CType(p, TypeLine)
        If tl.Interfaces Is Nothing Then tl.Interfaces = New ImplementsClauses
        ' Entries are added to any that are already there, so several Implements lines in one type
        ' accumulate in source order.
        tl.Interfaces.Add(New ImplementsClauses(Me, i, LastLogicalTokenIndex()))
        Return True
    End Function

    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            ' The line writes nothing itself; its interfaces reach the output only through the
            ' type header.
            Return False
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
