''' <summary>
''' The parenthesized array part of a declaration, e.g. "()", "(10)", "(,)" or "(3)()" for a
''' jagged array. VB gives upper bounds, C# lengths, so a bound n becomes a length n + 1.
''' </summary>
Public Class ArrayDefinitionTokenCollection
    Inherits TokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

    ''' <summary>
    ''' The bounds of each parenthesis group: one list of bound texts per group ("" for a rank
    ''' without a bound).
    ''' </summary>
    Private Function Groups() As List(Of List(Of String))
        Dim result As New List(Of List(Of String))
        Dim current As List(Of String) = Nothing
        Dim bound As New StringBuilder
        Dim depth As Integer = 0
        ' A group that starts with Of holds type arguments (the type's own), not array bounds.
        Dim isTypeArguments As Boolean = False
        For Each t As Token In Contents
            If t Is Nothing Then Continue For
            If t.IsLeftParenToken() Then
                depth += 1
                If depth = 1 Then
                    isTypeArguments = t.NextLogicalToken() IsNot Nothing AndAlso t.NextLogicalToken().IsOfToken()
                    current = New List(Of String)
                    bound.Length = 0
                    Continue For
                End If
            ElseIf t.IsRightParenToken() Then
                depth -= 1
                If depth = 0 Then
                    If current IsNot Nothing AndAlso Not isTypeArguments Then
                        current.Add(bound.ToString().Trim())
                        result.Add(current)
                    End If
                    current = Nothing
                    isTypeArguments = False
                    Continue For
                End If
            ElseIf t.IsCommaToken() AndAlso depth = 1 AndAlso current IsNot Nothing Then
                current.Add(bound.ToString().Trim())
                bound.Length = 0
                Continue For
            End If
            If depth >= 1 Then bound.Append(t.ToTargetLanguage(""))
        Next
        Return result
    End Function

    ''' <summary>
    ''' True when the first group gives bounds, so that the declaration creates the array.
    ''' </summary>
    Public Function ShouldGenerateInitialValue() As Boolean
        Dim g As List(Of List(Of String)) = Groups()
        If g.Count = 0 Then Return False
        For Each b As String In g(0)
            If b <> "" Then Return True
        Next
        Return False
    End Function

    Private Shared Function LengthFor(ByVal bound As String) As String
        If bound = "" Then Return ""
        If IsNumeric(bound) Then Return CStr(CLng(bound) + 1)
        If bound.EndsWith("- 1") Then Return bound.Substring(0, bound.Length - 3).Trim()
        If bound.EndsWith("-1") Then Return bound.Substring(0, bound.Length - 2).Trim()
        Return bound & " + 1"
    End Function

    ''' <summary>
    ''' The part after "new T" that creates the array: lengths for the first group, empty ranks
    ''' for the others, e.g. "(10)" gives "[11]" and "(2)()" gives "[3][]".
    ''' </summary>
    Public Function InitialValueArrayDefinition() As String
        Dim sb As New StringBuilder
        Dim first As Boolean = True
        For Each g As List(Of String) In Groups()
            sb.Append("[")
            For i As Integer = 0 To g.Count - 1
                If i > 0 Then sb.Append(If(first, ", ", ","))
                If first Then sb.Append(LengthFor(g(i)))
            Next
            sb.Append("]")
            first = False
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' The C# rank specifiers, e.g. "[]" or "[,]" or "[][]"; bounds are not part of a C# type.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sb As New StringBuilder
        For Each g As List(Of String) In Groups()
            sb.Append("[")
            sb.Append(New String(","c, Math.Max(g.Count - 1, 0)))
            sb.Append("]")
        Next
        Return sb.ToString()
    End Function

End Class
