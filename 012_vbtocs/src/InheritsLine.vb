''' <summary>
''' Inherits: the base class of a class, or the base interfaces of an interface.
''' </summary>
Public Class InheritsLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsInheritsLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("INHERITS")
        End Get
    End Property

    ''' <summary>
    ''' In a class the name is the superclass; in an interface the names are the base interfaces.
    ''' </summary>
    Protected Overrides Function Parse() As Boolean
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If i = -1 Then Return False
        Dim p As AggregateLogicalLine = Parent
        While p IsNot Nothing AndAlso p.IsRegionLine
            p = p.Parent
        End While
        If p Is Nothing Then Return False
        If p.IsClassLine Then
            Dim st As New SuperclassReferenceToken(Token(i))
            Tokens.Replace(i, st)
            CType(p, ClassLine).SuperclassToken = st
        ElseIf p.IsTypeLine Then
            Dim tl As TypeLine = CType(p, TypeLine)
            If tl.Interfaces Is Nothing Then tl.Interfaces = New ImplementsClauses
            tl.Interfaces.Add(New ImplementsClauses(Me, i, LastLogicalTokenIndex()))
        End If
        Return True
    End Function

    ''' <summary>
    ''' The type header carries the base; the line writes nothing.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
