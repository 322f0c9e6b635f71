''' <summary>
''' One VB statement. A physical line gives one logical line per statement; each starts as an
''' UndefinedLine and is classified into a line class, whose constructor takes over the tokens and
''' runs Parse. Lines form a tree through Parent (the enclosing block) and a chain through
''' PreviousLogicalLine/NextLogicalLine in source order.
''' </summary>
Public MustInherit Class LogicalLine
    Inherits VBConverterObject

    Private m_File As VBFile
    Private m_PhysicalLine As PhysicalLine
    Private m_Tokens As LogicalLineTokenCollection
    Private m_Text As String = ""
    Private m_StartPos As Integer
    Private m_LineNumber As Integer
    Private m_Parent As AggregateLogicalLine
    Private m_PreviousLogicalLine As LogicalLine
    Private m_NextLogicalLine As LogicalLine
    Private m_ContainingModuleLine As ModuleLine
    Private m_TargetLines As TargetLineCollection
    Private m_Modifiers As ModifierTokenCollection
    Private m_SubsequentLabels As ArrayList

    Public ContainingFunctionOrPropertyGetLine As AggregateLogicalLine
    Public IsDead As Boolean
    Public ShouldIgnore As Boolean
    Public ParseError As Boolean
    Public VBCompilerErrors As ArrayList

#Region "Constructors"

    Protected Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Takes over everything the undefined line collected (file, text, tokens, place in the line
    ''' chain and tree), then parses. A failed parse only sets ParseError.
    ''' </summary>
    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New()
        m_File = ul.File
        m_PhysicalLine = ul.PhysicalLine
        m_Text = ul.Text
        m_StartPos = ul.StartPos
        m_LineNumber = ul.LineNumber
        m_Tokens = ul.Tokens
        m_Tokens.LogicalLine = Me
        m_Parent = ul.Parent
        m_ContainingModuleLine = ul.ContainingModuleLine
        ContainingFunctionOrPropertyGetLine = ul.ContainingFunctionOrPropertyGetLine
        m_PreviousLogicalLine = ul.PreviousLogicalLine
        If m_PreviousLogicalLine IsNot Nothing Then m_PreviousLogicalLine.NextLogicalLine = Me
        m_NextLogicalLine = ul.NextLogicalLine
        If m_NextLogicalLine IsNot Nothing Then m_NextLogicalLine.PreviousLogicalLine = Me
        Try
            If Not Parse() Then ParseError = True
        Catch ex As Exception
            ParseError = True
            HandleException(ex)
        End Try
    End Sub

    Protected Sub New(ByVal vbFile As VBFile, ByVal physicalLine As PhysicalLine)
        MyBase.New()
        m_File = vbFile
        m_PhysicalLine = physicalLine
        If physicalLine IsNot Nothing Then m_LineNumber = physicalLine.LineNumber
    End Sub

#End Region

#Region "Text, tokens and place"

    ''' <summary>
    ''' Set by the physical line for a new undefined line: the statement's VB text and where it
    ''' starts in the physical line.
    ''' </summary>
    Friend Sub SetStatement(ByVal statementText As String, ByVal startPos As Integer)
        m_Text = statementText
        m_StartPos = startPos
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return m_Text
        End Get
    End Property

    Public ReadOnly Property StartPos() As Integer
        Get
            Return m_StartPos
        End Get
    End Property

    Public ReadOnly Property File() As VBFile
        Get
            Return m_File
        End Get
    End Property

    Public ReadOnly Property PhysicalLine() As PhysicalLine
        Get
            Return m_PhysicalLine
        End Get
    End Property

    Public ReadOnly Property Project() As VBProjectFile
        Get
            If m_File Is Nothing Then Return Nothing
            Return m_File.Project
        End Get
    End Property

    ''' <summary>
    ''' The number of the (split) text line this statement came from.
    ''' </summary>
    Public ReadOnly Property LineNumber() As Integer
        Get
            Return m_LineNumber
        End Get
    End Property

    ''' <summary>
    ''' The line number in the VB file as written, before continuations were joined and compound
    ''' lines split.
    ''' </summary>
    Public Function OriginalLineNumber() As Integer
        If m_File IsNot Nothing AndAlso m_File.OriginalLineNbr.Contains(m_LineNumber) Then
            ' The file records the last VB line of a joined line; the statement starts as many
            ' lines earlier as it was continued.
            Dim n As Integer = CInt(m_File.OriginalLineNbr(m_LineNumber))
            If m_PhysicalLine IsNot Nothing AndAlso m_PhysicalLine.Continuations IsNot Nothing Then n -= m_PhysicalLine.Continuations.Count
            Return n
        End If
        Return m_LineNumber
    End Function

    Public ReadOnly Property Tokens() As LogicalLineTokenCollection
        Get
            If m_Tokens Is Nothing Then
                m_Tokens = New LogicalLineTokenCollection
                m_Tokens.LogicalLine = Me
            End If
            Return m_Tokens
        End Get
    End Property

    ''' <summary>
    ''' Nothing when the index is outside the line.
    ''' </summary>
    Public Function Token(ByVal index As Integer) As Token
        If index < 0 OrElse index >= Tokens.ContentsCount Then Return Nothing
        Return CType(Tokens.Contents(index), Token)
    End Function

    Public Function TokenCount() As Integer
        Return Tokens.ContentsCount
    End Function

    ''' <summary>
    ''' Comments are tokens of the line but not logical tokens.
    ''' </summary>
    Protected Shared Function IsLogical(ByVal t As Token) As Boolean
        Return TokenCollection.IsLogical(t)
    End Function

    Private Shared ReadOnly m_ModifierWords As String() = {"PUBLIC", "PRIVATE", "PROTECTED", "FRIEND", "SHARED", "STATIC", _
        "OVERRIDES", "OVERRIDABLE", "NOTOVERRIDABLE", "MUSTOVERRIDE", "OVERLOADS", "SHADOWS", "READONLY", "WRITEONLY", _
        "DEFAULT", "PARTIAL", "MUSTINHERIT", "NOTINHERITABLE", "WITHEVENTS", "WIDENING", "NARROWING", "ASYNC", "ITERATOR"}

    ''' <summary>
    ''' True for the VB declaration modifiers (Public, Shared, ReadOnly, ...), in any case.
    ''' </summary>
    Public Shared Function IsModifierWord(ByVal word As String) As Boolean
        If word Is Nothing Then Return False
        Return Array.IndexOf(m_ModifierWords, word.ToUpper) >= 0
    End Function

    ''' <summary>
    ''' The index of the next logical token after index, or -1.
    ''' </summary>
    Public Function NextLogicalTokenIndex(ByVal index As Integer) As Integer
        For i As Integer = index + 1 To Tokens.ContentsCount - 1
            If IsLogical(Token(i)) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The index of the first logical token after any leading attribute block, or -1.
    ''' </summary>
    Public Function FirstStatementTokenIndex() As Integer
        For i As Integer = 0 To Tokens.ContentsCount - 1
            Dim t As Token = Token(i)
            If IsLogical(t) AndAlso Not t.IsInAttribute Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The upper-cased text of the token at index ("" outside the line).
    ''' </summary>
    Public Function WordAt(ByVal index As Integer) As String
        Dim t As Token = Token(index)
        If t Is Nothing OrElse t.Value Is Nothing Then Return ""
        Return t.Value.ToUpper
    End Function

    ''' <summary>
    ''' The index of the first statement token that is not a modifier, or -1.
    ''' </summary>
    Public Function IndexAfterModifiers() As Integer
        Dim i As Integer = FirstStatementTokenIndex()
        While i <> -1 AndAlso IsModifierWord(WordAt(i))
            i = NextLogicalTokenIndex(i)
        End While
        Return i
    End Function

    Public Function KeywordAfterModifiers() As String
        Return WordAt(IndexAfterModifiers())
    End Function

    Public Function HasLeadingModifiers() As Boolean
        Dim i As Integer = FirstStatementTokenIndex()
        Return i <> -1 AndAlso IsModifierWord(WordAt(i))
    End Function

    ''' <summary>
    ''' True when the statement (after any leading attribute) starts with these words, compared
    ''' without regard to case.
    ''' </summary>
    Public Function StartsWithWords(ByVal ParamArray words() As String) As Boolean
        Dim i As Integer = FirstStatementTokenIndex()
        For Each w As String In words
            If i = -1 OrElse WordAt(i) <> w.ToUpper Then Return False
            i = NextLogicalTokenIndex(i)
        Next
        Return True
    End Function

    ''' <summary>
    ''' True when the words follow the modifiers of the statement.
    ''' </summary>
    Public Function WordsAfterModifiers(ByVal ParamArray words() As String) As Boolean
        Dim i As Integer = IndexAfterModifiers()
        For Each w As String In words
            If i = -1 OrElse WordAt(i) <> w.ToUpper Then Return False
            i = NextLogicalTokenIndex(i)
        Next
        Return True
    End Function

    ''' <summary>
    ''' The index of the first token from startIndex on whose text is word, outside parentheses;
    ''' -1 when there is none.
    ''' </summary>
    Public Function IndexOfWord(ByVal word As String, ByVal startIndex As Integer) As Integer
        Dim depth As Integer = 0
        For i As Integer = Math.Max(startIndex, 0) To Tokens.ContentsCount - 1
            Dim t As Token = Token(i)
            If Not IsLogical(t) Then Continue For
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                depth -= 1
            ElseIf depth = 0 AndAlso WordAt(i) = word.ToUpper Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The attribute block written in front of the statement ("&lt;Serializable()&gt; Class C"), or
    ''' Nothing.
    ''' </summary>
    Public Function LeadingAttributes() As AttributeTokenCollection
        Dim first As Integer = FirstStatementTokenIndex()
        If first <= 0 Then Return Nothing
        Return New AttributeTokenCollection(Tokens, 0, first - 1)
    End Function

    Public Function LeadingAttributesToTargetLanguage() As String
        Dim a As AttributeTokenCollection = LeadingAttributes()
        If a Is Nothing Then Return ""
        Return a.ToTargetLanguage("")
    End Function

    Public Function LogicalTokenCount() As Integer
        Dim n As Integer = 0
        For Each t As Token In Tokens.Contents
            If IsLogical(t) Then n += 1
        Next
        Return n
    End Function

    ''' <summary>
    ''' The first token of the statement itself: a leading attribute block is not part of the
    ''' modifiers that start there.
    ''' </summary>
    Public Function FirstLogicalToken() As Token
        Dim i As Integer = FirstStatementTokenIndex()
        If i = -1 Then Return Nothing
        Return Token(i)
    End Function

    Public Function LastLogicalToken() As Token
        Dim i As Integer = LastLogicalTokenIndex()
        If i = -1 Then Return Nothing
        Return Token(i)
    End Function

    Public Function LastLogicalTokenIndex() As Integer
        For i As Integer = Tokens.ContentsCount - 1 To 0 Step -1
            If IsLogical(Token(i)) Then Return i
        Next
        Return -1
    End Function

    Public Function IndexOfFirstTokenType(ByVal type As System.Type, ByVal startIndex As Integer) As Integer
        If startIndex < 0 Then startIndex = 0
        For i As Integer = startIndex To Tokens.ContentsCount - 1
            If type.IsInstanceOfType(Tokens.Contents(i)) Then Return i
        Next
        Return -1
    End Function

    Public Function IndexOfLastTokenType(ByVal type As System.Type) As Integer
        For i As Integer = Tokens.ContentsCount - 1 To 0 Step -1
            If type.IsInstanceOfType(Tokens.Contents(i)) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The As that gives a declaration its type: the first As outside any parentheses, so the As
    ''' clauses of the arguments are passed over. -1 when there is none.
    ''' </summary>
    Public Function AsTokenIndex() As Integer
        Dim depth As Integer = 0
        For i As Integer = 0 To Tokens.ContentsCount - 1
            Dim t As Token = Token(i)
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                depth -= 1
            ElseIf depth = 0 AndAlso t.IsAsToken Then
                Return i
            End If
        Next
        Return -1
    End Function

    Public Overridable Default ReadOnly Property AllTokensOfType(ByVal type As System.Type) As TokenCollection
        Get
            Dim tc As New TokenCollection
            For Each t As Token In Tokens.Contents
                If type.IsInstanceOfType(t) Then tc.Add(t)
            Next
            Return tc
        End Get
    End Property

    Public Function IdentifierReferenceTokens() As TokenCollection
        Dim tc As New TokenCollection
        For Each t As Token In Tokens.Contents
            If t.IsIdentifierReferenceToken Then tc.Add(t)
        Next
        Return tc
    End Function

    ''' <summary>
    ''' The terms of this line's identifier references whose identifier is the given name,
    ''' compared without regard to case.
    ''' </summary>
    Public Function TermsNamed(ByVal name As String) As ArrayList
        Dim terms As New ArrayList
        For Each idr As IdentifierReferenceToken In IdentifierReferenceTokens().Contents
            If idr.Terms Is Nothing Then Continue For
            For Each trm As Term In idr.Terms.Contents
                If trm.Identifier IsNot Nothing AndAlso trm.Identifier.ToUpper = name.ToUpper Then terms.Add(trm)
            Next
        Next
        Return terms
    End Function

    Public Property Parent() As AggregateLogicalLine
        Get
            Return m_Parent
        End Get
        Set(ByVal value As AggregateLogicalLine)
            m_Parent = value
        End Set
    End Property

    Public Property PreviousLogicalLine() As LogicalLine
        Get
            Return m_PreviousLogicalLine
        End Get
        Set(ByVal value As LogicalLine)
            m_PreviousLogicalLine = value
        End Set
    End Property

    Public Property NextLogicalLine() As LogicalLine
        Get
            Return m_NextLogicalLine
        End Get
        Set(ByVal value As LogicalLine)
            m_NextLogicalLine = value
        End Set
    End Property

    Public Function NextSigificantLine() As LogicalLine
        Dim l As LogicalLine = NextLogicalLine
        While l IsNot Nothing AndAlso Not l.IsSignificant
            l = l.NextLogicalLine
        End While
        Return l
    End Function

    Public Function PreviousSigificantLine() As LogicalLine
        Dim l As LogicalLine = PreviousLogicalLine
        While l IsNot Nothing AndAlso Not l.IsSignificant
            l = l.PreviousLogicalLine
        End While
        Return l
    End Function

    ''' <summary>
    ''' This line when it is significant, else the next significant line: comments, blank lines and
    ''' attributes in front of a declaration go into the namespace with it.
    ''' </summary>
    Public Function NextSigificantLineForNamespaceInsert() As LogicalLine
        Dim l As LogicalLine = Me
        While l IsNot Nothing AndAlso (Not l.IsSignificant OrElse l.IsAttributeLine)
            l = l.NextLogicalLine
        End While
        Return l
    End Function

    Public Overridable Property Modifiers() As ModifierTokenCollection
        Get
            Return m_Modifiers
        End Get
        Set(ByVal value As ModifierTokenCollection)
            m_Modifiers = value
        End Set
    End Property

    Public Property TargetLines() As TargetLineCollection
        Get
            If m_TargetLines Is Nothing Then m_TargetLines = New TargetLineCollection
            Return m_TargetLines
        End Get
        Set(ByVal value As TargetLineCollection)
            m_TargetLines = value
        End Set
    End Property

#End Region

#Region "Containing lines"

    ''' <summary>
    ''' The enclosing blocks, innermost first.
    ''' </summary>
    Public Function ContainingLines() As LogicalLine()
        Dim lines As New List(Of LogicalLine)
        Dim p As AggregateLogicalLine = Parent
        While p IsNot Nothing
            lines.Add(p)
            p = p.Parent
        End While
        Return lines.ToArray()
    End Function

    Private Function FirstContainingLine(ByVal test As Func(Of LogicalLine, Boolean), Optional ByVal startLine As LogicalLine = Nothing) As LogicalLine
        If startLine Is Nothing Then startLine = Me
        Dim p As AggregateLogicalLine = startLine.Parent
        While p IsNot Nothing
            If test(p) Then Return p
            p = p.Parent
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' The nearest enclosing Class of startLine (of this line when Nothing).
    ''' </summary>
    Public Function ContainingClassLine(Optional ByVal startLine As LogicalLine = Nothing) As ClassLine
        Return CType(FirstContainingLine(Function(l) l.IsClassLine, startLine), ClassLine)
    End Function

    Public Function ContainingEnumLine() As EnumLine
        Return CType(FirstContainingLine(Function(l) l.IsEnumLine), EnumLine)
    End Function

    Public Function ContainingInterfaceLine() As InterfaceLine
        Return CType(FirstContainingLine(Function(l) l.IsInterfaceLine), InterfaceLine)
    End Function

    Public Function ContainingStructureLine() As StructureLine
        Return CType(FirstContainingLine(Function(l) l.IsStructureLine), StructureLine)
    End Function

    Public Function ContainingTypeLine() As TypeLine
        Return CType(FirstContainingLine(Function(l) l.IsTypeLine), TypeLine)
    End Function

    Public Function ContainingRoutineLine() As RoutineLineAbstract
        Return CType(FirstContainingLine(Function(l) l.IsRoutineLineAbstract), RoutineLineAbstract)
    End Function

    Public Function ContainingPropertyGetLine() As PropertyGetLine
        Return CType(FirstContainingLine(Function(l) l.IsPropertyGetLine), PropertyGetLine)
    End Function

    Public Function ContainingPropertyLine() As PropertyLine
        Return CType(FirstContainingLine(Function(l) l.IsPropertyLine), PropertyLine)
    End Function

    Public Function ContainingRegionLine() As RegionLine
        Return CType(FirstContainingLine(Function(l) l.IsRegionLine), RegionLine)
    End Function

    Public Function ContainingSelectLine() As SelectLine
        Return CType(FirstContainingLine(Function(l) l.IsSelectLine), SelectLine)
    End Function

    ''' <summary>
    ''' Set by VBFile.ParseLines for the first statement of each text line; otherwise found by
    ''' walking up the enclosing blocks.
    ''' </summary>
    Public Property ContainingModuleLine() As ModuleLine
        Get
            If m_ContainingModuleLine IsNot Nothing Then Return m_ContainingModuleLine
            Return CType(FirstContainingLine(Function(l) l.IsModuleLine), ModuleLine)
        End Get
        Set(ByVal value As ModuleLine)
            m_ContainingModuleLine = value
        End Set
    End Property

    ''' <summary>
    ''' True when the nearest enclosing type is a Module, whose members C# makes static.
    ''' </summary>
    Public Function IsInModule() As Boolean
        For Each l As LogicalLine In ContainingLines()
            If l.IsModuleLine Then Return True
            If l.IsClassLine OrElse l.IsStructureLine OrElse l.IsInterfaceLine OrElse l.IsEnumLine Then Return False
        Next
        Return False
    End Function

    ''' <summary>
    ''' The nearest enclosing block that is significant and not a region.
    ''' </summary>
    Public Function SignificantParent() As AggregateLogicalLine
        Dim p As AggregateLogicalLine = Parent
        While p IsNot Nothing AndAlso (p.IsRegionLine OrElse Not p.IsSignificant)
            p = p.Parent
        End While
        Return p
    End Function

    ''' <summary>
    ''' The enclosing Namespace lines, outermost first.
    ''' </summary>
    Public Function ContainingNamespaces() As ArrayList
        Dim nss As New ArrayList
        For Each l As LogicalLine In ContainingLines()
            If l.IsNamespaceLine Then nss.Insert(0, l)
        Next
        Return nss
    End Function

    ''' <summary>
    ''' The dotted name of the enclosing namespaces ("" at file level), without the project's root
    ''' namespace.
    ''' </summary>
    Public Function CurrentNamespace() As String
        Dim s As String = ""
        For Each ns As NamespaceLine In ContainingNamespaces()
            If ns.Name Is Nothing Then Continue For
            If s = "" Then
                s = ns.Name.Value
            Else
                s &= "." & ns.Name.Value
            End If
        Next
        Return s
    End Function

    ''' <summary>
    ''' The project's entry for the namespace this line is in; at file level that is the root
    ''' namespace. Nothing when there is no namespace at all.
    ''' </summary>
    Public Function NamespaceDefinition() As NamespaceLineCollection
        Dim proj As VBProjectFile = Project
        If proj Is Nothing Then Return Nothing
        Dim ns As String = CurrentNamespace()
        If proj.RootNamespace IsNot Nothing AndAlso proj.RootNamespace <> "" Then
            If ns = "" Then
                ns = proj.RootNamespace
            Else
                ns = proj.RootNamespace & "." & ns
            End If
        End If
        If ns = "" Then Return Nothing
        If Not proj.Namespaces.Contains(ns.ToUpper) Then proj.Namespaces.Add(ns)
        Return CType(proj.Namespaces.Item(ns.ToUpper), NamespaceLineCollection)
    End Function

#End Region

#Region "Overridable predicates"

    Public Overridable Function IsAggregateLogicalLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsAggregateClosureLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsNamedAggregateLogicalLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsUndefinedLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsTypeLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsNamespaceLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsModuleLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsClassLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsStructureLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsInterfaceLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEnumLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEnumMemberLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsInterfaceMemberLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsRoutineLineAbstract() As Boolean
        Return False
    End Function
    Public Overridable Function IsFunctionOrSubLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsSubLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsFunctionLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsConstructorLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsDestructorLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsOperatorLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsDeclareLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsDelegateLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsPropertyLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsPropertyGetLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsPropertySetLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsPropertyGetOrSetLine() As Boolean
        Return IsPropertyGetLine() OrElse IsPropertySetLine()
    End Function
    Public Overridable Function IsEventLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsVariableConstantDeclarationLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsVariableDeclarationLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsConstantDeclarationLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsAssignmentLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsCallLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsReturnLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsThrowLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsCommentLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsBlankLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsImportsLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsOptionStrictLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsOptionExplicitLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsInheritsLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsImplementsLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsAttributeLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsStandAloneAttributeLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsRegionLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndRegionLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsXMLLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsIfThenLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsElseLineAbstract() As Boolean
        Return False
    End Function
    Public Overridable Function IsElseLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsElseIfLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndIfLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsSelectLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsCaseLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndSelectLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsForLineAbstract() As Boolean
        Return False
    End Function
    Public Overridable Function IsForLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsForEachLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsNextLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsWhileLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsDoLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsLoopLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsTryLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsCatchLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsFinallyLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsWithLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsUsingLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsSyncLockLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsLabelLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsGotoLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsOnErrorGotoLabelLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsOnErrorGotoZeroLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsOnErrorResumeNextLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsResumeLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndModuleLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndClassLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndNamespaceLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndRoutineLineAbstract() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndRoutineLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndSubLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndFunctionLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndPropertyLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndGetLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsEndSetLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsExitAggregateLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsExitRoutineLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsExitSubLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsExitFunctionLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsExitPropertyLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsExitDoLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsExitForLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsExitWhileLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsExitSelectLine() As Boolean
        Return False
    End Function
    Public Overridable Function IsExitTryLine() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' True for statements after which control cannot fall into the next Case (Exit, Return,
    ''' Throw, GoTo), so no break is needed there.
    ''' </summary>
    Public Overridable Function IsValidCaseBlockTerminationLine() As Boolean
        Return False
    End Function

    Public Overridable ReadOnly Property IsSignificant() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overridable ReadOnly Property IsStartupObject() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Lines set to be ignored (taken into another line's C#) are not converted.
    ''' </summary>
    Public Overridable ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            Return Not ShouldIgnore
        End Get
    End Property

    Public Overridable ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            Return OpensMultiLineLambda()
        End Get
    End Property

    ''' <summary>
    ''' True when the line ends with the parameter list of a lambda, "Dim g = Sub(s As String)",
    ''' or with its return type, "Function(x As Integer) As Integer" (LambdaReturnTypeAs):
    ''' the lambda's body follows on the next lines, up to its End Sub or End Function.
    ''' </summary>
    Public Function OpensMultiLineLambda() As Boolean
        Dim t As Token = LastLogicalToken()
        Dim returnAs As Token = LambdaReturnTypeAs()
        If returnAs IsNot Nothing Then t = returnAs.PrevLogicalToken
        If t Is Nothing OrElse Not t.IsRightParenToken Then Return False
        Dim lp As LeftParenToken = CType(t, RightParenToken).MatchingLeftParenToken()
        If lp Is Nothing Then Return False
        Dim k As Token = lp.PrevLogicalToken
        Return k IsNot Nothing AndAlso ((k.IsFunctionToken AndAlso CType(k, FunctionToken).IsLambda) OrElse (k.IsSubToken AndAlso CType(k, SubToken).IsLambda))
    End Function

    ''' <summary>
    ''' The line that opens the multi-line lambda this line is in (its body or its End line),
    ''' the innermost one; Nothing outside any, back to the routine's own line.
    ''' </summary>
    Public Function ContainingMultiLineLambdaLine() As LogicalLine
        Dim open As Integer = 0
        Dim l As LogicalLine = PreviousLogicalLine
        While l IsNot Nothing AndAlso Not l.IsRoutineLineAbstract
            If l.IsEndRoutineLine AndAlso CType(l, EndRoutineLineAbstract).ClosesMultiLineLambda Then open += 1
            If l.OpensMultiLineLambda() Then
                If open = 0 Then Return l
                open -= 1
            End If
            l = l.PreviousLogicalLine
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' The line's last "As" when a ")" stands before it: in "Function(x As Integer) As Integer"
    ''' the "As" of the lambda's return type (OpensMultiLineLambda tells whether it is one); Nothing otherwise.
    ''' </summary>
    Public Function LambdaReturnTypeAs() As Token
        Dim a As Token = LastLogicalToken()
        While a IsNot Nothing AndAlso Not a.IsAsToken
            a = a.PrevLogicalToken
        End While
        If a Is Nothing OrElse a.PrevLogicalToken Is Nothing OrElse Not a.PrevLogicalToken.IsRightParenToken Then Return Nothing
        Return a
    End Function

#End Region

#Region "Lines below this one"

    Public Overridable ReadOnly Property AllLogicalLines() As LogicalLineCollection
        Get
            Dim lc As New LogicalLineCollection
            lc.Add(Me)
            Return lc
        End Get
    End Property

    Public Overridable Function AllSubLines() As LogicalLineCollection
        Return New LogicalLineCollection
    End Function

    ''' <summary>
    ''' True when nothing significant but the end of the routine (End Function, End Sub, End Get...)
    ''' follows this statement.
    ''' </summary>
    Public Function IsFinalStatementInRoutine() As Boolean
        Dim l As LogicalLine = NextSigificantLine()
        If l Is Nothing Then Return False
        Return l.IsEndRoutineLineAbstract OrElse l.IsEndGetLine OrElse l.IsEndSetLine
    End Function

    ''' <summary>
    ''' Marks the statements after this one in the same block (and everything inside them) dead, up
    ''' to the end of the block or the first label, which may be jumped to.
    ''' </summary>
    Public Sub MarkNextLinesAsDead()
        Dim l As LogicalLine = NextLogicalLine
        While l IsNot Nothing
            If l.Parent Is Parent Then
                If l.IsAggregateClosureLine OrElse l.IsLabelLine OrElse l.IsElseLineAbstract OrElse l.IsCaseLine OrElse l.IsCatchLine OrElse l.IsFinallyLine Then Exit While
            ElseIf Not IsInside(l, Parent) Then
                Exit While
            End If
            If l.IsSignificant Then l.IsDead = True
            l = l.NextLogicalLine
        End While
    End Sub

    Private Shared Function IsInside(ByVal l As LogicalLine, ByVal block As AggregateLogicalLine) As Boolean
        Dim p As AggregateLogicalLine = l.Parent
        While p IsNot Nothing
            If p Is block Then Return True
            p = p.Parent
        End While
        Return block Is Nothing
    End Function

    ''' <summary>
    ''' A label line that an Exit generated after this (closing) line, e.g. "endOfForLoop:".
    ''' </summary>
    Public Sub AddSubsequentLabelLine(ByVal lbl As String)
        If m_SubsequentLabels Is Nothing Then m_SubsequentLabels = New ArrayList
        If Not m_SubsequentLabels.Contains(lbl) Then m_SubsequentLabels.Add(lbl)
    End Sub

#End Region

#Region "Line continuations"

    ''' <summary>
    ''' Records the first token after each " _" continuation of this statement, so the C# text
    ''' breaks its line at the same place.
    ''' </summary>
    Public Sub MarkFirstTokensAfterContinuation()
        If m_PhysicalLine Is Nothing OrElse m_PhysicalLine.Continuations Is Nothing Then Return
        For Each col As Integer In m_PhysicalLine.Continuations
            For Each t As Token In Tokens.Contents
                If t.PhysicalLinePos >= col Then
                    ' The first token of the statement already starts a line.
                    If t IsNot Tokens.Contents(0) Then t.IsFirstTokenAfterContinuation = True
                    Exit For
                End If
            Next
        Next
    End Sub

    Public Function HasLineContinuation() As Boolean
        For Each t As Token In Tokens.Contents
            If t.IsFirstTokenAfterContinuation Then Return True
        Next
        Return False
    End Function

#End Region

#Region "On Error"

    ''' <summary>
    ''' The On Error range that starts at this line (its try block opens before it), if any.
    ''' </summary>
    Public Function StartOfOnErrorLineRange() As OnErrorLineRange
        For Each r As OnErrorLineRange In OnErrorLineRange.RangesOf(Me)
            If r.StartingLine Is Me Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The On Error range that ends at this line (its catch block follows it), if any.
    ''' </summary>
    Public Function EndOfOnErrorLineRange() As OnErrorLineRange
        For Each r As OnErrorLineRange In OnErrorLineRange.RangesOf(Me)
            If r.LastProtectedLine Is Me Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' True for the lines of an error handler that was moved into a catch block; they are not
    ''' written at their own place.
    ''' </summary>
    Public Function IsInInlinedErrorHandler() As Boolean
        For Each r As OnErrorLineRange In OnErrorLineRange.RangesOf(Me)
            If (r.CanBeInlined OrElse r.ResumesNext) AndAlso r.IsHandlerLine(Me) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The "On Error GoTo handler" range whose handler ends with Resume Next and that protects
    ''' this line, if any.
    ''' </summary>
    Public Function ResumeNextHandlerRange() As OnErrorLineRange
        For Each r As OnErrorLineRange In OnErrorLineRange.RangesOf(Me)
            If r.ProtectsResumingNext(Me) Then Return r
        Next
        Return Nothing
    End Function

#End Region

#Region "Parse and convert"

    ''' <summary>
    ''' Reads the statement's parts from Tokens. False when the statement is malformed.
    ''' </summary>
    Protected Overridable Function Parse() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The statement's tokens in C#, in source order.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return TokensToTargetLanguage(0, LastLogicalTokenIndex())
    End Function

    ''' <summary>
    ''' The C# text of the tokens startIndex..endIndex joined so that C# reads them as written: a
    ''' space between two words, and a line break where VB had a line continuation.
    ''' </summary>
    Public Function TokensToTargetLanguage(ByVal startIndex As Integer, ByVal endIndex As Integer) As String
        Dim sb As New StringBuilder
        If startIndex < 0 Then startIndex = 0
        If endIndex > Tokens.ContentsCount - 1 Then endIndex = Tokens.ContentsCount - 1
        Dim newWithoutArguments As Integer = -1
        For i As Integer = startIndex To endIndex
            Dim t As Token = Token(i)
            If Not IsLogical(t) Then Continue For
            Dim s As String = t.ToTargetLanguage("")
            ' The type argument of CType/DirectCast/TryCast is written by the cast keyword; its
            ' own tokens write "" (the parenthesis closing the cast writes ")").
            If t.IsInCastTypeArgument() Then
                If s Is Nothing OrElse s = "" Then Continue For
                sb.Append(s)
                Continue For
            End If
            ' "Integer()" and "String(,)" after a type name are array types: "int[]", "string[,]".
            If t.IsLeftParenToken AndAlso IsArrayRankAfterType(CType(t, LeftParenToken)) Then
                Dim rp As RightParenToken = CType(t, LeftParenToken).MatchingRightParenToken
                If rp.LogicalLineIndex <= endIndex Then
                    sb.Append("[" & New String(","c, RankCommas(CType(t, LeftParenToken))) & "]")
                    i = rp.LogicalLineIndex
                    Continue For
                End If
            End If
            ' "(Of T, U)" is the generic argument list "<T, U>".
            If t.IsLeftParenToken Then
                Dim ofToken As Token = t.NextLogicalToken
                Dim rp As RightParenToken = CType(t, LeftParenToken).MatchingRightParenToken
                If ofToken IsNot Nothing AndAlso ofToken.IsOfToken AndAlso rp IsNot Nothing AndAlso rp.LogicalLineIndex <= endIndex Then
                    s = "<" & TokensToTargetLanguage(ofToken.LogicalLineIndex + 1, rp.LogicalLineIndex - 1) & ">"
                    sb.Append(s)
                    i = rp.LogicalLineIndex
                    If i = newWithoutArguments Then sb.Append("()")
                    Continue For
                End If
            End If
            ' "New T With {.A = 1}" is "new T() {A = 1}"; "New With {...}" an anonymous "new {...}".
            If t.IsWithToken AndAlso t.NextLogicalToken IsNot Nothing AndAlso t.NextLogicalToken.IsArrayStartToken Then Continue For
            If s = "." AndAlso IsMemberOfObjectInitializer(t) Then Continue For
            ' "New T" without arguments is "new T()" in C#.
            If t.IsNewToken Then newWithoutArguments = NewWithoutArgumentsEnd(i)
            ' Inside a function (or property Get) that keeps its result in returnValue, its own
            ' name without arguments is that variable.
            If t.IsIdentifierReferenceToken AndAlso IsReturnValueReference(t) Then s = "returnValue"
            ' ".member" inside a With block refers to the With object.
            If s = "." AndAlso StartsMemberOfWithObject(t) Then
                Dim w As WithLine = ContainingWithLine()
                If w IsNot Nothing Then s = w.WithObjectName() & s
            End If
            ' "a(1)" indexing an array or an indexable object is "a[1]": the parentheses write
            ' the brackets themselves (LeftParenToken.IsIndexer).
            ' What a token writes around itself, as "Math.Pow(" ... ")" for a power, or "ref ".
            s = t.TargetPrefix() & s & t.TargetSuffix()
            If s Is Nothing OrElse s = "" Then Continue For
            If i > startIndex AndAlso t.IsFirstTokenAfterContinuation Then
                sb.Append(vbCrLf)
            ElseIf sb.Length > 0 Then
                AppendSeparator(sb, s)
            End If
            sb.Append(s)
            If i = newWithoutArguments Then sb.Append("()")
        Next
        Return sb.ToString().Trim(" "c)
    End Function

    ''' <summary>
    ''' For the New at newIndex: the index of the last token of its type name (past a generic
    ''' "(Of ...)") when no argument list or initializer follows, else -1.
    ''' </summary>
    Private Function NewWithoutArgumentsEnd(ByVal newIndex As Integer) As Integer
        Dim typeIndex As Integer = NextLogicalTokenIndex(newIndex)
        If typeIndex = -1 Then Return -1
        ' An anonymous type, "New With {...}", has no type to call.
        If Token(typeIndex).IsWithToken Then Return -1
        Dim last As Integer = typeIndex
        Dim nextIndex As Integer = NextLogicalTokenIndex(typeIndex)
        If nextIndex <> -1 AndAlso Token(nextIndex).IsLeftParenToken Then
            Dim ofToken As Token = Token(nextIndex).NextLogicalToken
            Dim rp As RightParenToken = CType(Token(nextIndex), LeftParenToken).MatchingRightParenToken
            If ofToken Is Nothing OrElse Not ofToken.IsOfToken OrElse rp Is Nothing Then Return -1
            last = rp.LogicalLineIndex
            nextIndex = NextLogicalTokenIndex(last)
        End If
        If nextIndex <> -1 Then
            Dim v As String = Token(nextIndex).Value
            If Token(nextIndex).IsLeftParenToken OrElse v = "{" OrElse v.ToUpper = "WITH" OrElse v.ToUpper = "FROM" Then Return -1
        End If
        Return last
    End Function

    ''' <summary>
    ''' True for "()" or "(,)" right after a type name (a type keyword, a name written as a type
    ''' or a generic type's "(Of ...)"), not followed by the braces of an array's elements.
    ''' </summary>
    Private Shared Function IsArrayRankAfterType(ByVal lp As LeftParenToken) As Boolean
        Dim rp As RightParenToken = lp.MatchingRightParenToken
        If rp Is Nothing Then Return False
        Dim t As Token = lp.NextLogicalToken
        While t IsNot Nothing AndAlso t IsNot rp
            If Not t.IsCommaToken Then Return False
            t = t.NextLogicalToken
        End While
        Dim n As Token = rp.NextLogicalToken
        If n IsNot Nothing AndAlso n.IsArrayStartToken Then Return False
        Dim p As Token = lp.PrevLogicalToken
        If p Is Nothing Then Return False
        Dim typeToken As Token = Nothing
        If p.IsTypeToken OrElse p.IsVBVariableTypeToken Then
            typeToken = p
        ElseIf p.IsRightParenToken Then
            Dim glp As LeftParenToken = CType(p, RightParenToken).MatchingLeftParenToken()
            If glp IsNot Nothing AndAlso glp.IsGenericList() Then typeToken = glp.PrevLogicalToken
        End If
        If typeToken Is Nothing Then Return False
        ' "New T()" calls a constructor.
        Dim beforeType As Token = typeToken.PrevLogicalToken
        Return beforeType Is Nothing OrElse Not beforeType.IsNewToken
    End Function

    Private Shared Function RankCommas(ByVal lp As LeftParenToken) As Integer
        Dim n As Integer = 0
        Dim t As Token = lp.NextLogicalToken
        While t IsNot Nothing AndAlso Not t.IsRightParenToken
            n += 1
            t = t.NextLogicalToken
        End While
        Return n
    End Function

    ''' <summary>
    ''' True for the period of ".Name = x" directly inside the braces of "With {...}" (an object
    ''' initializer), which C# writes without it.
    ''' </summary>
    Private Shared Function IsMemberOfObjectInitializer(ByVal period As Token) As Boolean
        Dim p As Token = period.PrevLogicalToken
        If p Is Nothing OrElse Not (p.IsArrayStartToken OrElse p.IsCommaToken) Then Return False
        Dim depth As Integer = 0
        While p IsNot Nothing
            If p.IsArrayEndToken OrElse p.IsRightParenToken Then
                depth += 1
            ElseIf p.IsArrayStartToken OrElse p.IsLeftParenToken Then
                If depth = 0 Then
                    Return p.IsArrayStartToken AndAlso p.PrevLogicalToken IsNot Nothing AndAlso p.PrevLogicalToken.IsWithToken
                End If
                depth -= 1
            End If
            p = p.PrevLogicalToken
        End While
        Return False
    End Function

    Public Function ContainingWithLine() As WithLine
        Return CType(FirstContainingLine(Function(l) l.IsWithLine), WithLine)
    End Function

    ''' <summary>
    ''' True when t names the function (or the property whose Get holds this line) it is used in,
    ''' without an argument list, and that routine keeps its result in a returnValue variable.
    ''' </summary>
    Private Function IsReturnValueReference(ByVal t As Token) As Boolean
        If t.Value Is Nothing OrElse t.Value.Contains(".") Then Return False
        ' A member after a period ("Me.GetType().Name") is not the function.
        Dim p As Token = t.PrevLogicalToken
        If p IsNot Nothing AndAlso p.IsPeriodToken Then Return False
        Dim n As Token = t.NextLogicalToken
        If n IsNot Nothing AndAlso n.IsLeftParenToken Then Return False
        For Each l As LogicalLine In ContainingLines()
            If l.IsFunctionLine Then
                Dim fl As FunctionLine = CType(l, FunctionLine)
                Return fl.GenerateReturnVariable AndAlso fl.GenerationNecessary AndAlso fl.Name IsNot Nothing AndAlso fl.Name.Value.ToUpper = t.Value.ToUpper
            ElseIf l.IsPropertyGetLine Then
                Dim gl As PropertyGetLine = CType(l, PropertyGetLine)
                Dim pl As PropertyLine = gl.ContainingPropertyLine()
                Return gl.GenerateReturnVariable AndAlso gl.GenerationNecessary AndAlso pl IsNot Nothing AndAlso pl.Name IsNot Nothing AndAlso pl.Name.Value.ToUpper = t.Value.ToUpper
            ElseIf l.IsRoutineLineAbstract OrElse l.IsPropertyLine Then
                Return False
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' True when the period t has no object before it, as in ".Text = x" or "Return .Count".
    ''' </summary>
    Friend Shared Function StartsMemberOfWithObject(ByVal t As Token) As Boolean
        Dim prev As Token = t.PrevLogicalToken
        If prev Is Nothing OrElse prev.Value Is Nothing OrElse prev.Value = "" Then Return True
        Select Case prev.Value.ToUpper
            Case "ME", "MYBASE", "MYCLASS"
                Return False
        End Select
        ' After a call or index, "f(x).y" continues the expression.
        If prev.IsRightParenToken OrElse prev.IsArrayEndToken Then Return False
        ' A type keyword: "String.Format", "Integer.MaxValue".
        If prev.IsVBVariableTypeToken Then Return False
        If TypeOf prev Is KeywordToken Then Return True
        Dim c As Char = prev.Value.Chars(prev.Value.Length - 1)
        Return Not (IsWordChar(c) OrElse c = ")"c OrElse c = "]"c OrElse c = "}"c)
    End Function

    ''' <summary>
    ''' Puts a space before s where the text would otherwise run together: between two words,
    ''' around operators, after a comma.
    ''' </summary>
    Private Shared Sub AppendSeparator(ByVal sb As StringBuilder, ByVal s As String)
        Dim a As Char = sb.Chars(sb.Length - 1)
        Dim b As Char = s.Chars(0)
        If Char.IsWhiteSpace(a) OrElse Char.IsWhiteSpace(b) Then Return
        Dim open As String = "([{."
        Dim close As String = ")]}.,;"
        If open.IndexOf(a) >= 0 OrElse close.IndexOf(b) >= 0 Then Return
        ' A call or index: "f(" and "a[".
        If (b = "("c OrElse b = "["c) AndAlso (IsWordChar(a) OrElse a = ")"c OrElse a = "]"c OrElse a = ">"c) Then Return
        ' Generic arguments and unary operators keep to their operand.
        If b = "<"c AndAlso IsWordChar(a) AndAlso s.Length > 1 AndAlso IsWordChar(s.Chars(1)) AndAlso s.EndsWith(">") Then Return
        If a = "!"c AndAlso sb.Length = 1 Then Return
        If a = "!"c AndAlso Not IsWordChar(sb.Chars(sb.Length - 2)) AndAlso sb.Chars(sb.Length - 2) <> ")"c Then Return
        sb.Append(" ")
    End Sub

    Private Shared Function IsWordChar(ByVal c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = """"c OrElse c = "'"c OrElse c = "@"c
    End Function

    ''' <summary>
    ''' The comment at the end of the statement as a C# comment ("" when there is none).
    ''' </summary>
    Public Function TrailingCommentToTargetLanguage() As String
        Dim sb As New StringBuilder
        For i As Integer = LastLogicalTokenIndex() + 1 To Tokens.ContentsCount - 1
            Dim t As Token = Token(i)
            If t IsNot Nothing AndAlso t.IsCommentToken Then
                If sb.Length > 0 Then sb.Append(" ")
                sb.Append(CommentToTargetLanguage(t.Value))
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' "' text" and "REM text" become "// text".
    ''' </summary>
    Public Shared Function CommentToTargetLanguage(ByVal vbComment As String) As String
        If vbComment Is Nothing Then Return "//"
        Dim s As String = vbComment.TrimStart()
        ' An XML documentation comment keeps its form: "''' text" becomes "/// text".
        If s.StartsWith("'''") AndAlso Not s.StartsWith("''''") Then Return "///" & s.Substring(3)
        If s.StartsWith("'") OrElse s.StartsWith(ChrW(&H2018)) OrElse s.StartsWith(ChrW(&H2019)) Then
            s = s.Substring(1)
        ElseIf s.Length >= 3 AndAlso s.Substring(0, 3).ToUpper = "REM" AndAlso (s.Length = 3 OrElse Char.IsWhiteSpace(s.Chars(3))) Then
            s = s.Substring(3)
        End If
        Return "//" & s
    End Function

    ''' <summary>
    ''' The complete C# for this line: its text, its trailing comment, the opening brace of a
    ''' block and any label generated after it. Dead lines are commented out; ignored lines and
    ''' lines that should not be converted give "".
    ''' </summary>
    Public Overridable Function ToTargetLanguageComplete() As String
        Try
            If ShouldIgnore Then Return ""
            If Not ShouldConvertToTargetLanguage Then Return ""
            Dim s As String = ToTargetLanguage("")
            If s Is Nothing Then s = ""
            ' The statement goes on in the lambda's body: "(string s) =>", then the block.
            If s.EndsWith(";") AndAlso OpensMultiLineLambda() Then s = s.Substring(0, s.Length - 1)
            Dim comment As String = TrailingCommentToTargetLanguage()
            If comment <> "" Then
                If s.Trim = "" Then
                    s = comment
                Else
                    Dim firstBreak As Integer = s.IndexOf(vbCrLf)
                    If firstBreak = -1 Then
                        s = s & " " & comment
                    Else
                        s = s.Substring(0, firstBreak) & " " & comment & s.Substring(firstBreak)
                    End If
                End If
            End If
            If s.Trim <> "" AndAlso IsInResumeNextRange() Then
                ' The error is dropped; a routine that reads Err (If Err.Number <> 0) finds it there.
                Dim handler As String = "catch" & vbCrLf & "{" & vbCrLf & "}"
                If RoutineUsesErr() Then handler = "catch (System.Exception resumeNextError)" & vbCrLf & "{" & vbCrLf & "Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(resumeNextError);" & vbCrLf & "}"
                s = "try" & vbCrLf & "{" & vbCrLf & s & vbCrLf & "}" & vbCrLf & handler
            ElseIf s.Trim <> "" AndAlso (IsCallLine() OrElse IsAssignmentLine()) Then
                ' Under "On Error GoTo handler" whose handler ends with Resume Next, an error runs
                ' the handler, then the next statement.
                Dim rn As OnErrorLineRange = ResumeNextHandlerRange()
                If rn IsNot Nothing Then
                    Dim handlerText As String = rn.HandlerToTargetLanguage()
                    s = "try" & vbCrLf & "{" & vbCrLf & s & vbCrLf & "}" & vbCrLf & "catch (System.Exception ex)" & vbCrLf & "{" & vbCrLf &
                        "Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);" & If(handlerText <> "", vbCrLf & handlerText, "") & vbCrLf & "}"
                End If
            End If
            If ShouldHaveBraceAfterLine Then s &= vbCrLf & "{"
            If m_SubsequentLabels IsNot Nothing Then
                For Each lbl As String In m_SubsequentLabels
                    s &= vbCrLf & lbl & " ;"
                Next
            End If
            If IsDead Then s = CommentOut(s)
            Return s
        Catch ex As Exception
            HandleException(ex)
            Return "// " & Text.Trim
        End Try
    End Function

    ''' <summary>
    ''' True for a call or assignment statement that follows "On Error Resume Next" in its
    ''' routine (with no other On Error between): an error in it goes on with the next statement,
    ''' so its C# is wrapped in a try block with an empty catch.
    ''' </summary>
    Protected Function IsInResumeNextRange() As Boolean
        If Not (IsCallLine() OrElse IsAssignmentLine()) Then Return False
        Dim r As RoutineLineAbstract = ContainingRoutineLine()
        If r Is Nothing Then Return False
        Dim l As LogicalLine = PreviousLogicalLine
        While l IsNot Nothing AndAlso l IsNot r
            If l.IsOnErrorResumeNextLine() Then Return True
            If l.IsOnErrorGotoLabelLine() OrElse l.IsOnErrorGotoZeroLine() Then Return False
            l = l.PreviousLogicalLine
        End While
        Return False
    End Function

    ''' <summary>
    ''' True when the routine around this line reads the Err object.
    ''' </summary>
    Public Function RoutineUsesErr() As Boolean
        Dim r As RoutineLineAbstract = ContainingRoutineLine()
        If r Is Nothing Then Return False
        For Each l As LogicalLine In r.AllLogicalLines.Contents
            For Each t As IdentifierReferenceToken In l.IdentifierReferenceTokens.Contents
                If t.Value IsNot Nothing AndAlso (t.Value.ToUpper = "ERR" OrElse t.Value.ToUpper.StartsWith("ERR.")) Then Return True
            Next
        Next
        Return False
    End Function

    Protected Shared Function CommentOut(ByVal s As String) As String
        Dim lines() As String = Split(s, vbCrLf)
        For i As Integer = 0 To lines.Length - 1
            If Not lines(i).TrimStart.StartsWith("//") Then lines(i) = "//" & lines(i)
        Next
        Return Join(lines, vbCrLf)
    End Function

#End Region

End Class
