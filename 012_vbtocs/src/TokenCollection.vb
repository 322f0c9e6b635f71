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
    ''' The C# type of the expression these tokens form: a comparison or logical operator gives
    ''' bool, &amp; gives string, / and ^ give double (decimal for decimal operands), \ an integral
    ''' type, and +, -, *, Mod the widest type of their operands. An operand's type comes from a
    ''' literal, New T, a conversion function, a member of a type keyword (String.Format), or the
    ''' definition of an identifier (a function's return type for its name, a variable's declared
    ''' type, an array's element type when indexed). When the type cannot be told, "object" (or ""
    ''' when emptyIfUnknown).
    ''' </summary>
    Public Function TypeToTargetType(Optional ByVal emptyIfUnknown As Boolean = False) As String
        Try
            Dim s As String = ExpressionType(Contents)
            If s = "" AndAlso Not emptyIfUnknown Then s = TargetObjectClass
            Return s
        Catch ex As Exception
            HandleException(ex)
            Return TargetObjectClass
        End Try
    End Function

    Private Shared Function IsArithmeticOperator(ByVal t As Token) As Boolean
        Return t.IsAdditionToken() OrElse t.IsSubtractionToken() OrElse t.IsMultiplicationToken() OrElse t.IsDivisionToken() OrElse
            t.IsBackslashToken() OrElse t.IsModulusToken() OrElse t.IsExponentiationToken() OrElse t.IsShiftLeftToken() OrElse t.IsShiftRightToken()
    End Function

    ' The C# numeric types from narrowest to widest, as VB widens them in arithmetic.
    Private Shared ReadOnly NumericOrder As String() = {"byte", "sbyte", "short", "ushort", "int", "uint", "long", "ulong", "decimal", "float", "double"}

    ''' <summary>
    ''' "" when the type cannot be told.
    ''' </summary>
    Private Shared Function ExpressionType(ByVal tokens As IList) As String
        Dim list As New List(Of Token)
        For Each t As Token In tokens
            If IsLogical(t) Then list.Add(t)
        Next
        If list.Count = 0 Then Return ""
        ' A lambda: its operators are its body's, the delegate type is told where it is declared.
        If list(0).IsFunctionToken() OrElse list(0).IsSubToken() Then Return ""
        Dim depth As Integer = 0
        Dim hasConcatenation As Boolean = False
        Dim ops As New List(Of Token)
        Dim operandStarts As New List(Of Integer)
        operandStarts.Add(0)
        For i As Integer = 0 To list.Count - 1
            Dim t As Token = list(i)
            If t.IsLeftParenToken() OrElse t.IsArrayStartToken() Then
                depth += 1
            ElseIf t.IsRightParenToken() OrElse t.IsArrayEndToken() Then
                depth -= 1
            ElseIf depth = 0 AndAlso i > 0 Then
                If t.IsLogicalOperator() OrElse t.IsComparisonOperator() Then Return TargetBooleanType
                Dim p As Token = list(i - 1)
                ' A sign right after an operator or at the start is unary, not an operator here.
                Dim afterOperand As Boolean = Not (IsArithmeticOperator(p) OrElse p.IsConcatenationToken() OrElse p.IsNotToken())
                If t.IsConcatenationToken() AndAlso afterOperand Then
                    hasConcatenation = True
                ElseIf IsArithmeticOperator(t) AndAlso afterOperand AndAlso i + 1 < list.Count Then
                    ops.Add(t)
                    operandStarts.Add(i + 1)
                End If
            End If
        Next
        If hasConcatenation Then Return TargetStringType

        Dim types As New List(Of String)
        For Each start As Integer In operandStarts
            Dim ot As String = OperandType(list, start)
            ' A sign makes a String a Double (Strict Off).
            If ot = TargetStringType AndAlso (list(start).IsSubtractionToken() OrElse list(start).IsAdditionToken()) Then ot = "double"
            types.Add(ot)
        Next
        If ops.Count = 0 Then Return types(0)
        ' An Object operand makes the operation late bound, its result an Object.
        If types.Contains(TargetObjectClass) Then Return TargetObjectClass

        Dim allOps As New List(Of Token)(ops)
        If allOps.Exists(Function(o) o.IsExponentiationToken()) Then Return "double"
        If allOps.Exists(Function(o) o.IsDivisionToken()) Then
            If types.TrueForAll(Function(x) x = "decimal") Then Return "decimal"
            Return "double"
        End If
        ' String + String joins; a String in other arithmetic is worked as a Double (Strict Off), as a Long by \.
        If allOps.TrueForAll(Function(o) o.IsAdditionToken()) AndAlso types.TrueForAll(Function(x) x = TargetStringType) Then Return TargetStringType
        If types.Contains(TargetStringType) AndAlso types.TrueForAll(Function(x) x = TargetStringType OrElse Array.IndexOf(NumericOrder, x) >= 0) Then
            Return If(allOps.Exists(Function(o) o.IsBackslashToken()), "long", "double")
        End If
        If allOps.Exists(Function(o) o.IsBackslashToken()) Then
            If types.Contains("long") OrElse types.Contains("ulong") Then Return "long"
            Return "int"
        End If
        Dim widest As Integer = -1
        For Each x As String In types
            Dim k As Integer = Array.IndexOf(NumericOrder, x)
            If k < 0 Then Return ""
            widest = Math.Max(widest, k)
        Next
        ' VB widens Byte and Short arithmetic to Integer.
        Return NumericOrder(Math.Max(widest, Array.IndexOf(NumericOrder, "int")))
    End Function

    ''' <summary>
    ''' The type of the operand starting at list(start); "" when it cannot be told.
    ''' </summary>
    Private Shared Function OperandType(ByVal list As List(Of Token), ByVal start As Integer) As String
        ' Unary signs and Not keep the type of their operand.
        Do While start < list.Count - 1 AndAlso (list(start).IsSubtractionToken() OrElse list(start).IsAdditionToken() OrElse list(start).IsNotToken())
            start += 1
        Loop
        If start >= list.Count Then Return ""
        Dim first As Token = list(start)
        Dim nextToken As Token = If(start + 1 < list.Count, list(start + 1), Nothing)

        ' An expression in parentheses has the type of what is inside them.
        If first.IsLeftParenToken() Then
            Dim depth As Integer = 0
            For j As Integer = start To list.Count - 1
                If list(j).IsLeftParenToken() Then depth += 1
                If list(j).IsRightParenToken() Then depth -= 1
                If depth = 0 Then Return ExpressionType(list.GetRange(start + 1, j - start - 1))
            Next
            Return ""
        End If

        If first.IsStringToken() Then Return TargetStringType
        If first.IsCharacterToken() Then Return "char"
        If first.IsIntegerToken() Then Return "int"
        If first.IsDecimalToken() Then Return "decimal"
        If first.IsFloatingPointToken() Then Return "double"
        If first.IsDateToken() Then Return "DateTime"
        If first.IsBooleanValueToken() Then Return TargetBooleanType

        ' New T(...): the type's text, with its (Of ...) list.
        If first.IsNewToken() Then
            Dim typeTokens As New ArrayList
            Dim d As Integer = 0
            For j As Integer = start + 1 To list.Count - 1
                Dim t As Token = list(j)
                If t.IsLeftParenToken() Then
                    If d = 0 AndAlso Not (j + 1 < list.Count AndAlso list(j + 1).IsOfToken()) Then Exit For
                    d += 1
                ElseIf t.IsRightParenToken() Then
                    d -= 1
                ElseIf d = 0 AndAlso (t.IsArrayStartToken() OrElse t.IsWithToken() OrElse t.IsFromToken()) Then
                    Exit For
                End If
                typeTokens.Add(t)
            Next
            Return JoinTokens(typeTokens).Trim()
        End If

        If first.IsConversionFunctionToken() Then
            Select Case CType(first, KeywordToken).Keyword.ToUpper()
                Case "CINT" : Return "int"
                Case "CSTR" : Return TargetStringType
                Case "CDBL" : Return "double"
                Case "CBOOL" : Return TargetBooleanType
                Case "CDATE" : Return "DateTime"
                Case "CDEC" : Return "decimal"
                Case "CLNG" : Return "long"
                Case "CSHORT" : Return "short"
                Case "CSNG" : Return "float"
                Case "CBYTE" : Return "byte"
                Case "CSBYTE" : Return "sbyte"
                Case "CCHAR" : Return "char"
                Case "CUINT" : Return "uint"
                Case "CULNG" : Return "ulong"
                Case "CUSHORT" : Return "ushort"
                Case "COBJ" : Return TargetObjectClass
            End Select
            Return ""
        End If

        ' A member of a type keyword: String.Format(...), Integer.Parse(...).
        If first.IsVBVariableTypeToken() AndAlso nextToken IsNot Nothing AndAlso nextToken.IsPeriodToken() AndAlso start + 2 < list.Count Then
            Dim typeDef As IIdentifierDefinition = CType(first, VBVariableTypeToken).Type()
            If typeDef Is Nothing Then Return ""
            Return MemberChainType(typeDef.SystemType(), list(start + 2).Value)
        End If

        If first.IsIdentifierReferenceToken() Then
            Dim idr As IdentifierReferenceToken = CType(first, IdentifierReferenceToken)
            If idr.Definition Is Nothing Then idr.ResolveIdentifier(True)
            Dim def As IIdentifierDefinition = Nothing
            If idr.LastTerm() IsNot Nothing Then def = idr.LastTerm().Definition
            If def Is Nothing Then def = idr.Definition
            ' A typed parameter of a lambda on the same line has no definition of its own.
            If def Is Nothing Then Return first.LambdaParameterType()
            Dim indexed As Boolean = nextToken IsNot Nothing AndAlso nextToken.IsLeftParenToken()
            ' A function's own name gives its return type; its arguments are variables.
            If def.IsRoutineNameToken() AndAlso def.LogicalLine IsNot Nothing AndAlso def.LogicalLine.IsRoutineLineAbstract() Then
                Return CType(def.LogicalLine, RoutineLineAbstract).ReturnTypeString
            End If
            ' A variable: its declared type with the array part, or the element type when indexed.
            Dim v As VariableConstantNameToken = TryCast(def, VariableConstantNameToken)
            If v IsNot Nothing AndAlso v.Definition IsNot Nothing Then
                Dim vcd As VariableConstantDefinition = v.Definition
                If indexed AndAlso vcd.ArrayDefinition IsNot Nothing AndAlso vcd.Type IsNot Nothing Then
                    Dim s As String = vcd.Type.ToTargetLanguage("")
                    If vcd.GenericTypeValues IsNot Nothing Then s &= vcd.GenericTypeValues.ToTargetLanguage("")
                    Return s
                End If
                Return vcd.TypeToTargetLanguage()
            End If
            If def.Type IsNot Nothing Then Return def.Type.ToTargetLanguage("")
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The C# type of a dotted member access on t ("Format", "Now.Year"): each name is looked up
    ''' as a method, property or field; "" when one is not found.
    ''' </summary>
    Private Shared Function MemberChainType(ByVal t As System.Type, ByVal names As String) As String
        If t Is Nothing OrElse names Is Nothing Then Return ""
        Dim flags As BindingFlags = BindingFlags.Public Or BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.IgnoreCase Or BindingFlags.FlattenHierarchy
        For Each name As String In Split(names, ".")
            Dim members() As MemberInfo = t.GetMember(name, flags)
            If members.Length = 0 Then Return ""
            Select Case members(0).MemberType
                Case MemberTypes.Method : t = CType(members(0), MethodInfo).ReturnType
                Case MemberTypes.Property : t = CType(members(0), PropertyInfo).PropertyType
                Case MemberTypes.Field : t = CType(members(0), FieldInfo).FieldType
                Case Else : Return ""
            End Select
        Next
        If t Is GetType(Void) Then Return ""
        Return ExternalType.InstanceFor(t).ToTargetLanguage("")
    End Function

    ''' <summary>
    ''' The tokens' C# text in order. Two tokens of one VB line are spaced as the VB text was;
    ''' other tokens are spaced as C# is written: no space inside parentheses and brackets, before
    ''' "," ";" "." ")" "]", between a name and its argument list "(", or after a unary sign; one
    ''' space elsewhere. Where the VB line was continued (" _"), the text breaks there too.
    ''' White-space tokens, if any, give their own spacing.
    ''' </summary>
    Public Shared Function JoinTokens(ByVal tokens As IList, Optional ByVal qualifier As String = "", Optional ByVal typeContext As Boolean = False) As String
        Dim sb As New StringBuilder
        Dim prevText As String = ""
        Dim prev As Token = Nothing
        Dim prevIsUnary As Boolean = False
        ' For each open parenthesis: what it opened (ParenGroup, TypeArgumentList, ArrayRank).
        Dim parens As New Stack(Of Integer)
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
            ' "With {" of an object initializer is written "{" in C#, and "New With {" (an
            ' anonymous type) gets no "()".
            Dim isInitializerWith As Boolean = IsLogical(t) AndAlso t.IsWithToken() AndAlso t.NextLogicalToken() IsNot Nothing AndAlso t.NextLogicalToken().IsArrayStartToken()
            If isInitializerWith AndAlso newState = 1 Then newState = 0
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
                If t.IsLeftParenToken() Then parens.Push(ParenGroup)
                If t.IsRightParenToken() AndAlso parens.Count > 0 Then parens.Pop()
                s = t.ToTargetLanguage(qualifier)
            ElseIf t.IsLeftParenToken() AndAlso t.NextLogicalToken() IsNot Nothing AndAlso t.NextLogicalToken().IsOfToken() Then
                parens.Push(TypeArgumentList)
                s = "<"
                genericBracket = True
            ElseIf t.IsOfToken() AndAlso parens.Count > 0 AndAlso parens.Peek() = TypeArgumentList Then
                Continue For
            ElseIf t.IsLeftParenToken() AndAlso IsArrayRankParen(t) AndAlso
                (typeContext OrElse parens.Contains(TypeArgumentList) OrElse (prev IsNot Nothing AndAlso prev.IsVBVariableTypeToken())) Then
                ' "()" or "(,)" after a type is its array rank: int[], int[,].
                parens.Push(ArrayRank)
                s = "["
                genericBracket = True
            ElseIf t.IsRightParenToken() AndAlso parens.Count > 0 AndAlso parens.Peek() <> ParenGroup Then
                s = If(parens.Pop() = ArrayRank, "]", ">")
                genericBracket = True
            Else
                If t.IsLeftParenToken() Then parens.Push(ParenGroup)
                If t.IsRightParenToken() AndAlso parens.Count > 0 Then parens.Pop()
                s = t.ToTargetLanguage(qualifier)
            End If
            If isInitializerWith Then s = ""
            ' ".Name = x" inside an object initializer's braces is "Name = x" in C#.
            If s = "." AndAlso IsMemberOfObjectInitializer(t) Then s = ""
            ' ".member" inside a With block refers to the With object (as LogicalLine writes it).
            If s = "." AndAlso IsLogical(t) AndAlso t.LogicalLine() IsNot Nothing AndAlso LogicalLine.StartsMemberOfWithObject(t) AndAlso t.LogicalLine().ContainingWithLine() IsNot Nothing Then s = t.LogicalLine().ContainingWithLine().WithObjectName() & s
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

    ''' <summary>
    ''' True for the "." that starts a member name right after "{" or "," in the braces of an
    ''' object initializer ("With {.Name = x, .Age = y}").
    ''' </summary>
    Private Shared Function IsMemberOfObjectInitializer(ByVal period As Token) As Boolean
        Dim p As Token = period.PrevLogicalToken()
        If p Is Nothing OrElse Not (p.IsArrayStartToken() OrElse p.IsCommaToken()) Then Return False
        Dim depth As Integer = 0
        While p IsNot Nothing
            If p.IsArrayEndToken() OrElse p.IsRightParenToken() Then
                depth += 1
            ElseIf p.IsArrayStartToken() OrElse p.IsLeftParenToken() Then
                If depth = 0 Then Return p.IsArrayStartToken() AndAlso p.PrevLogicalToken() IsNot Nothing AndAlso p.PrevLogicalToken().IsWithToken()
                depth -= 1
            End If
            p = p.PrevLogicalToken()
        End While
        Return False
    End Function

    Private Const ParenGroup As Integer = 0
    Private Const TypeArgumentList As Integer = 1
    Private Const ArrayRank As Integer = 2

    ' True for a "(" holding nothing but commas up to its ")": "()" or "(,)".
    Private Shared Function IsArrayRankParen(ByVal leftParen As Token) As Boolean
        Dim t As Token = leftParen.NextLogicalToken()
        While t IsNot Nothing AndAlso t.IsCommaToken()
            t = t.NextLogicalToken()
        End While
        Return t IsNot Nothing AndAlso t.IsRightParenToken()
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
