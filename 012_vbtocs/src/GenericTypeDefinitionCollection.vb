''' <summary>
''' The type parameters of a generic declaration, from "(Of T, U As Class)": the range given may
''' start at "Of" and ends before the closing paren.
''' </summary>
Public Class GenericTypeDefinitionCollection
    Inherits VBConverterObject

    Private m_Contents As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer)
        Me.New()
        Dim tokens As TokenCollection = line.Tokens
        If endIndex > tokens.ContentsCount - 1 Then endIndex = tokens.ContentsCount - 1
        Dim depth As Integer = 0
        Dim defStart As Integer = startIndex
        For i As Integer = startIndex To endIndex
            Dim t As Token = tokens.Token(i)
            If t Is Nothing Then Continue For
            If t.IsLeftParenToken() OrElse t.IsArrayStartToken() Then
                depth += 1
            ElseIf t.IsRightParenToken() OrElse t.IsArrayEndToken() Then
                depth -= 1
            ElseIf t.IsCommaToken() AndAlso depth = 0 Then
                Add(New GenericTypeDefinition(tokens, defStart, i - 1))
                defStart = i + 1
            End If
        Next
        Add(New GenericTypeDefinition(tokens, defStart, endIndex))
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

    Public Sub Add(ByVal d As GenericTypeDefinition)
        If d Is Nothing OrElse d.NameToken Is Nothing Then Return
        Contents.Add(d)
    End Sub

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As GenericTypeDefinition
        Get
            Return CType(Contents(i), GenericTypeDefinition)
        End Get
    End Property

    ''' <summary>
    ''' The constraints of every parameter as C# where clauses, each with a leading space.
    ''' </summary>
    Public Function WhereClauses() As String
        Dim sb As New StringBuilder
        For Each d As GenericTypeDefinition In Contents
            sb.Append(d.WhereClause())
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' "&lt;T, U&gt;", or "" when there are no parameters.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If Contents.Count = 0 Then Return ""
        Dim sb As New StringBuilder("<")
        For Each d As GenericTypeDefinition In Contents
            If sb.Length > 1 Then sb.Append(", ")
            sb.Append(d.ToTargetLanguage(""))
        Next
        sb.Append(">")
        Return sb.ToString()
    End Function

End Class
