''' <summary>
''' The comma-separated entries after Implements, one ImplementsClause each.
''' </summary>
Public Class ImplementsClauses
    Inherits VBConverterObject

    ''' <summary>
    ''' Stays Nothing until Contents is first read, which creates it, so a new instance holds no
    ''' list.
    ''' </summary>
    Private m_Contents As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Splits tokens startIndex..endIndex at commas outside parentheses, so "IFoo, IList(Of T, U)"
    ''' gives two clauses: the comma inside (Of T, U) sits at depth 1 and does not split.
    ''' </summary>
    Public Sub New(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer)
        Me.New()
        Dim tokens As TokenCollection = line.Tokens
        ' Clamping endIndex keeps the loop from reading past the last token of the line.
        If endIndex > tokens.ContentsCount - 1 Then endIndex = tokens.ContentsCount - 1
        Dim depth As Integer = 0
        Dim clauseStart As Integer = startIndex
        For i As Integer = startIndex To endIndex
            Dim t As Token = tokens.Token(i)
            If t Is Nothing Then Continue For
            If t.IsLeftParenToken() Then
                depth += 1
            ElseIf t.IsRightParenToken() Then
                depth -= 1
            ElseIf t.IsCommaToken() AndAlso depth = 0 Then
                ' The clause ends just before the comma, and the next one starts after it, so the
                ' comma belongs to neither.
                Add(New ImplementsClause(tokens, clauseStart, i - 1))
                clauseStart = i + 1
            End If
        Next
        ' The last entry has no comma after it, so it is added after the loop; after a trailing
        ' comma this range is empty and Add drops it.
        Add(New ImplementsClause(tokens, clauseStart, endIndex))
    End Sub

    Public Property Contents() As ArrayList
        Get
            If m_Contents Is Nothing Then m_Contents = New ArrayList
            Return m_Contents
        End Get
        Set(ByVal Value As ArrayList)
            m_Contents = Value
        End Set
    End Property

    Public Sub Add(ByVal c As ImplementsClause)
        ' Empty clauses, as from ", ," or a trailing comma, are not stored, so indexes given to
        ' Item count only entries that have tokens.
        If c Is Nothing OrElse c.ContentsCount() = 0 Then Return
        Contents.Add(c)
    End Sub

    Public Sub Add(ByVal c As ImplementsClauses)
        If c Is Nothing Then Return
        ' Each clause goes through the single-clause Add, so the same empty-clause filter applies
        ' when merging.
        For Each ic As ImplementsClause In c.Contents
            Add(ic)
        Next
    End Sub

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As ImplementsClause
        Get
            ' An index out of range gives Nothing instead of an exception.
            If i < 0 OrElse i >= Contents.Count Then Return Nothing
            Return CType(Contents(i), ImplementsClause)
        End Get
    End Property

    Public Sub RemoveFromIdentifierReferenceTokens()
        For Each c As ImplementsClause In Contents
            c.RemoveFromIdentifierReferenceTokens()
        Next
    End Sub

    ''' <summary>
    ''' The entries' C# text joined by ", ".
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim parts As New List(Of String)
        For Each c As ImplementsClause In Contents
            parts.Add(c.ToTargetLanguage(""))
        Next
        ' Two entries IFoo and IBar give "IFoo, IBar"; no entries give an empty string.
        Return String.Join(", ", parts.ToArray())
    End Function

End Class
