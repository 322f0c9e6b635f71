Imports System.Text

''' <summary>
''' An ordered list of tokens. A collection built from a range of another collection shares the
''' token objects; it does not copy them. Logical tokens are the tokens that carry code, that is
''' every token except white space, comments and line continuations.
''' </summary>
Public Class TokenCollection
    Inherits VBConverterObject

    Private m_Contents As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Takes the tokens from startIndex to endIndex of tc, both ends included; an end past the
    ''' last token stops at the last token.
    ''' </summary>
    Public Sub New(ByVal tc As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        Me.New()
        If tc Is Nothing Then Return
        If startIndex < 0 Then startIndex = 0
        If endIndex > tc.ContentsCount - 1 Then endIndex = tc.ContentsCount - 1
        For i As Integer = startIndex To endIndex
            Add(tc.Contents(i))
        Next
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

    Public Overridable Sub Add(ByVal t As Token)
        If t Is Nothing Then Return
        Contents.Add(t)
    End Sub

    Public Sub Add(ByVal tc As TokenCollection)
        If tc Is Nothing Then Return
        For Each t As Token In tc.Contents
            Add(t)
        Next
    End Sub

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As Token
        Get
            Return Token(i)
        End Get
    End Property

    ''' <summary>
    ''' Nothing when i is outside the collection.
    ''' </summary>
    Public Function Token(ByVal i As Integer) As Token
        If i < 0 OrElse i >= Contents.Count Then Return Nothing
        Return CType(Contents(i), Token)
    End Function

    Public Function IndexOf(ByVal t As Token) As Integer
        Return Contents.IndexOf(t)
    End Function

    ''' <summary>
    ''' True when a token of exactly the given class is in the collection.
    ''' </summary>
    Public Function AnyTokenIs(ByVal type As System.Type) As Boolean
        For Each t As Token In Contents
            If t IsNot Nothing AndAlso t.GetType() Is type Then Return True
        Next
        Return False
    End Function

    Public Shared Function IsLogical(ByVal t As Token) As Boolean
        If t Is Nothing Then Return False
        Return Not (t.IsWhiteSpaceToken() OrElse t.IsCommentToken() OrElse t.IsLineContinuationToken())
    End Function

    Public Function FirstLogicalToken() As Token
        For Each t As Token In Contents
            If IsLogical(t) Then Return t
        Next
        Return Nothing
    End Function

    Public Function LastLogicalToken() As Token
        For i As Integer = Contents.Count - 1 To 0 Step -1
            Dim t As Token = CType(Contents(i), Token)
            If IsLogical(t) Then Return t
        Next
        Return Nothing
    End Function

    Public Function LogicalTokenCount() As Integer
        Dim n As Integer = 0
        For Each t As Token In Contents
            If IsLogical(t) Then n += 1
        Next
        Return n
    End Function

    Public Function IdentifierReferenceTokens() As ArrayList
        Dim al As New ArrayList
        For Each t As Token In Contents
            If t IsNot Nothing AndAlso t.IsIdentifierReferenceToken() Then al.Add(t)
        Next
        Return al
    End Function

    ''' <summary>
    ''' The C# type of the expression these tokens form, worked out from its first operand and its
    ''' operators: literals give their own type, a comparison or logical operator gives bool, a
    ''' string operand joined with &amp; gives string, New X gives X, an identifier gives the type of
    ''' its definition. When the type cannot be told, "object" (or "" when emptyIfUnknown).
    ''' </summary>
    Public Function TypeToTargetType(Optional ByVal emptyIfUnknown As Boolean = False) As String
        Try
            Dim unknown As String = IIf(emptyIfUnknown, "", TargetObjectClass)
            Dim first As Token = FirstLogicalToken()
            If first Is Nothing Then Return unknown
            Dim depth As Integer = 0
            Dim hasConcatenation As Boolean = False
            For Each t As Token In Contents
                If Not IsLogical(t) Then Continue For
                If t.IsLeftParenToken() Then
                    depth += 1
                ElseIf t.IsRightParenToken() Then
                    depth -= 1
                ElseIf depth = 0 Then
                    If t.IsLogicalOperator() OrElse t.IsComparisonOperator() Then Return TargetBooleanType
                    If t.IsConcatenationToken() Then hasConcatenation = True
                End If
            Next
            If hasConcatenation Then Return TargetStringType
            ' An expression in parentheses has the type of what is inside them.
            If first.IsLeftParenToken() Then
                Dim rp As RightParenToken = CType(first, LeftParenToken).MatchingRightParenToken()
                If rp IsNot Nothing AndAlso rp.LogicalLineIndex - 1 > first.LogicalLineIndex Then
                    Dim inner As New TokenCollection(Me, IndexOf(first) + 1, IndexOf(rp) - 1)
                    Return inner.TypeToTargetType(emptyIfUnknown)
                End If
                Return unknown
            End If
            If first.IsSubtractionToken() AndAlso first.NextLogicalToken() IsNot Nothing Then first = first.NextLogicalToken()
            If first.IsStringToken() Then Return TargetStringType
            If first.IsCharacterToken() Then Return "char"
            If first.IsIntegerToken() Then Return "int"
            If first.IsDecimalToken() Then Return "decimal"
            If first.IsFloatingPointToken() Then Return "double"
            If first.IsDateToken() Then Return "DateTime"
            If first.IsBooleanValueToken() Then Return TargetBooleanType
            If first.IsNewToken() AndAlso first.NextLogicalToken() IsNot Nothing Then
                Return first.NextLogicalToken().ToTargetLanguage("")
            End If
            If first.IsIdentifierReferenceToken() Then
                Dim idr As IdentifierReferenceToken = CType(first, IdentifierReferenceToken)
                Dim def As IIdentifierDefinition = idr.Definition
                If def Is Nothing Then
                    idr.ResolveIdentifier(True)
                    def = idr.Definition
                End If
                If def IsNot Nothing Then
                    If def.LogicalLine IsNot Nothing AndAlso def.LogicalLine.IsRoutineLineAbstract() Then
                        Dim s As String = CType(def.LogicalLine, RoutineLineAbstract).ReturnTypeString
                        If s <> "" Then Return s
                    End If
                    If def.Type IsNot Nothing Then Return CType(def.Type, IVBConverterObject).ToTargetLanguage("")
                End If
            End If
            Return unknown
        Catch ex As Exception
            HandleException(ex)
            Return TargetObjectClass
        End Try
    End Function

    ''' <summary>
    ''' The tokens' C# text in order. Two tokens of one VB line are spaced as the VB text was;
    ''' other tokens are spaced as C# is written: no space inside parentheses and brackets, before
    ''' "," ";" "." ")" "]", between a name and its argument list "(", or after a unary sign; one
    ''' space elsewhere. Where the VB line was continued (" _"), the text breaks there too.
    ''' White-space tokens, if any, give their own spacing.
    ''' </summary>
    Public Shared Function JoinTokens(ByVal tokens As IList, Optional ByVal qualifier As String = "") As String
        Dim sb As New StringBuilder
        Dim prevText As String = ""
        Dim prev As Token = Nothing
        Dim prevIsUnary As Boolean = False
        ' For each open parenthesis: True when it opened a type argument list "(Of".
        Dim parens As New Stack(Of Boolean)
        Dim afterGenericOpen As Boolean = False
        ' "New T" with no argument list gets "()" in C#: 1 = after New, 2 = after the type name.
        Dim newState As Integer = 0
        Dim newDepth As Integer = 0
        For Each t As Token In tokens
            If t Is Nothing Then Continue For
            If t.IsWhiteSpaceToken() Then
                If sb.Length > 0 AndAlso Not sb.ToString().EndsWith(" ") Then sb.Append(" ")
                prevText = ""
                Continue For
            End If
            If Not IsLogical(t) Then
                ' a comment or continuation leaves the New state as it is
            ElseIf newState = 1 Then
                newState = 2
                newDepth = parens.Count
            ElseIf newState = 2 AndAlso parens.Count = newDepth Then
                If t.IsLeftParenToken() AndAlso t.NextLogicalToken() IsNot Nothing AndAlso t.NextLogicalToken().IsOfToken() Then
                    ' the type's own (Of ...) list; the argument list may follow it
                Else
                    If Not (t.IsLeftParenToken() OrElse t.IsArrayStartToken() OrElse t.IsWithToken() OrElse t.IsFromToken() OrElse t.IsPeriodToken()) Then
                        sb.Append("()")
                        prevText = ")"
                    End If
                    newState = 0
                End If
            End If
            If t.IsNewToken() Then newState = 1
            Dim s As String
            Dim genericBracket As Boolean = False
            If IsLogical(t) AndAlso t.IsInCastTypeArgument() Then
                ' The type argument of CType/DirectCast/TryCast is written by the cast keyword;
                ' its own tokens write "" (the parenthesis closing the cast writes ")").
                If t.IsLeftParenToken() Then parens.Push(False)
                If t.IsRightParenToken() AndAlso parens.Count > 0 Then parens.Pop()
                s = t.ToTargetLanguage(qualifier)
            ElseIf t.IsLeftParenToken() AndAlso t.NextLogicalToken() IsNot Nothing AndAlso t.NextLogicalToken().IsOfToken() Then
                parens.Push(True)
                s = "<"
                genericBracket = True
            ElseIf t.IsOfToken() AndAlso parens.Count > 0 AndAlso parens.Peek() Then
                Continue For
            ElseIf t.IsRightParenToken() AndAlso parens.Count > 0 AndAlso parens.Pop() Then
                s = ">"
                genericBracket = True
            Else
                If t.IsLeftParenToken() Then parens.Push(False)
                s = t.ToTargetLanguage(qualifier)
            End If
            ' What a token writes around itself, as "Math.Pow(" ... ")" for a power.
            If IsLogical(t) Then s = t.TargetPrefix() & s & t.TargetSuffix()
            If s Is Nothing OrElse s = "" Then Continue For
            If sb.Length > 0 AndAlso prevText <> "" Then
                If t.IsFirstTokenAfterContinuation Then
                    sb.Append(vbCrLf)
                ElseIf genericBracket OrElse afterGenericOpen Then
                    ' Type argument lists are written close: List<string>.
                ElseIf NeedsSpace(prev, prevText, prevIsUnary, t, s) Then
                    sb.Append(" ")
                End If
            End If
            afterGenericOpen = genericBracket AndAlso s = "<"
            ' A sign is unary at the start, after an operator, "(" or ",".
            prevIsUnary = (s = "-" OrElse s = "+" OrElse s = "!" OrElse s = "~") AndAlso
                (prevText = "" OrElse Not IsWordEnd(prevText) AndAlso Not prevText.EndsWith(")") AndAlso Not prevText.EndsWith("]"))
            sb.Append(s)
            prevText = s
            prev = t
        Next
        If newState = 2 AndAlso parens.Count = newDepth Then sb.Append("()")
        Return sb.ToString()
    End Function

    Private Shared Function IsWordEnd(ByVal s As String) As Boolean
        If s = "" Then Return False
        Dim c As Char = s(s.Length - 1)
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = """"c OrElse c = "'"c
    End Function

    Private Shared Function NeedsSpace(ByVal prev As Token, ByVal prevText As String, ByVal prevIsUnary As Boolean, ByVal t As Token, ByVal s As String) As Boolean
        If prevText.EndsWith("(") OrElse prevText.EndsWith("[") Then Return False
        If s.StartsWith(")") OrElse s.StartsWith("]") OrElse s.StartsWith(",") OrElse s.StartsWith(";") Then Return False
        ' Two tokens of the same VB line keep the gap (or its absence) the VB text had.
        If prev IsNot Nothing AndAlso prev.LogicalLineTokenCollection IsNot Nothing AndAlso t.LogicalLineTokenCollection Is prev.LogicalLineTokenCollection AndAlso
            t.LogicalLineIndex > prev.LogicalLineIndex AndAlso prev.Value IsNot Nothing AndAlso t.PhysicalLinePos > prev.PhysicalLinePos Then
            Return t.PhysicalLinePos > prev.PhysicalLinePos + prev.Value.Length
        End If
        If prevIsUnary Then Return False
        If prevText.EndsWith("(") OrElse prevText.EndsWith("[") OrElse prevText.EndsWith(".") OrElse prevText.EndsWith("@") Then Return False
        If s.StartsWith(")") OrElse s.StartsWith("]") OrElse s.StartsWith(",") OrElse s.StartsWith(";") OrElse s.StartsWith(".") Then Return False
        If s.StartsWith("(") OrElse s.StartsWith("[") Then
            ' A call or index follows a name, a closing paren or bracket, or a generic list.
            If prevText.EndsWith(")") OrElse prevText.EndsWith("]") OrElse prevText.EndsWith(">") AndAlso prev IsNot Nothing AndAlso Not prev.IsComparisonOperator() Then Return False
            If IsWordEnd(prevText) AndAlso prev IsNot Nothing AndAlso (prev.IsIdentifierToken() OrElse prev.IsMeToken() OrElse prev.IsMyBaseToken() OrElse prev.IsMyClassToken() OrElse prev.IsConversionFunctionToken() OrElse prev.IsGetTypeToken()) Then Return False
        End If
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return JoinTokens(Contents, qualifier)
    End Function

    Public Overrides Function ToString() As String
        Return "Collection With " & ContentsCount() & " Tokens"
    End Function

End Class
