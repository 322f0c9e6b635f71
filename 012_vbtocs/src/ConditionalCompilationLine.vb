''' <summary>
''' A conditional compilation directive: #If/#ElseIf/#Else/#End If become #if/#elif/#else/#endif;
''' #Const becomes a #define (or #undef) at the top of the C# file; #Disable/#Enable Warning a comment.
''' </summary>
Public Class ConditionalCompilationLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        If f IsNot Nothing AndAlso IsConstLine() Then f.ConditionalConstantLines.Add(Me)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Select Case u.WordAt(u.FirstStatementTokenIndex())
                Case "#IF", "#ELSEIF", "#ELSE", "#CONST", "#ENDIF", "#DISABLE", "#ENABLE"
                    Return True
                Case "#END"
                    Return u.WordAt(u.NextLogicalTokenIndex(u.FirstStatementTokenIndex())) = "IF"
            End Select
            Return False
        End Get
    End Property

    Public Function IsConstLine() As Boolean
        Return WordAt(FirstStatementTokenIndex()) = "#CONST"
    End Function

    Private Function ConditionToTargetLanguage() As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim last As Integer = LastLogicalTokenIndex()
        If WordAt(last) = "THEN" Then last -= 1
        ' Conditional compilation symbols keep their own spelling: C# symbols are case-sensitive
        ' and are not names of the program ("DEBUG" is not System.Diagnostics.Debug).
        Dim sb As New System.Text.StringBuilder
        For k As Integer = i To last
            Dim t As Token = Token(k)
            If t Is Nothing OrElse Not IsLogical(t) Then Continue For
            Dim s As String
            If t.IsIdentifierToken OrElse t.IsIdentifierReferenceToken OrElse t.IsUndefinedToken Then
                s = t.Value
            Else
                s = t.ToTargetLanguage("")
            End If
            If s Is Nothing OrElse s = "" Then Continue For
            ' #if takes only the logical operators.
            If s = "&" Then s = "&&"
            If s = "|" Then s = "||"
            If sb.Length > 0 AndAlso Not sb.ToString.EndsWith("(") AndAlso Not sb.ToString.EndsWith("!") AndAlso s <> ")" Then sb.Append(" ")
            sb.Append(s)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' "#Const NAME = value": "#define NAME" unless the value is False or 0.
    ''' </summary>
    Private Function ConstToTargetLanguage() As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If i = -1 Then Return ""
        Dim name As String = Token(i).Value
        Dim eq As Integer = NextLogicalTokenIndex(i)
        If eq <> -1 Then
            Dim v As String = WordAt(NextLogicalTokenIndex(eq))
            If v = "FALSE" OrElse v = "0" Then Return "#undef " & name
        End If
        Return "#define " & name
    End Function

    ''' <summary>
    ''' A #Const is written with the file's other constants at the top, so nothing here.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            Return Not IsConstLine()
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Select Case WordAt(FirstStatementTokenIndex())
            Case "#CONST" : Return ConstToTargetLanguage()
            Case "#IF" : Return "#if " & ConditionToTargetLanguage()
            Case "#ELSEIF" : Return "#elif " & ConditionToTargetLanguage()
            Case "#ELSE" : Return "#else"
            ' "#Disable Warning BC40000": VB's warning numbers mean nothing to the C# compiler.
            Case "#DISABLE", "#ENABLE" : Return "// " & Text.Trim
            Case Else : Return "#endif"
        End Select
    End Function

End Class
