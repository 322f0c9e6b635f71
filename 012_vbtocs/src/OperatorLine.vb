''' <summary>
''' "Shared Operator +(a As T, b As T) As T": "public static T operator +(T a, T b)"; a Widening
''' or Narrowing CType operator is an implicit or explicit conversion operator.
''' </summary>
Public Class OperatorLine
    Inherits RoutineLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsOperatorLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' The first keyword after the modifiers decides the match, so "Public Shared Operator
            ' +(…)" is claimed here whatever modifiers come before Operator.
            Return u.KeywordAfterModifiers() = "OPERATOR"
        End Get
    End Property

    Protected Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            Return GetType(OperatorToken)
        End Get
    End Property

    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        Return New FunctionNameToken(t)
    End Function

    Protected Overrides Function ReturnTypeRequired() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The VB operator as written after Operator.
    ''' </summary>
    Private Function OperatorText() As String
        ' Match found Operator as the keyword after the modifiers, so the next logical token is
        ' the operator itself: in "Public Shared Operator <>(a As T, b As T)" this gives "<>".
        Return Token(NextLogicalTokenIndex(IndexAfterModifiers())).Value
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim op As String = OperatorText()
        Dim sb As New System.Text.StringBuilder
        ' A CType operator is a conversion, and in C# the target type stands where the operator
        ' would. For example, "Shared Widening Operator CType(x As A) As B" gives "public static
        ' implicit operator B(A x)".
        If op.ToUpper = "CTYPE" Then
            Dim kind As String = "explicit"
            ' Widening anywhere in the line makes the conversion implicit. Otherwise, as with
            ' Narrowing, it stays explicit.
            If IndexOfWord("WIDENING", 0) <> -1 Then kind = "implicit"
            sb.Append("public static " & kind & " operator " & ReturnTypeString() & "(" & ArgumentsToTargetLanguage() & ")")
            Return sb.ToString()
        End If
        ' Only the VB spellings that differ in C# are rewritten: & for concatenation becomes +, \
        ' becomes /, and IsTrue and IsFalse become the true and false operators. Operators that
        ' are spelled the same, such as + - * / < >, pass through unchanged.
        Select Case op.ToUpper
            Case "=" : op = "=="
            Case "<>" : op = "!="
            Case "&" : op = "+"
            Case "AND" : op = "&"
            Case "OR" : op = "|"
            Case "XOR" : op = "^"
            Case "NOT" : op = "!"
            Case "MOD" : op = "%"
            Case "\" : op = "/"
            Case "ISTRUE" : op = "true"
            Case "ISFALSE" : op = "false"
        End Select
        ' Only the declaration header is built here; the operator's body is not part of this line.
        sb.Append("public static " & ReturnTypeString() & " operator " & op & "(" & ArgumentsToTargetLanguage() & ")")
        Return sb.ToString()
    End Function

End Class
