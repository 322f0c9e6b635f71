''' <summary>
''' One type parameter of a generic declaration, e.g. "T" or "T As {IComparable, New}".
''' </summary>
Public Class GenericTypeDefinition
    Inherits VBConverterObject

    Public NameToken As Token
    ' The tokens before "As": the parameter's name, or a whole type argument ("Integer()").
    Private m_NameTokens As New ArrayList
    ' The C# text of each constraint.
    Public Constraints As New List(Of String)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' tokens startIndex..endIndex hold the parameter: its name, then "As" and its constraint or
    ''' braced constraint list.
    ''' </summary>
    Public Sub New(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        Me.New()
        Dim afterAs As Boolean = False
        Dim depth As Integer = 0
        Dim current As New StringBuilder
        For i As Integer = startIndex To endIndex
            Dim t As Token = tokens.Token(i)
            If Not TokenCollection.IsLogical(t) Then
                If afterAs AndAlso current.Length > 0 Then current.Append(" ")
                Continue For
            End If
            If t.IsOfToken() Then Continue For
            If Not afterAs Then
                If t.IsAsToken() Then
                    afterAs = True
                Else
                    If NameToken Is Nothing Then NameToken = t
                    m_NameTokens.Add(t)
                End If
                Continue For
            End If
            If t.IsArrayStartToken() Then
                depth += 1
            ElseIf t.IsArrayEndToken() Then
                depth -= 1
            ElseIf t.IsCommaToken() AndAlso depth <= 1 Then
                AddConstraint(current.ToString())
                current.Length = 0
            Else
                current.Append(t.ToTargetLanguage(""))
            End If
        Next
        If afterAs Then AddConstraint(current.ToString())
    End Sub

    Private Sub AddConstraint(ByVal s As String)
        s = s.Trim()
        If s = "" Then Return
        Select Case s.ToUpper()
            Case "CLASS"
                s = "class"
            Case "STRUCTURE", "STRUCT"
                s = "struct"
            Case "NEW"
                s = "new()"
        End Select
        Constraints.Add(s)
    End Sub

    ''' <summary>
    ''' The parameter's name; the arguments mirror an identifier's (first term, last term) and
    ''' (0, -1) asks for the whole name.
    ''' </summary>
    Default Public ReadOnly Property GenericTypeName(ByVal firstTerm As Integer, ByVal lastTerm As Integer) As String
        Get
            If NameToken Is Nothing Then Return ""
            Dim parts() As String = Split(NameToken.Value, ".")
            If lastTerm < 0 OrElse lastTerm > UBound(parts) Then lastTerm = UBound(parts)
            If firstTerm < 0 Then firstTerm = 0
            Dim sb As New StringBuilder
            For i As Integer = firstTerm To lastTerm
                If sb.Length > 0 Then sb.Append(".")
                sb.Append(parts(i))
            Next
            Return sb.ToString()
        End Get
    End Property

    ''' <summary>
    ''' " where T : c1, c2", or "" without constraints; new() must come last in C#.
    ''' </summary>
    Public Function WhereClause() As String
        If Constraints.Count = 0 Then Return ""
        Dim ordered As New List(Of String)
        For Each c As String In Constraints
            If c = "class" OrElse c = "struct" Then ordered.Add(c)
        Next
        For Each c As String In Constraints
            If c <> "class" AndAlso c <> "struct" AndAlso c <> "new()" Then ordered.Add(c)
        Next
        If Constraints.Contains("new()") Then ordered.Add("new()")
        Return " where " & GenericTypeName(0, -1) & " : " & String.Join(", ", ordered.ToArray())
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If NameToken Is Nothing Then Return ""
        Return TokenCollection.JoinTokens(m_NameTokens, "", True).Trim()
    End Function

End Class
