''' <summary>
''' Turns the raw tokens the lexer makes (UndefinedToken) into tokens of their class: keywords,
''' operators, literals, comments, white space and names. Unreserved keywords (Strict, Off,
''' From, Until, Ansi, ...) count as keywords only where Visual Basic reads them as such, and a
''' name becomes a type name after As, New, Of, Inherits and Implements.
''' </summary>
Public Module TokenClassifier

    ''' <summary>
    ''' Reserved words, keyed by upper-case text and mapped to the token type to create.
    ''' ClassifyText looks here only after escaped names and names after a period are handled, so
    ''' [Class] or x.Next is never looked up here.
    ''' </summary>
    Private m_Keywords As Hashtable
    ''' <summary>
    ''' Unreserved keywords. A hit here counts only when IsKeywordHere accepts the neighbouring
    ''' tokens; otherwise the word falls through to the constants and then becomes a name.
    ''' </summary>
    Private m_ContextualKeywords As Hashtable
    ''' <summary>
    ''' Visual Basic string constants such as vbCrLf, keyed by upper-case text and tried only after
    ''' both keyword tables.
    ''' </summary>
    Private m_Constants As Hashtable
    ''' <summary>
    ''' Operators and punctuation, keyed by their exact text, so the lookup needs no upper-casing.
    ''' Only whole token texts match: "&lt;&lt;=" is one key, not "&lt;&lt;" followed by "=".
    ''' </summary>
    Private m_Operators As Hashtable

    ''' <summary>
    ''' Fills the four tables lazily on the first Classify call, and every later call returns at the
    ''' guard. Hashtable.Add throws on a key added twice to one table. Keyword keys must be upper
    ''' case because ClassifyText looks words up by their upper-cased text.
    ''' </summary>
    Private Sub BuildTables()
        If m_Keywords IsNot Nothing Then Return
        m_Keywords = New Hashtable
        m_ContextualKeywords = New Hashtable
        m_Constants = New Hashtable
        m_Operators = New Hashtable
        m_Keywords.Add("ADDHANDLER", GetType(AddHandlerToken))
        m_Keywords.Add("ADDRESSOF", GetType(AddressOfToken))
        m_Keywords.Add("ALIAS", GetType(AliasToken))
        m_Keywords.Add("AND", GetType(AndToken))
        m_Keywords.Add("ANDALSO", GetType(AndAlsoToken))
        ' Which table a word is added to decides whether IsKeywordHere is consulted, so moving a
        ' word between the two tables changes where it counts as a keyword.
        m_ContextualKeywords.Add("ANSI", GetType(AnsiToken))
        m_Keywords.Add("AS", GetType(AsToken))
        m_ContextualKeywords.Add("ASSEMBLY", GetType(AssemblyToken))
        m_ContextualKeywords.Add("AUTO", GetType(AutoToken))
        m_Keywords.Add("BOOLEAN", GetType(BooleanTypeToken))
        m_Keywords.Add("BYREF", GetType(ByRefToken))
        m_Keywords.Add("BYVAL", GetType(ByValToken))
        m_Keywords.Add("BYTE", GetType(ByteTypeToken))
        m_Keywords.Add("CBOOL", GetType(CBoolToken))
        m_Keywords.Add("CBYTE", GetType(CByteToken))
        m_Keywords.Add("CCHAR", GetType(CCharToken))
        m_Keywords.Add("CDATE", GetType(CDateToken))
        m_Keywords.Add("CDBL", GetType(CDblToken))
        m_Keywords.Add("CDEC", GetType(CDecToken))
        m_Keywords.Add("CINT", GetType(CIntToken))
        m_Keywords.Add("CLNG", GetType(CLngToken))
        m_Keywords.Add("COBJ", GetType(CObjToken))
        m_Keywords.Add("CSBYTE", GetType(CSByteToken))
        m_Keywords.Add("CSHORT", GetType(CShortToken))
        m_Keywords.Add("CSNG", GetType(CSngToken))
        m_Keywords.Add("CSTR", GetType(CStrToken))
        m_Keywords.Add("CTYPE", GetType(CTypeToken))
        m_Keywords.Add("CUINT", GetType(CUIntToken))
        m_Keywords.Add("CULNG", GetType(CULngToken))
        m_Keywords.Add("CUSHORT", GetType(CUShortToken))
        m_Keywords.Add("CALL", GetType(CallToken))
        m_Keywords.Add("CASE", GetType(CaseToken))
        m_Keywords.Add("CATCH", GetType(CatchToken))
        m_Keywords.Add("CHAR", GetType(CharTypeToken))
        m_Keywords.Add("CLASS", GetType(ClassToken))
        m_ContextualKeywords.Add("COMPARE", GetType(CompareToken))
        m_Keywords.Add("CONST", GetType(ConstToken))
        m_Keywords.Add("CONTINUE", GetType(ContinueToken))
        m_ContextualKeywords.Add("CUSTOM", GetType(CustomToken))
        m_Keywords.Add("DATE", GetType(DateTypeToken))
        m_Keywords.Add("DECIMAL", GetType(DecimalTypeToken))
        m_Keywords.Add("DECLARE", GetType(DeclareToken))
        m_Keywords.Add("DEFAULT", GetType(DefaultToken))
        m_Keywords.Add("DELEGATE", GetType(DelegateToken))
        m_Keywords.Add("DIM", GetType(DimToken))
        m_Keywords.Add("DIRECTCAST", GetType(DirectCastToken))
        m_Keywords.Add("DO", GetType(DoToken))
        m_Keywords.Add("DOUBLE", GetType(DoubleTypeToken))
        m_Keywords.Add("EACH", GetType(EachToken))
        m_Keywords.Add("ELSE", GetType(ElseToken))
        m_Keywords.Add("ELSEIF", GetType(ElseIfToken))
        m_Keywords.Add("END", GetType(EndToken))
        m_Keywords.Add("ENUM", GetType(EnumToken))
        m_Keywords.Add("ERASE", GetType(EraseToken))
        m_Keywords.Add("ERROR", GetType(ErrorToken))
        m_Keywords.Add("EVENT", GetType(EventToken))
        m_Keywords.Add("EXIT", GetType(ExitToken))
        m_ContextualKeywords.Add("EXPLICIT", GetType(ExplicitToken))
        m_Keywords.Add("FALSE", GetType(FalseToken))
        m_Keywords.Add("FINALLY", GetType(FinallyToken))
        m_Keywords.Add("FOR", GetType(ForToken))
        m_Keywords.Add("FRIEND", GetType(FriendToken))
        ' The query words From, Where, Order, By, Ascending and Descending are contextual.
        ' IsKeywordHere accepts them only inside a query or, for From, before a collection
        ' initializer.
        m_ContextualKeywords.Add("FROM", GetType(FromToken))
        m_ContextualKeywords.Add("WHERE", GetType(WhereToken))
        m_ContextualKeywords.Add("ORDER", GetType(OrderToken))
        m_ContextualKeywords.Add("BY", GetType(ByToken))
        m_ContextualKeywords.Add("ASCENDING", GetType(AscendingToken))
        m_ContextualKeywords.Add("DESCENDING", GetType(DescendingToken))
        m_Keywords.Add("FUNCTION", GetType(FunctionToken))
        m_Keywords.Add("GET", GetType(GetToken))
        m_Keywords.Add("GETTYPE", GetType(GetTypeToken))
        m_Keywords.Add("GOTO", GetType(GoToToken))
        m_Keywords.Add("HANDLES", GetType(HandlesToken))
        m_Keywords.Add("IF", GetType(IfToken))
        m_Keywords.Add("IMPLEMENTS", GetType(ImplementsToken))
        m_Keywords.Add("IMPORTS", GetType(ImportsToken))
        m_Keywords.Add("IN", GetType(InToken))
        m_ContextualKeywords.Add("INFER", GetType(InferToken))
        m_Keywords.Add("INHERITS", GetType(InheritsToken))
        m_Keywords.Add("INTEGER", GetType(IntegerTypeToken))
        m_Keywords.Add("INTERFACE", GetType(InterfaceToken))
        m_Keywords.Add("IS", GetType(IsToken))
        m_Keywords.Add("ISNOT", GetType(IsNotToken))
        m_Keywords.Add("LIB", GetType(LibToken))
        m_Keywords.Add("LIKE", GetType(LikeToken))
        m_Keywords.Add("LONG", GetType(LongTypeToken))
        m_Keywords.Add("LOOP", GetType(LoopToken))
        m_Keywords.Add("ME", GetType(MeToken))
        ' Mod is a word rather than a symbol, so it sits in the keyword table and is matched
        ' case-insensitively, unlike the entries in the operator table.
        m_Keywords.Add("MOD", GetType(ModulusToken))
        m_Keywords.Add("MODULE", GetType(ModuleToken))
        m_Keywords.Add("MUSTINHERIT", GetType(MustInheritToken))
        m_Keywords.Add("MUSTOVERRIDE", GetType(MustOverrideToken))
        m_Keywords.Add("MYBASE", GetType(MyBaseToken))
        m_Keywords.Add("MYCLASS", GetType(MyClassToken))
        m_Keywords.Add("NAMESPACE", GetType(NamespaceToken))
        m_Keywords.Add("NARROWING", GetType(NarrowingToken))
        m_Keywords.Add("NEW", GetType(NewToken))
        m_Keywords.Add("NEXT", GetType(NextToken))
        m_Keywords.Add("NOT", GetType(NotToken))
        m_Keywords.Add("NOTINHERITABLE", GetType(NotInheritableToken))
        m_Keywords.Add("NOTOVERRIDABLE", GetType(NotOverridableToken))
        m_Keywords.Add("NOTHING", GetType(NothingToken))
        m_Keywords.Add("OBJECT", GetType(ObjectTypeToken))
        m_Keywords.Add("OF", GetType(OfToken))
        m_ContextualKeywords.Add("OFF", GetType(OffToken))
        m_Keywords.Add("ON", GetType(OnToken))
        m_Keywords.Add("OPERATOR", GetType(OperatorToken))
        m_Keywords.Add("OPTION", GetType(OptionToken))
        m_Keywords.Add("OPTIONAL", GetType(OptionalToken))
        m_Keywords.Add("OR", GetType(OrToken))
        m_Keywords.Add("ORELSE", GetType(OrElseToken))
        m_Keywords.Add("OVERLOADS", GetType(OverloadsToken))
        m_Keywords.Add("OVERRIDABLE", GetType(OverridableToken))
        m_Keywords.Add("OVERRIDES", GetType(OverridesToken))
        m_Keywords.Add("PARAMARRAY", GetType(ParamArrayToken))
        m_Keywords.Add("PARTIAL", GetType(PartialToken))
        m_ContextualKeywords.Add("PRESERVE", GetType(PreserveToken))
        m_Keywords.Add("PRIVATE", GetType(PrivateToken))
        m_Keywords.Add("PROPERTY", GetType(PropertyToken))
        m_Keywords.Add("PROTECTED", GetType(ProtectedToken))
        m_Keywords.Add("PUBLIC", GetType(PublicToken))
        m_Keywords.Add("RAISEEVENT", GetType(RaiseEventToken))
        m_Keywords.Add("REDIM", GetType(ReDimToken))
        m_Keywords.Add("READONLY", GetType(ReadOnlyToken))
        m_Keywords.Add("REMOVEHANDLER", GetType(RemoveHandlerToken))
        m_Keywords.Add("RESUME", GetType(ResumeToken))
        m_Keywords.Add("RETURN", GetType(ReturnToken))
        m_Keywords.Add("SBYTE", GetType(SByteTypeToken))
        m_Keywords.Add("SELECT", GetType(SelectToken))
        m_Keywords.Add("SET", GetType(SetToken))
        m_Keywords.Add("SHADOWS", GetType(ShadowsToken))
        m_Keywords.Add("SHARED", GetType(SharedToken))
        m_Keywords.Add("SHORT", GetType(ShortTypeToken))
        m_Keywords.Add("SINGLE", GetType(SingleTypeToken))
        m_Keywords.Add("STATIC", GetType(StaticToken))
        m_Keywords.Add("STEP", GetType(StepToken))
        m_Keywords.Add("STOP", GetType(StopToken))
        m_ContextualKeywords.Add("STRICT", GetType(StrictToken))
        m_Keywords.Add("STRING", GetType(StringTypeToken))
        m_Keywords.Add("STRUCTURE", GetType(StructureToken))
        m_Keywords.Add("SUB", GetType(SubToken))
        m_Keywords.Add("SYNCLOCK", GetType(SyncLockToken))
        m_Keywords.Add("THEN", GetType(ThenToken))
        m_Keywords.Add("THROW", GetType(ThrowToken))
        m_Keywords.Add("TO", GetType(ToToken))
        m_Keywords.Add("TRUE", GetType(TrueToken))
        m_Keywords.Add("TRY", GetType(TryToken))
        m_Keywords.Add("TRYCAST", GetType(TryCastToken))
        m_Keywords.Add("TYPEOF", GetType(TypeOfToken))
        m_Keywords.Add("UINTEGER", GetType(UIntegerTypeToken))
        m_Keywords.Add("ULONG", GetType(ULongTypeToken))
        m_Keywords.Add("USHORT", GetType(UShortTypeToken))
        m_ContextualKeywords.Add("UNICODE", GetType(UnicodeToken))
        m_ContextualKeywords.Add("UNTIL", GetType(UntilToken))
        m_Keywords.Add("USING", GetType(UsingToken))
        m_Keywords.Add("VARIANT", GetType(VariantToken))
        m_Keywords.Add("WEND", GetType(WendToken))
        m_Keywords.Add("WHEN", GetType(WhenToken))
        m_Keywords.Add("WHILE", GetType(WhileToken))
        m_Keywords.Add("WIDENING", GetType(WideningToken))
        m_Keywords.Add("WITH", GetType(WithToken))
        m_Keywords.Add("WITHEVENTS", GetType(WithEventsToken))
        m_Keywords.Add("WRITEONLY", GetType(WriteOnlyToken))
        m_Keywords.Add("XOR", GetType(XorToken))
        ' Constants are tried only when neither keyword table has claimed the word, and they are
        ' never applied to a name that follows a period.
        m_Constants.Add("VBCRLF", GetType(VbCrLfToken))
        m_Constants.Add("VBNEWLINE", GetType(VbNewLineToken))
        m_Constants.Add("VBCR", GetType(VbCrToken))
        m_Constants.Add("VBLF", GetType(VbLfToken))
        m_Constants.Add("VBTAB", GetType(VbTabToken))
        m_Constants.Add("VBBACK", GetType(VbBackToken))
        m_Constants.Add("VBFORMFEED", GetType(VbFormFeedToken))
        m_Constants.Add("VBVERTICALTAB", GetType(VbVerticalTabToken))
        m_Constants.Add("VBNULLCHAR", GetType(VbNullCharToken))
        m_Constants.Add("VBNULLSTRING", GetType(VbNullStringToken))
        ' Compound operators are separate keys. Because ClassifyText matches the whole text, the
        ' lexer's token boundaries decide which entry is found.
        m_Operators.Add("+", GetType(AdditionToken))
        m_Operators.Add("-", GetType(SubtractionToken))
        m_Operators.Add("/", GetType(DivisionToken))
        m_Operators.Add("&", GetType(ConcatenationToken))
        m_Operators.Add("<<", GetType(ShiftLeftToken))
        m_Operators.Add(">>", GetType(ShiftRightToken))
        m_Operators.Add("<>", GetType(NotEqualsToken))
        m_Operators.Add("<", GetType(LessThanToken))
        m_Operators.Add(">", GetType(GreaterThanToken))
        m_Operators.Add("<=", GetType(LessThanOrEqualToken))
        m_Operators.Add(">=", GetType(GreaterThanOrEqualToken))
        m_Operators.Add("+=", GetType(PlusEqualsToken))
        m_Operators.Add("-=", GetType(MinusEqualsToken))
        m_Operators.Add("/=", GetType(DivisionEqualsToken))
        m_Operators.Add("\=", GetType(BackslashEqualsToken))
        m_Operators.Add("&=", GetType(ConcatenationEqualsToken))
        m_Operators.Add("<<=", GetType(ShiftLeftEqualsToken))
        m_Operators.Add(">>=", GetType(ShiftRightEqualsToken))
        m_Operators.Add(",", GetType(CommaToken))
        m_Operators.Add(".", GetType(PeriodToken))
        m_Operators.Add(":=", GetType(ColonEqualsToken))
        m_Operators.Add("?", GetType(QuestionMarkToken))
        m_Operators.Add("!", GetType(ExclamationToken))
        ' A "{" right after From is what makes IsKeywordHere treat that From as a
        ' collection-initializer keyword.
        m_Operators.Add("{", GetType(ArrayStartToken))
        m_Operators.Add("}", GetType(ArrayEndToken))
        m_Operators.Add("*", GetType(MultiplicationToken))
        m_Operators.Add("\", GetType(BackslashToken))
        m_Operators.Add("^", GetType(ExponentiationToken))
        m_Operators.Add("=", GetType(EqualsToken))
        m_Operators.Add("(", GetType(LeftParenToken))
        m_Operators.Add(")", GetType(RightParenToken))
        m_Operators.Add("*=", GetType(MultiplicationEqualsToken))
        m_Operators.Add("^=", GetType(ExponentEqualsToken))
    End Sub

    ''' <summary>
    ''' The token of its class for ut, standing at ut's place (same collection, index, attribute
    ''' state and column). previous is the logical token before ut; Nothing means the one in ut's
    ''' line. Text that fits no class is returned as ut itself.
    ''' </summary>
    Public Function Classify(ByVal ut As UndefinedToken, Optional ByVal previous As Token = Nothing) As Token
        ' Any exception during classification is handed to HandleException, and the raw token is
        ' returned, so a failure leaves the token undefined instead of propagating to the caller.
        Try
            BuildTables()
            Dim v As String = ut.Value
            ' An empty or missing value has no first character to test, so the raw token stands.
            If v Is Nothing OrElse v.Length = 0 Then Return ut
            ' The context checks test token types such as IsAttributeEndToken, IsCompareToken and
            ' FromToken. They therefore see the right context only if earlier tokens in the line
            ' have already been classified.
            If previous Is Nothing Then previous = ut.PrevLogicalToken()

            Dim t As Token = ClassifyText(ut, v, previous)
            If t Is Nothing Then Return ut
            ' Tokens made by NewToken or a parameterless constructor carry no position, so every
            ' new token is placed where ut stood. When ut itself comes back, it is left untouched.
            If t IsNot ut Then t.SetPosition(ut)
            Return t
        Catch ex As Exception
            HandleException(ex)
            Return ut
        End Try
    End Function

    ''' <summary>
    ''' Creates the token type found in a table through its parameterless constructor; Classify
    ''' positions the result afterwards.
    ''' </summary>
    Private Function NewToken(ByVal tp As System.Type) As Token
        Return CType(Activator.CreateInstance(tp), Token)
    End Function

    ''' <summary>
    ''' Tests run in a fixed order and the first match wins: white space, comments and
    ''' continuations, then literals, then operators, then words. The order matters: "&amp;H10" must
    ''' reach the number test before "&amp;" matches the operator table, and ".5" must be taken as a
    ''' number before "." is taken as a period.
    ''' </summary>
    Private Function ClassifyText(ByVal ut As UndefinedToken, ByVal v As String, ByVal previous As Token) As Token
        Dim coll As LogicalLineTokenCollection = ut.LogicalLineTokenCollection
        Dim idx As Integer = ut.LogicalLineIndex
        Dim attr As Boolean = ut.IsInAttribute
        Dim pos As Integer = ut.PhysicalLinePos
        Dim c As Char = v.Chars(0)
        ' Upper-cased once for the case-insensitive REM, keyword and constant tests; the new
        ' tokens keep the original text v.
        Dim upper As String = v.ToUpper

        ' White space, comments, continuations
        If v.Trim(" "c, ControlChars.Tab) = "" Then Return New WhiteSpaceToken(coll, idx, v, attr, pos)
        ' An apostrophe, or either of two further character codes, as the first character makes
        ' the whole token text a comment.
        If c = "'"c OrElse c = ChrW(8216) OrElse c = ChrW(8217) Then Return New CommentToken(coll, idx, v, attr, pos)
        ' REM counts only as a whole word: "REM" alone, or followed by a space or tab. Names like
        ' Remove or Remark therefore stay names. The equality test short-circuits first, so
        ' Chars(3) is read only when the text is longer than three characters.
        If upper = "REM" OrElse (upper.StartsWith("REM") AndAlso (upper.Chars(3) = " "c OrElse upper.Chars(3) = ControlChars.Tab)) Then
            Return New CommentToken(coll, idx, v, attr, pos)
        End If
        ' Trim lets an underscore with surrounding blanks still count as a continuation. A lone
        ' underscore is therefore never a name.
        If v.Trim = "_" Then Return New LineContinuationToken(coll, idx, v, attr, pos)

        ' Literals
        If StringToken.IsQuoteChar(c) Then
            ' A character literal is quote, content, quote and a c suffix in either case. For
            ' example, "x"c has length 4, Chars(2) is the closing quote and it ends with c. Any
            ' other text opening with a quote character is a string.
            If v.Length >= 3 AndAlso (v.EndsWith("c") OrElse v.EndsWith("C")) AndAlso StringToken.IsQuoteChar(v.Chars(v.Length - 2)) Then
                Return New CharacterToken(coll, idx, v, attr, pos)
            End If
            Return New StringToken(coll, idx, v, attr, pos)
        End If
        If c = "#"c Then
            ' A date literal needs an opening and a closing # with something between them. "#",
            ' "##" and other text starting with # but not ending with it stay undefined.
            If v.Length > 2 AndAlso v.EndsWith("#") Then Return New DateToken(coll, idx, v, attr, pos)
            Return ut
        End If
        ' Numbers are detected before operators, so a leading "&" or "." that belongs to a literal
        ' is not taken as an operator.
        If IsNumberStart(v) Then Return ClassifyNumber(ut, v)
        ' XML literal: "<" directly followed by a letter, ? or !, and ending with ">", e.g.
        ' "<root/>". A plain "<", "<>" or "<=" fails the second-character test and goes on to the
        ' operator table.
        If c = "<"c AndAlso v.Length > 1 AndAlso (Char.IsLetter(v.Chars(1)) OrElse v.Chars(1) = "?"c OrElse v.Chars(1) = "!"c) AndAlso v.EndsWith(">") Then
            Return New XMLToken(coll, idx, v, attr, pos)
        End If

        ' Operators and punctuation
        If m_Operators.ContainsKey(v) Then
            ' The same "<" and ">" texts can open or close an attribute, so context is checked
            ' before the table entry is used. The attribute tokens are built without arguments and
            ' positioned by Classify.
            If v = "<" AndAlso IsAttributeStart(ut, previous) Then Return New AttributeStartToken
            If v = ">" AndAlso IsInsideAttribute(ut) Then Return New AttributeEndToken
            Return NewToken(CType(m_Operators(v), System.Type))
        End If
        ' Remaining text that cannot begin a word, such as an unknown symbol, stays undefined.
        If Not (Char.IsLetter(c) OrElse c = "_"c OrElse c = "["c) Then Return ut

        ' Escaped names are never keywords: [Class], [Next].
        If c = "["c Then Return NameToken(ut, v, previous)
        ' After a period any word is a member name.
        If previous IsNot Nothing AndAlso (previous.IsPeriodToken OrElse previous.IsExclamationToken OrElse previous.Value = ".") Then
            Return New IdentifierReferenceToken(coll, idx, v, attr, pos)
        End If

        If m_Keywords.ContainsKey(upper) Then Return NewToken(CType(m_Keywords(upper), System.Type))
        ' A contextual word that IsKeywordHere rejects, such as Off used as a variable, continues
        ' to the constants and then to NameToken.
        If m_ContextualKeywords.ContainsKey(upper) AndAlso IsKeywordHere(ut, upper, previous) Then
            Return NewToken(CType(m_ContextualKeywords(upper), System.Type))
        End If
        If m_Constants.ContainsKey(upper) Then Return NewToken(CType(m_Constants(upper), System.Type))
        ' Option Compare Text/Binary: settings, not names.
        If (upper = "TEXT" OrElse upper = "BINARY") AndAlso previous IsNot Nothing AndAlso previous.IsCompareToken Then Return ut
        Return NameToken(ut, v, previous)
    End Function

    ''' <summary>
    ''' A name: a type name where Visual Basic expects a type, otherwise a reference to be
    ''' resolved.
    ''' </summary>
    Private Function NameToken(ByVal ut As UndefinedToken, ByVal v As String, ByVal previous As Token) As Token
        ' The collection, index, attribute state and column are copied from ut, so the name token
        ' is built at ut's place.
        Dim coll As LogicalLineTokenCollection = ut.LogicalLineTokenCollection
        If IsTypePosition(previous) Then
            Return New TypeNameToken(coll, ut.LogicalLineIndex, v, ut.IsInAttribute, ut.PhysicalLinePos)
        End If
        Return New IdentifierReferenceToken(coll, ut.LogicalLineIndex, v, ut.IsInAttribute, ut.PhysicalLinePos)
    End Function

    ''' <summary>
    ''' True where a type name follows: after As, New, Of, Inherits, Implements, after the "(" of
    ''' GetType, and after the Is of TypeOf ... Is.
    ''' </summary>
    Private Function IsTypePosition(ByVal previous As Token) As Boolean
        ' With no previous token, as at the start of a line, a name is a reference.
        If previous Is Nothing Then Return False
        If previous.IsAsToken OrElse previous.IsNewToken OrElse previous.IsOfToken OrElse previous.IsInheritsToken OrElse previous.IsImplementsToken Then Return True
        ' GetType(Foo): the name follows a "(" whose own predecessor is GetType. Any other
        ' parenthesis, such as a call's, gives False.
        If previous.IsLeftParenToken Then
            Dim p As Token = previous.PrevLogicalToken
            Return p IsNot Nothing AndAlso p.IsGetTypeToken
        End If
        ' TypeOf x Is Foo: the walk goes back to the start of the logical line without stopping at
        ' any other token. So an Is counts whenever a TypeOf appears anywhere before it in the
        ' line.
        If previous.IsIsToken Then
            Dim p As Token = previous.PrevLogicalToken
            While p IsNot Nothing
                If p.IsTypeOfToken Then Return True
                p = p.PrevLogicalToken
            End While
        End If
        Return False
    End Function

    ''' <summary>
    ''' The unreserved keywords count only in their own place.
    ''' </summary>
    Private Function IsKeywordHere(ByVal ut As UndefinedToken, ByVal upper As String, ByVal previous As Token) As Boolean
        ' Neighbours are compared by upper-cased text rather than by token type, which also works
        ' for the following token that is not classified yet. A missing neighbour gives an empty
        ' string, which matches no case below.
        Dim prevText As String = ""
        If previous IsNot Nothing Then prevText = previous.Value.ToUpper
        Dim n As Token = ut.NextLogicalToken
        Dim nextText As String = ""
        If n IsNot Nothing Then nextText = n.Value.ToUpper
        Select Case upper
            ' These words are keywords only directly after Option, as in Option Strict or Option
            ' Infer.
            Case "STRICT", "EXPLICIT", "COMPARE", "INFER"
                Return prevText = "OPTION"
            Case "OFF"
                ' Off must follow Strict, Explicit or Infer, as in Option Strict Off; Off after
                ' Compare does not qualify.
                Return prevText = "STRICT" OrElse prevText = "EXPLICIT" OrElse prevText = "INFER"
            Case "CUSTOM"
                ' Custom is a keyword only when the next token is Event.
                Return nextText = "EVENT"
            Case "PRESERVE"
                Return prevText = "REDIM"
            Case "UNTIL"
                ' Until is a keyword only in Do Until x or Loop Until x; anywhere else it is a
                ' name.
                Return prevText = "DO" OrElse prevText = "LOOP"
            Case "ANSI", "UNICODE", "AUTO"
                Return prevText = "DECLARE"
            Case "ASSEMBLY"
                ' Assembly opens an assembly-level attribute such as <Assembly: ...>. A raw "<"
                ' text is accepted as well as an attribute-start token.
                Return previous IsNot Nothing AndAlso (previous.IsAttributeStartToken OrElse prevText = "<")
            Case "WHERE", "ORDER", "ASCENDING", "DESCENDING"
                ' Query clauses, after a From that starts a query in the same statement.
                Return IsInQuery(previous)
            Case "BY"
                ' By is a keyword only as part of Order By, and only inside a query.
                Return prevText = "ORDER" AndAlso IsInQuery(previous)
            Case "FROM"
                ' A collection initializer (New List(Of Integer) From {1, 2}) or a query
                ' (From x In list).
                If nextText = "{" Then Return True
                ' The query case needs In or As two tokens ahead, as in From x In list or From x
                ' As Integer In list. A preceding Dim, As or comma marks From as a declared name
                ' instead.
                If n IsNot Nothing AndAlso n.NextLogicalToken IsNot Nothing Then
                    Dim nn As String = n.NextLogicalToken.Value.ToUpper
                    Return (nn = "IN" OrElse nn = "AS") AndAlso Not (prevText = "DIM" OrElse prevText = "AS" OrElse prevText = ",")
                End If
                ' Too few tokens follow to form a query, so From is a name.
                Return False
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Walks back through every earlier token in the logical line for a From token that reports
    ''' itself as a query. A From that was left a name is not a FromToken and does not count.
    ''' </summary>
    Private Function IsInQuery(ByVal previous As Token) As Boolean
        Dim t As Token = previous
        While t IsNot Nothing
            If t.IsFromToken AndAlso CType(t, FromToken).IsQuery Then Return True
            t = t.PrevLogicalToken
        End While
        Return False
    End Function

    ''' <summary>
    ''' "&lt;" opens an attribute at the start of a line (after any other attribute) and before a
    ''' parameter, i.e. after "(" or "," of a declaration's parameter list.
    ''' </summary>
    Private Function IsAttributeStart(ByVal ut As UndefinedToken, ByVal previous As Token) As Boolean
        ' Inside an attribute, or at the start of the line, "<" always opens an attribute, so a
        ' line beginning with "<" is never read as a comparison.
        If ut.IsInAttribute Then Return True
        If previous Is Nothing Then Return True
        ' For stacked attributes, a "<" right after an attribute's closing ">" opens the next one,
        ' as in <A> <B> Sub F().
        If previous.IsAttributeEndToken Then Return True
        If previous.IsLeftParenToken OrElse previous.IsCommaToken Then
            ' In an expression "(&lt;" cannot be a comparison.
            Return True
        End If
        ' After anything else, such as the name in a < b, "<" is the less-than operator.
        Return False
    End Function

    ''' <summary>
    ''' "&gt;" closes an attribute when an attribute opened before it in the line is still open
    ''' (and no parenthesis opened since is left open).
    ''' </summary>
    Private Function IsInsideAttribute(ByVal ut As UndefinedToken) As Boolean
        ' Walks back through the line counting parentheses: each ")" passed adds one and each "("
        ' subtracts one. Depth is zero at the attribute start only if every "(" opened after it is
        ' closed. In <Foo(1)>, the walk from ">" passes ")" (1) and "(" (0), then reaches "<" at 0
        ' and returns True. In <Foo(a > b, the "(" leaves depth at -1, so that ">" stays
        ' greater-than.
        Dim depth As Integer = 0
        Dim t As Token = ut.PrevLogicalToken
        While t IsNot Nothing
            ' An attribute already closed before this token means none is open.
            If t.IsAttributeEndToken Then Return False
            If t.IsAttributeStartToken Then Return depth = 0
            If t.IsRightParenToken Then depth += 1
            If t.IsLeftParenToken Then depth -= 1
            t = t.PrevLogicalToken
        End While
        ' With no attribute start anywhere before it in the line, ">" is an ordinary greater-than.
        Return False
    End Function

    Private Function IsNumberStart(ByVal v As String) As Boolean
        Dim c As Char = v.Chars(0)
        If Char.IsDigit(c) Then Return True
        ' A leading period counts only before a digit, so ".5" is a number but "." and ".Name" are
        ' not.
        If c = "."c AndAlso v.Length > 1 AndAlso Char.IsDigit(v.Chars(1)) Then Return True
        ' A radix literal needs &, then H, O or B, then at least one more character. "&H1F"
        ' qualifies, while "&H", "&" and "&=" do not and go on to the operator table.
        If c = "&"c AndAlso v.Length > 2 Then
            Dim r As Char = Char.ToUpper(v.Chars(1))
            Return r = "H"c OrElse r = "O"c OrElse r = "B"c
        End If
        Return False
    End Function

    ''' <summary>
    ''' Integer, Decimal or floating-point literal, told by radix, decimal point, exponent and
    ''' type suffix.
    ''' </summary>
    Private Function ClassifyNumber(ByVal ut As UndefinedToken, ByVal v As String) As Token
        Dim coll As LogicalLineTokenCollection = ut.LogicalLineTokenCollection
        Dim idx As Integer = ut.LogicalLineIndex
        Dim attr As Boolean = ut.IsInAttribute
        Dim pos As Integer = ut.PhysicalLinePos
        Dim u As String = v.ToUpper
        ' Radix literals are tested first because their digits include letters such as D, E and F
        ' that the suffix tests below would misread. For example, "&H1D" is an integer, not a
        ' Decimal.
        If u.StartsWith("&") Then Return New IntegerToken(coll, idx, v, attr, pos)
        ' A D or @ suffix makes a Decimal, e.g. "1.5D" or "10@".
        If u.EndsWith("D") OrElse u.EndsWith("@") Then Return New DecimalToken(coll, idx, v, attr, pos)
        ' An F, R, ! or # suffix makes a floating-point literal with or without a decimal point,
        ' e.g. "3F".
        If u.EndsWith("F") OrElse u.EndsWith("R") OrElse u.EndsWith("!") OrElse u.EndsWith("#") Then
            Return New FloatingPointToken(coll, idx, v, attr, pos)
        End If
        ' Without such a suffix, a decimal point or an E means floating point, so "1.5" and "1E5"
        ' both qualify. Everything else, including integer suffixes such as S, L or UI, is an
        ' integer.
        If u.IndexOf("."c) >= 0 OrElse u.IndexOf("E"c) >= 0 Then Return New FloatingPointToken(coll, idx, v, attr, pos)
        Return New IntegerToken(coll, idx, v, attr, pos)
    End Function

#Region " Visual Basic type names "

    ''' <summary>
    ''' The C# name of a Visual Basic type keyword (Integer gives int, Date gives DateTime), a
    ''' trailing ? kept; "" when s names no such type.
    ''' </summary>
    Public Function TargetTypeName(ByVal s As String) As String
        ' A missing string gives "", the same answer as an unknown name.
        If s Is Nothing Then Return ""
        Dim nullable As String = ""
        ' One trailing ? is cut off for the lookup and appended again, so "Integer?" gives "int?".
        If s.EndsWith("?") Then
            nullable = "?"
            s = s.Substring(0, s.Length - 1)
        End If
        Dim r As String
        ' A C# type keyword the converter wrote itself stays as it is.
        If Array.IndexOf(m_TargetTypeKeywords, s) >= 0 Then Return s & nullable
        ' Brackets are trimmed and the name upper-cased, so [Integer] and INTEGER both give "int".
        ' Boolean, Byte, Object and String map to values defined outside this function rather than
        ' to fixed text.
        Select Case s.Trim("["c, "]"c).ToUpper
            Case "BOOLEAN" : r = TargetBooleanType
            Case "BYTE" : r = TargetByteType
            Case "CHAR" : r = "char"
            Case "DATE" : r = "DateTime"
            Case "DECIMAL" : r = "decimal"
            Case "DOUBLE" : r = "double"
            Case "INTEGER" : r = "int"
            Case "LONG" : r = "long"
            Case "OBJECT" : r = TargetObjectClass
            Case "SBYTE" : r = "sbyte"
            Case "SHORT" : r = "short"
            Case "SINGLE" : r = "float"
            Case "STRING" : r = TargetStringType
            Case "UINTEGER" : r = "uint"
            Case "ULONG" : r = "ulong"
            Case "USHORT" : r = "ushort"
            ' Any other name, DateTime included since it is in neither list, gives "".
            Case Else : Return ""
        End Select
        Return r & nullable
    End Function

    ''' <summary>
    ''' The C# type keywords that TargetTypeName returns unchanged. This list and the first Select
    ''' Case in SystemTypeFor cover the same fifteen names.
    ''' </summary>
    Private ReadOnly m_TargetTypeKeywords As String() = {"bool", "byte", "char", "decimal", "double", "int", "long", "object",
        "sbyte", "short", "float", "string", "uint", "ulong", "ushort"}

    ''' <summary>
    ''' The .NET type a Visual Basic type keyword stands for; Nothing for any other name.
    ''' </summary>
    Public Function SystemTypeFor(ByVal s As String) As System.Type
        ' A missing name gives Nothing, like any unknown name.
        If s Is Nothing Then Return Nothing
        ' The C# names the converter itself writes into type names (int, string, bool ...).
        Select Case s.TrimEnd("?"c)
            Case "bool" : Return GetType(Boolean)
            Case "byte" : Return GetType(Byte)
            Case "char" : Return GetType(Char)
            Case "decimal" : Return GetType(Decimal)
            Case "double" : Return GetType(Double)
            Case "int" : Return GetType(Integer)
            Case "long" : Return GetType(Long)
            Case "object" : Return GetType(Object)
            Case "sbyte" : Return GetType(SByte)
            Case "short" : Return GetType(Short)
            Case "float" : Return GetType(Single)
            Case "string" : Return GetType(String)
            Case "uint" : Return GetType(UInteger)
            Case "ulong" : Return GetType(ULong)
            Case "ushort" : Return GetType(UShort)
        End Select
        ' Visual Basic names are matched without regard to case after the brackets and then the
        ' trailing ? marks are removed, so "[Date]" gives Date and "Long?" gives Long.
        Select Case s.Trim("["c, "]"c).TrimEnd("?"c).ToUpper
            Case "BOOLEAN" : Return GetType(Boolean)
            Case "BYTE" : Return GetType(Byte)
            Case "CHAR" : Return GetType(Char)
            Case "DATE" : Return GetType(Date)
            Case "DECIMAL" : Return GetType(Decimal)
            Case "DOUBLE" : Return GetType(Double)
            Case "INTEGER" : Return GetType(Integer)
            Case "LONG" : Return GetType(Long)
            Case "OBJECT" : Return GetType(Object)
            Case "SBYTE" : Return GetType(SByte)
            Case "SHORT" : Return GetType(Short)
            Case "SINGLE" : Return GetType(Single)
            Case "STRING" : Return GetType(String)
            Case "UINTEGER" : Return GetType(UInteger)
            Case "ULONG" : Return GetType(ULong)
            Case "USHORT" : Return GetType(UShort)
        End Select
        ' Names of classes or structures, DateTime among them, are not resolved here.
        Return Nothing
    End Function

#End Region

End Module
