''' <summary>
''' The arguments of a call or New expression, one CallingArgumentTokenCollection each, split at the
''' commas that are not inside parentheses or braces.
''' </summary>
Public Class ArgumentCollection
    Inherits VBConverterObject

    Private m_Contents As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' startIndex and endIndex are the first and last token inside the parentheses; an empty
    ''' range (endIndex before startIndex) gives no arguments.
    ''' </summary>
    Public Sub New(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        Me.New()
        If tokens Is Nothing OrElse endIndex < startIndex Then Return
        If endIndex > tokens.ContentsCount - 1 Then endIndex = tokens.ContentsCount - 1
        ' "(Of T)" after a type name holds type arguments, not arguments.
        For i As Integer = startIndex To endIndex
            Dim t As Token = tokens.Token(i)
            If Not TokenCollection.IsLogical(t) Then Continue For
            If t.IsOfToken() Then Return
            Exit For
        Next
        Dim depth As Integer = 0
        Dim argStart As Integer = startIndex
        For i As Integer = startIndex To endIndex
            Dim t As Token = tokens.Token(i)
            If t Is Nothing Then Continue For
            If t.IsLeftParenToken() OrElse t.IsArrayStartToken() Then
                depth += 1
            ElseIf t.IsRightParenToken() OrElse t.IsArrayEndToken() Then
                depth -= 1
            ElseIf t.IsCommaToken() AndAlso depth = 0 Then
                Add(New CallingArgumentTokenCollection(tokens, argStart, i - 1))
                argStart = i + 1
            End If
        Next
        Add(New CallingArgumentTokenCollection(tokens, argStart, endIndex))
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

    Public Sub Add(ByVal argument As CallingArgumentTokenCollection)
        If argument Is Nothing Then Return
        Contents.Add(argument)
    End Sub

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As CallingArgumentTokenCollection
        Get
            If i < 0 OrElse i >= Contents.Count Then Return Nothing
            Return CType(Contents(i), CallingArgumentTokenCollection)
        End Get
    End Property

    ''' <summary>
    ''' The arguments' C# text joined by ", " (without the parentheses).
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sb As New StringBuilder
        For Each a As CallingArgumentTokenCollection In Contents
            If sb.Length > 0 Then sb.Append(", ")
            sb.Append(a.ToTargetLanguage(""))
        Next
        Return sb.ToString()
    End Function

End Class
