''' <summary>
''' One token of a logical line. A token knows where it stands (its line's token collection, its
''' index there, its column in the physical line, whether it is inside an attribute), can walk to
''' its logical neighbours, and writes itself in the target language. The many Is...Token
''' predicates let callers test the kind of a token without a type check; each token class
''' answers True to its own.
''' </summary>
Public MustInherit Class Token
    Inherits VBConverterObject

    ''' <summary>
    ''' The token collection of the line holding this token; Nothing while the token stands in no
    ''' line, and then LogicalLine, File and the neighbour walks return Nothing.
    ''' </summary>
    Private m_LogicalLineTokenCollection As LogicalLineTokenCollection
    ''' <summary>
    ''' Position in that collection, -1 until the token is placed. The neighbour walks return
    ''' Nothing while it is negative, and every index test in this class takes it to be the token's
    ''' real place in the collection.
    ''' </summary>
    Private m_LogicalLineIndex As Integer = -1
    ''' <summary>
    ''' Set for a token inside an attribute; ByRefArgumentPrefix writes no ref or out for such a
    ''' token.
    ''' </summary>
    Private m_IsInAttribute As Boolean
    Private m_PhysicalLinePos As Integer
    Private m_IsFirstTokenAfterContinuation As Boolean

#Region " Constructors "

    ''' <summary>
    ''' Leaves the token unplaced, index -1; SetPosition or the property setters place it later.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Takes the place of t: same collection, index, attribute state and column.
    ''' </summary>
    Protected Sub New(ByVal t As Token)
        MyBase.New()
        ' SetPosition reads t's members, so a Nothing t is checked here and simply leaves the
        ' token unplaced.
        If t Is Nothing Then Return
        SetPosition(t)
    End Sub

    ''' <summary>
    ''' Places the token directly; IsFirstTokenAfterContinuation stays False here, while SetPosition
    ''' copies it.
    ''' </summary>
    Protected Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal isInAttribute As Boolean, ByVal pos As Integer)
        MyBase.New()
        m_LogicalLineTokenCollection = logicalLineTokenCollection
        m_LogicalLineIndex = logicalLineIndex
        m_IsInAttribute = isInAttribute
        m_PhysicalLinePos = pos
    End Sub

    ''' <summary>
    ''' Copies the position of t, so this token can stand in t's place in the same line.
    ''' </summary>
    Public Sub SetPosition(ByVal t As Token)
        ' Only the position fields are copied; nothing here puts this token into the collection,
        ' which the caller must do (RemoveFromIdentifierReferenceTokens does it through Replace).
        m_LogicalLineTokenCollection = t.LogicalLineTokenCollection
        m_LogicalLineIndex = t.LogicalLineIndex
        m_IsInAttribute = t.IsInAttribute
        m_PhysicalLinePos = t.PhysicalLinePos
        ' Copying the continuation flag as well lets a replacement token keep the place where the
        ' target text breaks the line.
        m_IsFirstTokenAfterContinuation = t.IsFirstTokenAfterContinuation
    End Sub

#End Region

#Region " Position "

    Public Property LogicalLineTokenCollection() As LogicalLineTokenCollection
        Get
            Return m_LogicalLineTokenCollection
        End Get
        Set(ByVal Value As LogicalLineTokenCollection)
            ' Setting the collection or the index does not move the token; whoever sets them must
            ' keep LogicalLineIndex equal to the token's real place, as PrevLogicalToken,
            ' NextLogicalToken and RemoveFromIdentifierReferenceTokens read it.
            m_LogicalLineTokenCollection = Value
        End Set
    End Property

    Public Property LogicalLineIndex() As Integer
        Get
            Return m_LogicalLineIndex
        End Get
        Set(ByVal Value As Integer)
            m_LogicalLineIndex = Value
        End Set
    End Property

    Public Property IsInAttribute() As Boolean
        Get
            Return m_IsInAttribute
        End Get
        Set(ByVal Value As Boolean)
            m_IsInAttribute = Value
        End Set
    End Property

    ''' <summary>
    ''' Column of the token's first character in its physical line, 0-based.
    ''' </summary>
    Public Property PhysicalLinePos() As Integer
        Get
            Return m_PhysicalLinePos
        End Get
        Set(ByVal Value As Integer)
            m_PhysicalLinePos = Value
        End Set
    End Property

    ''' <summary>
    ''' True for the first token written after a " _" line continuation, so the target text can
    ''' break the line at the same place.
    ''' </summary>
    Public Property IsFirstTokenAfterContinuation() As Boolean
        Get
            Return m_IsFirstTokenAfterContinuation
        End Get
        Set(ByVal Value As Boolean)
            m_IsFirstTokenAfterContinuation = Value
        End Set
    End Property

    Public Function LogicalLine() As LogicalLine
        ' An unplaced token has no line; Project then falls back to CurrentProject, while File
        ' returns Nothing.
        If m_LogicalLineTokenCollection Is Nothing Then Return Nothing
        Return m_LogicalLineTokenCollection.LogicalLine
    End Function

    ''' <summary>
    ''' The project of the token's line; a token outside any line belongs to the project being
    ''' converted.
    ''' </summary>
    Public Function Project() As VBProjectFile
        Dim ll As LogicalLine = LogicalLine()
        If ll IsNot Nothing AndAlso ll.Project IsNot Nothing Then Return ll.Project
        Return CurrentProject
    End Function

    Public Function File() As VBFile
        Dim ll As LogicalLine = LogicalLine()
        If ll Is Nothing Then Return Nothing
        Return ll.File
    End Function

    ''' <summary>
    ''' The next token of the line that is not white space, a comment or a line continuation;
    ''' Nothing at the end of the line.
    ''' </summary>
    Public Function NextLogicalToken() As Token
        ' Scans forward from the next index and skips the tokens TokenCollection.IsLogical
        ' rejects; the scan stops at the collection's end, so it never crosses into another line.
        ' For "a ' note" seen from a there is no next logical token, and the result is Nothing.
        If m_LogicalLineTokenCollection Is Nothing OrElse m_LogicalLineIndex < 0 Then Return Nothing
        Dim i As Integer = m_LogicalLineIndex + 1
        Dim n As Integer = m_LogicalLineTokenCollection.ContentsCount
        While i < n
            Dim t As Token = m_LogicalLineTokenCollection.Token(i)
            If TokenCollection.IsLogical(t) Then Return t
            i += 1
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' The previous logical token of the line; Nothing at its start.
    ''' </summary>
    Public Function PrevLogicalToken() As Token
        If m_LogicalLineTokenCollection Is Nothing OrElse m_LogicalLineIndex < 0 Then Return Nothing
        ' Math.Min keeps the start inside the collection when the index is at or past its end:
        ' index 7 in a 5-token collection starts the backward scan at 4, while index 3 starts it
        ' at 2.
        Dim i As Integer = Math.Min(m_LogicalLineIndex, m_LogicalLineTokenCollection.ContentsCount) - 1
        While i >= 0
            Dim t As Token = m_LogicalLineTokenCollection.Token(i)
            If TokenCollection.IsLogical(t) Then Return t
            i -= 1
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Takes this token out of its line's identifier references, as when it turns out to be the
    ''' name a declaration defines rather than a use of one.
    ''' </summary>
    Public Sub RemoveFromIdentifierReferenceTokens()
        ' A line's identifier references are its tokens that are references, so a plain name
        ' takes this token's place in the line.
        If Not IsIdentifierReferenceToken() Then Return
        Dim tc As LogicalLineTokenCollection = LogicalLineTokenCollection
        ' A negative or out-of-range index means the token cannot be where it says it is, so
        ' nothing is replaced.
        If tc Is Nothing OrElse LogicalLineIndex < 0 OrElse LogicalLineIndex >= tc.ContentsCount Then Return
        ' Keeps some other token that now holds this index from being replaced.
        If tc.Token(LogicalLineIndex) IsNot Me Then Return
        ' A plain IdentifierToken made from this one takes its slot at the same index.
        tc.Replace(LogicalLineIndex, New IdentifierToken(Me))
    End Sub

    ''' <summary>
    ''' True when this token is (part of) an argument passed to a routine call: refn is then the
    ''' 1-based number of the argument and rtn the identifier of the routine called.
    ''' </summary>
    Public Function IsArgumentInCallingRoutine(ByRef refn As Integer, ByRef rtn As IdentifierReferenceToken) As Boolean
        refn = 0
        rtn = Nothing
        ' Walks back from the token: ")" raises depth, "(" lowers it, and a comma at depth 0
        ' separates the arguments before this one. Example "Foo(a, Bar(b), c)" seen from c: the
        ' comma gives argument 2, ")" takes depth to 1, Bar's "(" brings it back to 0, the next
        ' comma gives argument 3, then the "(" at depth 0 has Foo before it: refn 3, rtn Foo.
        Dim depth As Integer = 0
        Dim argNbr As Integer = 1
        Dim t As Token = PrevLogicalToken()
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then
                    Dim p As Token = t.PrevLogicalToken
                    If p IsNot Nothing AndAlso p.IsIdentifierReferenceToken Then
                        refn = argNbr
                        rtn = CType(p, IdentifierReferenceToken)
                        Return True
                    End If
                    ' A "(" at depth 0 without an identifier reference before it, such as a
                    ' grouping "(a + b)", ends the search: the token is not an argument.
                    Return False
                End If
                depth -= 1
            ElseIf t.IsCommaToken AndAlso depth = 0 Then
                argNbr += 1
            End If
            t = t.PrevLogicalToken
        End While
        ' The start of the line was reached without leaving any parentheses.
        Return False
    End Function

    ''' <summary>
    ''' The CType, DirectCast or TryCast whose type argument (after its comma) holds this token;
    ''' Nothing elsewhere. C# writes the type in front of the expression, so the tokens of the
    ''' type argument write nothing in their place and the cast writes them.
    ''' </summary>
    Public Function CastOfTypeArgument() As ConversionFunctionToken
        ' Same backward walk as IsArgumentInCallingRoutine; sawComma records a comma at depth 0
        ' between the token and the "(" reached. "CType(x, Integer)" seen from Integer: the comma,
        ' x, then the "(" after CType, so the cast is returned. Seen from x there is no comma
        ' before the "(", so x is the expression, not the type: Nothing.
        Dim depth As Integer = 0
        Dim sawComma As Boolean = False
        Dim t As Token = PrevLogicalToken()
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then
                    Dim k As Token = t.PrevLogicalToken
                    ' In "CType(f(a, b), T)" seen from b, the comma inside f( is met first, but
                    ' the "(" after f clears sawComma, so the "(" after CType finds none and b is
                    ' no type. In "CType(o, List(Of T))" seen from T, the "(" after List passes
                    ' with sawComma still False, and the comma after o then sets it, so the cast
                    ' is found.
                    If k IsNot Nothing AndAlso k.IsConversionFunctionToken AndAlso CType(k, ConversionFunctionToken).IsCast Then
                        If sawComma Then Return CType(k, ConversionFunctionToken)
                        Return Nothing
                    End If
                    ' The parenthesis of a generic or array type inside the argument, or of a
                    ' call: look further out.
                    sawComma = False
                Else
                    depth -= 1
                End If
            ElseIf depth = 0 AndAlso t.IsCommaToken Then
                sawComma = True
            End If
            t = t.PrevLogicalToken
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' A count rather than a flag: each True raises it and each False lowers it, never below 0, so
    ''' a nested writer that clears it leaves an outer writer's True standing; two Trues followed by
    ''' one False still read True. ThreadStatic gives each thread its own count, starting at 0.
    ''' </summary>
    <ThreadStatic()> Private Shared m_WritingCastType As Integer

    ''' <summary>
    ''' True while a cast writes its type argument, so the argument's tokens write themselves.
    ''' </summary>
    Public Shared Property WritingCastType() As Boolean
        Get
            Return m_WritingCastType > 0
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                m_WritingCastType += 1
            ElseIf m_WritingCastType > 0 Then
                m_WritingCastType -= 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' True when this token belongs to a cast's type argument and is not being written by the
    ''' cast itself.
    ''' </summary>
    Public Function IsInCastTypeArgument() As Boolean
        ' While a cast or LambdaParameterTypeText writes the type tokens, those tokens must write
        ' their own text, so the whole test is off.
        If WritingCastType Then Return False
        ' The return type a multi-line lambda's header ends in, "Function(x As Integer) As Integer", writes nothing either.
        Dim ll As LogicalLine = LogicalLine()
        Dim returnAs As Token = If(ll Is Nothing, Nothing, ll.LambdaReturnTypeAs())
        ' In a line that opens a multi-line lambda, the As of the return type and every token
        ' after it are skipped; the index comparison selects them.
        If returnAs IsNot Nothing AndAlso LogicalLineIndex >= returnAs.LogicalLineIndex AndAlso ll.OpensMultiLineLambda() Then Return True
        ' Otherwise the token is skipped when it belongs to a cast's type argument or to a lambda
        ' parameter's type.
        Return CastOfTypeArgument() IsNot Nothing OrElse IsInLambdaParameterType()
    End Function

    ''' <summary>
    ''' True for "As Type" of a lambda parameter, "Function(x As Integer) ...": the type is
    ''' written in front of the parameter's name, "(int x) =>" (LambdaParameterTypeText), so these
    ''' tokens write nothing where they stand (and IsInCastTypeArgument is True for them, so every
    ''' writer skips them alike). The list's "," and ")" are no part of a type.
    ''' </summary>
    Public Function IsInLambdaParameterType() As Boolean
        Dim lp As LeftParenToken = EnclosingLambdaParameterList()
        If lp Is Nothing Then Return False
        Dim inType As Boolean = False
        Dim depth As Integer = 0
        ' The walk starts after the list's "(" and goes forward until it meets this token.
        Dim t As Token = lp.NextLogicalToken
        While t IsNot Nothing
            ' inType turns on at an As at depth 0 and off at a comma at depth 0; a comma or As
            ' inside a type's "(Of ...)" sits at depth 1 and changes nothing. For "Function(x As
            ' Integer, y)": x comes before any As (False), Integer after it (True), and y after
            ' the comma (False).
            If depth = 0 AndAlso t.IsCommaToken Then
                inType = False
            ElseIf depth = 0 AndAlso t.IsAsToken Then
                inType = True
            End If
            ' The token is judged before its own parenthesis changes depth, so the "(" of "(Of T)"
            ' in a type counts as part of the type, while a comma at depth 0 is excluded.
            If t Is Me Then Return inType AndAlso Not (depth = 0 AndAlso t.IsCommaToken)
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                depth -= 1
            End If
            t = t.NextLogicalToken
        End While
        ' Reached when the token does not follow the list's "(" in this line.
        Return False
    End Function

    ''' <summary>
    ''' The parameter list "(" of the lambda whose parameter list holds this token (its closing
    ''' ")" excluded); Nothing when the token is not in one.
    ''' </summary>
    Private Function EnclosingLambdaParameterList() As LeftParenToken
        Dim depth As Integer = 0
        ' Walking back from a ")" meets its own "(" first; starting at depth 1 passes that "(", so
        ' the lambda list's closing ")" finds no list of its own.
        If IsRightParenToken() Then depth = 1
        Dim t As Token = PrevLogicalToken()
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then
                    Dim k As Token = t.PrevLogicalToken
                    ' A lambda's Function or Sub before a "(" at depth 0 marks the list. Any other
                    ' "(" at depth 0, as in "Function(x As List(Of Integer))" seen from Integer,
                    ' is passed without changing depth, and the walk goes on to the "(" after
                    ' Function.
                    If k IsNot Nothing AndAlso ((k.IsFunctionToken AndAlso CType(k, FunctionToken).IsLambda) OrElse (k.IsSubToken AndAlso CType(k, SubToken).IsLambda)) Then Return CType(t, LeftParenToken)
                    ' "(Of T)" of a parameter's type: go on outwards.
                Else
                    depth -= 1
                End If
            End If
            t = t.PrevLogicalToken
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' For the name of a typed lambda parameter ("x" of "Function(x As Integer)"): its C# type
    ''' followed by a space, "int ", written in front of the name; "" for any other token.
    ''' </summary>
    Public Function LambdaParameterTypeText() As String
        ' Only a name followed by an As inside a lambda parameter list qualifies; a name that lies
        ' in a cast's type argument writes nothing where it stands, so it gets no type either.
        Dim n As Token = NextLogicalToken()
        If n Is Nothing OrElse Not n.IsAsToken OrElse IsInCastTypeArgument() Then Return ""
        If Not n.IsInLambdaParameterType() Then Return ""
        Dim l As New ArrayList
        Dim depth As Integer = 0
        Dim t As Token = n.NextLogicalToken
        While t IsNot Nothing
            ' The type is every token after As up to the comma or ")" at depth 0 that ends the
            ' parameter; "As Dictionary(Of String, Integer)" keeps its inner comma, which is at
            ' depth 1.
            If depth = 0 AndAlso (t.IsCommaToken OrElse t.IsRightParenToken) Then Exit While
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                depth -= 1
            End If
            l.Add(t)
            t = t.NextLogicalToken
        End While
        ' An As with nothing after it gives no type.
        If l.Count = 0 Then Return ""
        ' Raising WritingCastType makes IsInCastTypeArgument False for the collected tokens, so
        ' they write their own text while being joined; Finally lowers the count again even when
        ' joining throws.
        WritingCastType = True
        Try
            Return TokenCollection.JoinTokens(l, "").Trim & " "
        Finally
            WritingCastType = False
        End Try
    End Function

    ''' <summary>
    ''' For a name used in the body of a lambda of this line, or of a multi-line lambda this line
    ''' is in, that gives it a type ("x" in "Function(x As Integer) x * x"): that parameter's C#
    ''' type ("object" for "x" in "Dim f = Function(x) x * x"); "" otherwise (the
    ''' innermost such lambda before the name decides).
    ''' </summary>
    Public Function LambdaParameterType() As String
        Try
            ' Only a reference that does not follow a period can name a parameter; the x in "o.x"
            ' is a member.
            If Not IsIdentifierReferenceToken() Then Return ""
            Dim p As Token = PrevLogicalToken()
            If p IsNot Nothing AndAlso p.IsPeriodToken Then Return ""
            Dim k As Token = Me
            Dim ll As LogicalLine = LogicalLine()
            ' Walks back from the token itself, so the first lambda keyword met is the innermost
            ' one before it.
            While k IsNot Nothing
                If (k.IsFunctionToken AndAlso CType(k, FunctionToken).IsLambda) OrElse (k.IsSubToken AndAlso CType(k, SubToken).IsLambda) Then
                    ' The parameter list is the "(" after the keyword. When the list is in the
                    ' same line, its ")" must come before this token, so a name inside the list is
                    ' not taken as a use of the parameter. On an earlier line, the one opening the
                    ' multi-line lambda, any position counts.
                    Dim rp As RightParenToken = CType(k.NextLogicalToken, LeftParenToken).MatchingRightParenToken()
                    If rp IsNot Nothing AndAlso (ll IsNot LogicalLine() OrElse rp.LogicalLineIndex < LogicalLineIndex) Then
                        Dim t As Token = k.NextLogicalToken.NextLogicalToken
                        While t IsNot Nothing AndAlso t IsNot rp
                            ' Names are compared without regard to case, as in VB. A typed
                            ' parameter gives the text LambdaParameterTypeText writes, trimmed:
                            ' for x in "Function(x As Integer) x * x" that is "int".
                            If String.Compare(t.Value, Value, True) = 0 AndAlso t.NextLogicalToken IsNot Nothing AndAlso t.NextLogicalToken.IsAsToken Then
                                Return t.LambdaParameterTypeText().Trim
                            End If
                            ' One with no type, of a lambda that gives a declared variable its type (Dim f = Function(x) ...), is an Object.
                            If String.Compare(t.Value, Value, True) = 0 AndAlso (t.NextLogicalToken Is rp OrElse t.NextLogicalToken.IsCommaToken) AndAlso k.PrevLogicalToken IsNot Nothing AndAlso
                                k.PrevLogicalToken.IsEqualsToken AndAlso k.PrevLogicalToken.PrevLogicalToken IsNot Nothing AndAlso k.PrevLogicalToken.PrevLogicalToken.IsVariableConstantNameToken Then Return TargetObjectClass
                            ' A matching name outside those two cases does not end the search; the
                            ' scan and then the outward walk go on.
                            t = t.NextLogicalToken
                        End While
                    End If
                End If
                k = k.PrevLogicalToken
                ' In the body of a multi-line lambda: on to the line that opens it.
                If k Is Nothing AndAlso ll IsNot Nothing Then
                    ' The walk resumes from the last logical token of that line, so the opening
                    ' line's lambdas are also searched right to left; when the line is in no
                    ' multi-line lambda, k stays Nothing and the walk ends.
                    ll = ll.ContainingMultiLineLambdaLine()
                    If ll IsNot Nothing Then k = ll.LastLogicalToken()
                End If
            End While
            ' No lambda parameter of that name was found.
            Return ""
        Catch ex As Exception
            ' Any exception during the walk also gives "".
            Return ""
        End Try
    End Function

#End Region

#Region " Operands "

    ''' <summary>
    ''' The first token of the operand that ends just before op (a literal, a name with its
    ''' call or index parentheses and member accesses, or a parenthesized expression).
    ''' </summary>
    Public Shared Function OperandStartBefore(ByVal op As Token) As Token
        ' Starts at the token just before op and grows leftward. For "a.b(1) + c" seen from "+":
        ' the ")" leads to its "(" and the name b, and the period then leads to a, which is the
        ' start. For "(x + y) * z" seen from "*": the "(" with nothing before it is the start.
        Dim t As Token = op.PrevLogicalToken
        If t Is Nothing Then Return Nothing
        Dim start As Token = t
        Do
            If t.IsRightParenToken Then
                Dim lp As LeftParenToken = CType(t, RightParenToken).MatchingLeftParenToken()
                ' An unmatched ")" ends the operand at what was found so far.
                If lp Is Nothing Then Return start
                start = lp
                Dim b As Token = lp.PrevLogicalToken
                ' f(x), a(1), CInt(x): the name belongs to the operand.
                If b IsNot Nothing AndAlso (b.IsIdentifierToken OrElse b.IsConversionFunctionToken OrElse b.IsGetTypeToken) Then
                    start = b
                    t = b
                Else
                    t = lp
                End If
            Else
                start = t
            End If
            ' x.y, f().z: the member access continues to the left.
            Dim p As Token = t.PrevLogicalToken
            ' A period with a token before it extends the operand, and the loop treats that token
            ' as the new right end, so "f().g(1).h" is taken whole.
            If p IsNot Nothing AndAlso p.IsPeriodToken AndAlso p.PrevLogicalToken IsNot Nothing Then
                t = p.PrevLogicalToken
                Continue Do
            End If
            Exit Do
        Loop
        Return start
    End Function

    ''' <summary>
    ''' The last token of the operand that starts just after op (a sign is part of it).
    ''' </summary>
    Public Shared Function OperandEndAfter(ByVal op As Token) As Token
        ' Leading signs are passed over, so in "a ^ -b" the operand ends at b; an operator
        ' followed only by signs gives Nothing.
        Dim t As Token = op.NextLogicalToken
        While t IsNot Nothing AndAlso (t.IsSubtractionToken OrElse t.IsAdditionToken)
            t = t.NextLogicalToken
        End While
        If t Is Nothing Then Return Nothing
        Dim last As Token = t
        Do
            ' A parenthesized operand ends at its matching ")"; an unmatched "(" ends the search
            ' at the last token found.
            If t.IsLeftParenToken Then
                Dim rp As RightParenToken = CType(t, LeftParenToken).MatchingRightParenToken()
                If rp Is Nothing Then Return last
                last = rp
            Else
                last = t
                Dim n0 As Token = t.NextLogicalToken
                ' A name, conversion or GetType followed by "(" takes its argument list with it:
                ' "CInt(x)" ends at its ")".
                If n0 IsNot Nothing AndAlso n0.IsLeftParenToken AndAlso (t.IsIdentifierToken OrElse t.IsConversionFunctionToken OrElse t.IsGetTypeToken) Then
                    Dim rp As RightParenToken = CType(n0, LeftParenToken).MatchingRightParenToken()
                    If rp IsNot Nothing Then last = rp
                End If
            End If
            Dim n As Token = last.NextLogicalToken
            ' Member access continues to the right: after "^", "-a.b(2)" ends at the ")" after 2.
            If n IsNot Nothing AndAlso n.IsPeriodToken AndAlso n.NextLogicalToken IsNot Nothing Then
                t = n.NextLogicalToken
                Continue Do
            End If
            Exit Do
        Loop
        Return last
    End Function

    ''' <summary>
    ''' The tokens of class T in this token's line.
    ''' </summary>
    Private Function LineTokensOf(Of T As Token)() As List(Of T)
        ' TryCast also keeps subclasses of T, so asking for MathematicalOperatorToken returns
        ' exponentiations and backslashes as well (TargetPrefix and TargetSuffix test for those).
        ' The list is in line order.
        Dim l As New List(Of T)
        Dim tc As LogicalLineTokenCollection = m_LogicalLineTokenCollection
        If tc Is Nothing Then Return l
        For i As Integer = 0 To tc.ContentsCount - 1
            Dim x As T = TryCast(tc.Token(i), T)
            If x IsNot Nothing Then l.Add(x)
        Next
        Return l
    End Function

    ''' <summary>
    ''' The exponentiations of this token's line that C# writes as Math.Pow calls (not those
    ''' worked late-bound).
    ''' </summary>
    Private Function PowerOperators() As List(Of ExponentiationToken)
        Dim l As New List(Of ExponentiationToken)
        Dim tc As LogicalLineTokenCollection = m_LogicalLineTokenCollection
        If tc Is Nothing Then Return l
        For i As Integer = 0 To tc.ContentsCount - 1
            Dim t As Token = tc.Token(i)
            ' Late-bound ones, whose operation kind is TargetObjectClass, are left out.
            ' TargetPrefix and TargetSuffix both take their Math.Pow operators from this one list,
            ' so each "Math.Pow(" written gets its ")".
            If t IsNot Nothing AndAlso t.IsExponentiationToken AndAlso CType(t, ExponentiationToken).ConvertToMathPow() AndAlso CType(t, ExponentiationToken).VBOperationKind() <> TargetObjectClass Then l.Add(CType(t, ExponentiationToken))
        Next
        Return l
    End Function

    ''' <summary>
    ''' Text written in front of this token: "Math.Pow(" once for each exponentiation whose left
    ''' operand starts here (a ^ b ^ c gives two). An exponentiation's left operand that is
    ''' itself an exponentiation starts where that one's does.
    ''' </summary>
    Public Function TargetPrefix() As String
        Dim s As String = ""
        ' White space and comments get no prefix, so the added text stands right against the
        ' operand.
        If Not IsLogical() Then Return s
        ' ref or out and a lambda parameter's type are written first, in front of any operator
        ' prefix added below.
        s = ByRefArgumentPrefix() & LambdaParameterTypeText()
        For Each c As ConcatenationToken In LineTokensOf(Of ConcatenationToken)()
            Dim f As Token = c.LeftOperandFirst()
            ' At the first operand of a concatenation chain: unless the chain starts with a
            ' string, a leading "" + makes C# join text rather than add numbers ("1 & 2" becomes
            ' "" + 1 + 2, which is "12"). An operand holding a top-level + is grouped, because VB
            ' "a + b & c" adds first: it becomes "" + (a + b) + c, and TargetSuffix closes the
            ' group after the operand.
            If f Is Me AndAlso c.IsChainStart Then
                If Not c.ChainStartsWithString Then s &= """"" + "
                If ConcatenationToken.HasTopLevelAddition(f, c.PrevLogicalToken) Then s &= "("
            End If
            ' The right operand of an & gets "(" in the same way when it holds a top-level +: "x &
            ' a + b" becomes x + (a + b).
            If c.NextLogicalToken Is Me AndAlso ConcatenationToken.HasTopLevelAddition(Me, c.RightOperandLast) Then s &= "("
        Next
        For Each lk As LikeToken In LineTokensOf(Of LikeToken)()
            ' Like's call text wraps the whole comparison: CallStart goes before its left operand
            ' here, and CallEnd goes after its right operand in TargetSuffix.
            If OperandStartBefore(lk) Is Me Then s &= LikeToken.CallStart
        Next
        For Each ct As ComparisonOperatorToken In LineTokensOf(Of ComparisonOperatorToken)()
            ' A comparison's OrderingPrefix goes before its left operand; TargetSuffix adds the
            ' OrderingSuffix only for string ordering and object comparisons.
            If OperandStartBefore(ct) Is Me Then s &= ct.OrderingPrefix()
            ' For the token directly before a comparison whose IsStringNothingTest holds, the
            ' string type's IsNullOrEmpty( is written, with "!" in front for <>.
            If ct.PrevLogicalToken Is Me AndAlso ct.IsStringNothingTest() Then
                If ct.IsNotEqualsToken Then s &= "!"
                s &= TargetStringType & ".IsNullOrEmpty("
            End If
        Next
        ' Operations that VB makes numeric or late-bound; the one enclosing the others goes first.
        Dim adds As New List(Of KeyValuePair(Of Integer, String))
        ' Each operator's OperandPrefix gives what goes in front of an operand starting at this
        ' token, and through endsAt the token that operand ends at.
        For Each a As MathematicalOperatorToken In LineTokensOf(Of MathematicalOperatorToken)()
            Dim endsAt As Token = Nothing
            Dim p As String = a.OperandPrefix(Me, endsAt)
            ' A ^'s own conversion of its left operand goes inside its Math.Pow( (below).
            If p <> "" AndAlso Not (a.IsExponentiationToken AndAlso endsAt Is a.PrevLogicalToken) Then adds.Add(New KeyValuePair(Of Integer, String)(If(endsAt Is Nothing, Integer.MaxValue, endsAt.LogicalLineIndex), p))
        Next
        ' Sorting by end index, largest first, puts the widest operand outside: prefixes for
        ' operands ending at indexes 9 and 4 are written 9's first, then 4's. A Nothing end counts
        ' as the largest.
        adds.Sort(Function(x, y) y.Key.CompareTo(x.Key))
        For Each kv As KeyValuePair(Of Integer, String) In adds
            s &= kv.Value
        Next
        For Each b As BackslashToken In LineTokensOf(Of BackslashToken)()
            ' An integer division with a non-integral operand wraps each side in Convert.ToInt64(:
            ' the opening goes at the bound left operand's first token and at the token right
            ' after the \, and TargetSuffix writes the closings.
            If b.HasNonIntegralOperand Then
                If b.BoundLeftOperandFirst() Is Me Then s &= "Convert.ToInt64("
                If b.NextLogicalToken Is Me Then s &= "Convert.ToInt64("
            End If
        Next
        For Each m As MathematicalOperatorToken In LineTokensOf(Of MathematicalOperatorToken)()
            ' An operator's right operand that needs grouping gets "(" here.
            If m.NextLogicalToken Is Me AndAlso m.RightOperandNeedsGrouping() Then s &= "("
        Next
        For Each op As ExponentiationToken In PowerOperators()
            ' In a chain the start is walked back past each ^ before it: in "a ^ b ^ c" both
            ' operators start at a, so a gets "Math.Pow(Math.Pow(", and TargetSuffix closes one
            ' after b and one after c.
            Dim st As Token = OperandStartBefore(op)
            ' Left-associative: (a ^ b) ^ c.
            Dim p As Token = If(st Is Nothing, Nothing, st.PrevLogicalToken)
            While st IsNot Nothing AndAlso p IsNot Nothing AndAlso p.IsExponentiationToken
                st = OperandStartBefore(p)
                p = If(st Is Nothing, Nothing, st.PrevLogicalToken)
            End While
            If st Is Me Then s &= "Math.Pow("
        Next
        For Each op As ExponentiationToken In PowerOperators()
            ' endsAt being the token just before the ^ marks its conversion of its own left
            ' operand; that one is added here, after every Math.Pow(, and any other prefix from a
            ' ^ was added with the others above.
            Dim endsAt As Token = Nothing
            Dim p As String = op.OperandPrefix(Me, endsAt)
            If endsAt Is op.PrevLogicalToken Then s &= p
        Next
        Return s
    End Function

    ''' <summary>
    ''' "ref " (or "out ") in front of a variable passed on its own to a ByRef parameter, as C#
    ''' requires at the call; "" otherwise.
    ''' </summary>
    Private Function ByRefArgumentPrefix() As String
        Try
            ' Only a variable standing alone as an argument, between "(" or "," and ")" or ",",
            ' gets ref; neither token of "f(a.b)" nor any of "f(x + 1)" does. A token inside an
            ' attribute gets none.
            If Not IsIdentifierReferenceToken() OrElse IsInAttribute Then Return ""
            Dim p As Token = PrevLogicalToken()
            Dim n As Token = NextLogicalToken()
            If p Is Nothing OrElse Not (p.IsLeftParenToken OrElse p.IsCommaToken) Then Return ""
            If n Is Nothing OrElse Not (n.IsRightParenToken OrElse n.IsCommaToken) Then Return ""
            Dim def As IIdentifierDefinition = CType(Me, IdentifierReferenceToken).Definition
            ' The definition must be a variable; a constant or any other kind of name gets
            ' nothing.
            If def Is Nothing OrElse Not TypeOf def Is VariableConstantNameToken OrElse CType(def, Token).IsConstantNameToken Then Return ""
            Dim refn As Integer
            Dim rtn As IdentifierReferenceToken = Nothing
            If Not IsArgumentInCallingRoutine(refn, rtn) OrElse rtn Is Nothing OrElse rtn.Definition Is Nothing Then Return ""
            ' A framework method is read through reflection: a ByRef parameter type gives ref, and
            ' one marked out gives out. In "Integer.TryParse(s, n)", n is argument 2 of 2, and its
            ' parameter gives "out ".
            Dim emi As ExternalMemberInfo = TryCast(rtn.Definition, ExternalMemberInfo)
            If emi IsNot Nothing Then
                Dim pi As System.Reflection.ParameterInfo = ExternalParameter(emi, rtn.CallingArgumentsCount, refn)
                If pi Is Nothing OrElse Not pi.ParameterType.IsByRef Then Return ""
                If pi.IsOut Then Return "out "
                Return TargetByRef & " "
            End If
            ' A definition that is not a method has no parameters to check.
            If Not rtn.Definition.IsMethod Then Return ""
            Dim args As ArgumentDefinitionCollection = rtn.Definition.Arguments
            ' An argument past the last declared one gets nothing.
            If args Is Nothing OrElse refn > args.ContentsCount Then Return ""
            Dim ad As ArgumentDefinition = TryCast(args.Contents(refn - 1), ArgumentDefinition)
            ' Arguments are counted from 1, hence refn - 1.
            If ad IsNot Nothing AndAlso ad.IsByRef Then Return TargetByRef & " "
        Catch ex As Exception
        End Try
        ' Any exception while resolving also gives no prefix.
        Return ""
    End Function

    ''' <summary>
    ''' Parameter number refn (1-based) of the overload of emi's method that takes count
    ''' arguments, else of one whose parameters after count are optional.
    ''' </summary>
    Protected Shared Function ExternalParameter(ByVal emi As ExternalMemberInfo, ByVal count As Integer, ByVal refn As Integer) As System.Reflection.ParameterInfo
        ' Without a member or its declaring type there are no overloads to search.
        Dim mi As System.Reflection.MemberInfo = emi.MemberInfo
        If mi Is Nothing OrElse mi.DeclaringType Is Nothing Then Return Nothing
        Dim fallback As System.Reflection.ParameterInfo = Nothing
        ' All public static and instance members of that name are looked at; without
        ' FlattenHierarchy, inherited public instance members are included but inherited static
        ' ones are not. Only methods and constructors (MethodBase) are kept.
        For Each m As System.Reflection.MemberInfo In mi.DeclaringType.GetMember(mi.Name, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Instance)
            Dim mb As System.Reflection.MethodBase = TryCast(m, System.Reflection.MethodBase)
            If mb Is Nothing Then Continue For
            Dim ps As System.Reflection.ParameterInfo() = mb.GetParameters()
            ' An overload with exactly count parameters wins at once. Otherwise the first overload
            ' with more parameters, whose parameter right after the count-th is optional, is kept:
            ' for two arguments, (a, b, Optional c) is used when no (a, b) exists.
            If ps.Length = count AndAlso refn <= ps.Length Then Return ps(refn - 1)
            If ps.Length > count AndAlso ps(count).IsOptional AndAlso refn <= count AndAlso fallback Is Nothing Then fallback = ps(refn - 1)
        Next
        ' Nothing when neither kind of overload exists.
        Return fallback
    End Function

    ''' <summary>
    ''' Text written after this token: ")" for each exponentiation whose right operand ends here.
    ''' </summary>
    Public Function TargetSuffix() As String
        Dim s As String = ""
        ' The closings here answer the openings of TargetPrefix; white space and comments get
        ' none.
        If Not IsLogical() Then Return s
        For Each op As ExponentiationToken In PowerOperators()
            ' Each Math.Pow( closes after its right operand; in "a ^ b ^ c", b gets one ")" and c
            ' gets one.
            If OperandEndAfter(op) Is Me Then s &= ")"
        Next
        For Each a As MathematicalOperatorToken In LineTokensOf(Of MathematicalOperatorToken)()
            ' Each operator's own closing text for an operand that ends here.
            s &= a.OperandSuffix(Me)
        Next
        For Each m As MathematicalOperatorToken In LineTokensOf(Of MathematicalOperatorToken)()
            Dim g As Boolean
            ' For \ and Mod, a ")" goes after the bound right operand when BoundRightOperandLast
            ' reports it grouped.
            If (m.IsBackslashToken OrElse m.IsModulusToken) AndAlso m.BoundRightOperandLast(g) Is Me AndAlso g Then s &= ")"
        Next
        For Each b As BackslashToken In LineTokensOf(Of BackslashToken)()
            If b.HasNonIntegralOperand Then
                ' Closes the left Convert.ToInt64( just before the \, and the right one after the
                ' bound right operand.
                If b.PrevLogicalToken Is Me Then s &= ")"
                Dim g As Boolean
                If b.BoundRightOperandLast(g) Is Me Then s &= ")"
            End If
        Next
        For Each lk As LikeToken In LineTokensOf(Of LikeToken)()
            If OperandEndAfter(lk) Is Me Then s &= LikeToken.CallEnd
        Next
        For Each ct As ComparisonOperatorToken In LineTokensOf(Of ComparisonOperatorToken)()
            ' Only string ordering and object comparisons get the closing OrderingSuffix.
            If OperandEndAfter(ct) Is Me AndAlso (ct.IsStringOrdering() OrElse ct.IsObjectComparison()) Then s &= ct.OrderingSuffix()
        Next
        If IsRightParenToken() Then
            Dim lp As LeftParenToken = CType(Me, RightParenToken).MatchingLeftParenToken()
            ' A conversion whose NegatesBoolean is True gets one more ")" after the ")" of its
            ' argument list.
            If lp IsNot Nothing AndAlso lp.PrevLogicalToken IsNot Nothing AndAlso lp.PrevLogicalToken.IsConversionFunctionToken AndAlso
               CType(lp.PrevLogicalToken, ConversionFunctionToken).NegatesBoolean() Then s &= ")"
        End If
        For Each tt As TypeOfToken In LineTokensOf(Of TypeOfToken)()
            ' A TypeOf that needs parentheses closes them after its last type token.
            If tt.NeedsParentheses AndAlso tt.LastTypeToken Is Me Then s &= ")"
        Next
        For Each c As ConcatenationToken In LineTokensOf(Of ConcatenationToken)()
            ' Closes the groups TargetPrefix opens around a concatenation operand that holds a
            ' top-level +: after the right operand, and, for the start of a chain, after the first
            ' operand, which ends just before the first &.
            If c.RightOperandLast Is Me AndAlso ConcatenationToken.HasTopLevelAddition(c.NextLogicalToken, Me) Then s &= ")"
            If c.PrevLogicalToken Is Me AndAlso c.IsChainStart AndAlso ConcatenationToken.HasTopLevelAddition(c.LeftOperandFirst, Me) Then s &= ")"
        Next
        Return s
    End Function

#End Region

#Region " Value and target text "

    ''' <summary>
    ''' The token's Visual Basic text.
    ''' </summary>
    Public Overridable Property Value() As String
        Get
            ' The base token has no text; token classes override Value, and this setter ignores
            ' what it is given.
            Return ""
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' By default the C# text is the VB text; keywords such as Then, Throw and SyncLock
        ' override this.
        Return Value
    End Function

    Public Overrides Function ToString() As String
        Return Value
    End Function

    ''' <summary>
    ''' Rank of an operator token: lower binds tighter (exponentiation 1, multiplication 3, ...);
    ''' 0 for a token that is no operator.
    ''' </summary>
    Public Overridable Function OperatorPrecedence() As Integer
        Return 0
    End Function

    Public Overridable Function IsBitwiseOperator() As Boolean
        Return False
    End Function

    Public Overridable Function IsLogicalOperator() As Boolean
        Return False
    End Function

    Public Overridable Function IsComparisonOperator() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Resolves term against what this token defines; a token that defines nothing resolves
    ''' nothing.
    ''' </summary>
    Default Public Overridable ReadOnly Property ResolveTerm(ByVal term As Term, Optional ByVal identifier As String = "", Optional ByVal includeProtected As Boolean = False) As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The handler written where this token's event is hooked with AddHandler: the delegate
    ''' expression itself unless a token of an event says otherwise.
    ''' </summary>
    Public Overridable Function TargetLanguageEventHandler(ByVal delegateTokens As DelegateTokenCollection, Optional ByVal qualifier As String = "", Optional ByVal simplifyEventHandler As Boolean = True) As String
        ' Without delegate tokens the handler is empty.
        If delegateTokens Is Nothing Then Return ""
        Return delegateTokens.ToTargetLanguage(qualifier)
    End Function

#End Region

#Region " Definition questions "

    ''' <summary>
    ''' Defaults for a token that is no definition; tokens that are definitions override them.
    ''' </summary>
    Public Overridable Function IsShared() As Boolean
        Return False
    End Function

    Public Overridable Function IsStruct() As Boolean
        Return False
    End Function

    Public Overridable Function IsEnum() As Boolean
        Return False
    End Function

    Public Overridable Function IsExternalObject() As Boolean
        Return False
    End Function

    Public Overridable Function Description() As String
        ' The description falls back to the token's text.
        Return Value
    End Function

    ''' <summary>
    ''' False for white space, comments and line continuations, which carry no meaning.
    ''' </summary>
    Public Function IsLogical() As Boolean
        ' This is the same test NextLogicalToken and PrevLogicalToken use, so a token that answers
        ' False here is never reached by those walks.
        Return TokenCollection.IsLogical(Me)
    End Function

#End Region

#Region " Token kinds "

    ''' <summary>
    ''' Every Is...Token default below answers False; a token class overrides its own to answer
    ''' True, so callers can test a token's kind without a type check.
    ''' </summary>
    Public Overridable Function IsAscendingToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsByToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDescendingToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOrderToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsWhereToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAddHandlerToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAdditionToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAddressOfToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAggregateNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAliasToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAndToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAndAlsoToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAnsiToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsArgumentNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsArrayEndToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsArrayStartToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAssemblyToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAssignmentToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAttributeEndToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAttributeStartToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsAutoToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsBackslashToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsBackslashEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsBooleanTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsBooleanValueToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsByRefToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsByRefOrByValToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsByValToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsByteTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCBoolToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCByteToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCCharToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCDateToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCDblToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCDecToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCIntToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCLngToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCObjToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCSByteToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCShortToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCSngToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCStrToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCUIntToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCULngToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCUShortToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCallToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCaseToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCatchToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCharTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCharacterToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCharsetModifierToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsClassToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsClassNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsColonEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCommaToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCommentToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCompareToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsComparisonOperatorToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsConcatenationToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsConcatenationEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsConstToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsConstantNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsConstructorNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsContinueToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' CastOfTypeArgument and both operand walks use this test, and ConversionFunctionToken.IsCast
    ''' then tells a cast from other conversions.
    ''' </summary>
    Public Overridable Function IsConversionFunctionToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsCustomToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDateToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDateTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDecimalToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDecimalTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDeclareToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDefaultToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDefiningIdentifierToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDelegateToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDimToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDirectCastToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDivisionToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDivisionEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDoToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsDoubleTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsEachToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsElseToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsElseIfToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsEndToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsEnumToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsEnumMemberNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsEnumNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsEraseToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsErrorToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsEventToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsEventNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsExceptionNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsExclamationToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsExitToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsExplicitToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsExponentEqualsToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' PowerOperators and the Math.Pow chain walk in TargetPrefix rely on this test.
    ''' </summary>
    Public Overridable Function IsExponentiationToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsFalseToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsFinallyToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsFloatingPointToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsForToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsFriendToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsFromToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' A lambda's Function and a routine's Function keyword both come through this test; the lambda
    ''' walks then cast to FunctionToken and check IsLambda.
    ''' </summary>
    Public Overridable Function IsFunctionToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsFunctionNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsGetToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsGetTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsGoToToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsGreaterThanToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsGreaterThanOrEqualToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsHandlesToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' OperandStartBefore and OperandEndAfter treat a name followed by "(" as a call or index that
    ''' belongs to the operand.
    ''' </summary>
    Public Overridable Function IsIdentifierToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' ByRefArgumentPrefix, LambdaParameterType and RemoveFromIdentifierReferenceTokens act only on
    ''' tokens that answer True here.
    ''' </summary>
    Public Overridable Function IsIdentifierReferenceToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsIfToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsImplementsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsImportTypeNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsImportsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsInToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsInferToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsInheritsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsIntegerToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsIntegerTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsInterfaceToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsInterfaceNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsInterfaceReferenceToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsIsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsIsNotToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsKeywordToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsLabelNameToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' With IsRightParenToken this drives every depth count in this class.
    ''' </summary>
    Public Overridable Function IsLeftParenToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsLessThanToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsLessThanOrEqualToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsLibToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsLikeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsLineContinuationToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Not the same as IsLogical, which tells meaningful tokens from white space, comments and line
    ''' continuations.
    ''' </summary>
    Public Overridable Function IsLogicalToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsLongTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsLoopToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsMathematicalOperatorToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsMeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsMinusEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsModifierToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsModuleToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsModuleNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsModulusToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsMultiplicationToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsMultiplicationEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsMustInheritToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsMustOverrideToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsMyBaseToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsMyClassToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsNamespaceToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsNamespaceNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsNarrowingToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsNewToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsNextToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsNotToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsNotEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsNotInheritableToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsNotOverridableToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsNothingToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsObjectTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOfToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOffToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOnToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOperatorKeywordToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOptionToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOptionalToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOrToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOrElseToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOverloadsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOverridableToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsOverridesToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsParamArrayToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsPartialToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The period test makes member access part of an operand and keeps "o.x" out of the lambda
    ''' parameter lookup.
    ''' </summary>
    Public Overridable Function IsPeriodToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsPlusEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsPreserveToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsPrivateToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsPropertyToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsPropertyNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsProtectedToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsPublicToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsQuestionMarkToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsRaiseEventToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsReDimToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsReadOnlyToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsRemoveHandlerToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsResumeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsReturnToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsRightParenToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsRoutineNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsSByteTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsSelectToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsSetToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsShadowsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsSharedToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsShiftLeftToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsShiftLeftEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsShiftRightToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsShiftRightEqualsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsShortTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsSingleTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsStaticToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsStepToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsStopToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsStrictToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsStringToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsStringTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsStructureToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsStructureNameToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' A lambda's Sub and a routine's Sub both come through this test; SubToken.IsLambda tells them
    ''' apart.
    ''' </summary>
    Public Overridable Function IsSubToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsSubNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsSubtractionToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsSuperclassReferenceToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' SyncLockToken overrides this to answer True.
    ''' </summary>
    Public Overridable Function IsSyncLockToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsThenToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsThrowToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsToToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsTrueToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsTryToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsTryCastToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsTypeNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsTypeOfToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsUIntegerTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsULongTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsUShortTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsUndefinedToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsUnicodeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsUntilToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsUsingToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVBVariableTypeToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsValueToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' LambdaParameterType checks this on the token before "=" in "Dim f = Function(x) ..." to give
    ''' an untyped parameter the type object.
    ''' </summary>
    Public Overridable Function IsVariableConstantNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVariableNameToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVariantToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVbBackToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVbCrToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVbCrLfToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVbFormFeedToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVbLfToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVbNewLineToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVbNullCharToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVbNullStringToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVbTabToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVbVerticalTabToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsVisibilityToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsWendToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsWhenToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsWhileToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsWhiteSpaceToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsWideningToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsWithToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsWithEventsToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsWriteOnlyToken() As Boolean
        Return False
    End Function

    Public Overridable Function IsXMLToken() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Last of the kind tests; a new token class needs a default False test here, which it then
    ''' overrides.
    ''' </summary>
    Public Overridable Function IsXorToken() As Boolean
        Return False
    End Function
#End Region

End Class
