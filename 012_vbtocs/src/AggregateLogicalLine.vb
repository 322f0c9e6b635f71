''' <summary>
''' Defines the base class for block lines that own nested logical lines, the base class for the
''' tokens that name such blocks, and the keyword tokens Alias, AndAlso, And and Ansi.
''' AggregateLogicalLine keeps its child lines in a lazily created collection, and its query methods
''' walk that tree recursively or filter the flattened AllLogicalLines result to collect lines of
''' one kind. ClosingLine walks forward through NextLogicalLine to find the closure line whose
''' StartingLine is this block. AggregateNameToken reads its Type from the enclosing named aggregate
''' line and hands term resolution on to that type. The operator tokens turn VB keywords into
''' "&amp;&amp;" or "&amp;", and for And the choice depends on context and on an application
''' setting.
''' </summary>
Public MustInherit Class AggregateLogicalLine
    Inherits LogicalLine
    ''' <summary>
    ''' Holds only the direct children of this block; the LogicalLines getter creates it on first
    ''' use, so it is never read as Nothing through that property.
    ''' </summary>
    Private m_LogicalLines As LogicalLineCollection
    Public IsClosed As Boolean
    ''' <summary>
    ''' Filled lazily by Identifiers() and used by ResolveTerm for lookups within this block.
    ''' </summary>
    Private m_Identifiers As IdentifierIndexedCollection

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    ''' <summary>
    ''' The base returns False, so no exit line can leave a block unless a subclass overrides this.
    ''' </summary>
    Public Overridable Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Interface member lines report False; every other block reports True unless a subclass
    ''' overrides this.
    ''' </summary>
    Public Overridable Function ShouldContainIdentifiers() As Boolean
        If IsInterfaceMemberLine Then
            Return False
        End If
        Return True
    End Function

    Public Overridable Default Overloads ReadOnly Property ResolveTerm( _
    ByVal term As Term, _
    Optional ByVal identifier As String = "", _
    Optional ByVal includeProtected As Boolean = False _
    ) As Boolean
        Get
            ' Looks up the term in this block's own Identifiers collection and passes an empty
            ' string in place of the identifier argument; includeProtected is not consulted here.
            Return Identifiers()(term, "")
        End Get
    End Property

    ''' <summary>
    ''' Sealed, so every block flattens the same way; the list is rebuilt on each access and, unlike
    ''' PropertyLines, is not cached.
    ''' </summary>
    Public NotOverridable Overrides ReadOnly Property AllLogicalLines() As LogicalLineCollection
        Get
            Return GetAllLogicalLines()
        End Get
    End Property

    ''' <summary>
    ''' Adds the base result first and then each child's AllLogicalLines in order. Aggregate
    ''' children run this same method, so the tree comes out depth first: for block A with children
    ''' B (holding C) and D, the order is A's base result, B's, C's, then D's.
    ''' </summary>
    Private Function GetAllLogicalLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        lc.Add(MyBase.AllLogicalLines)
        Dim ll As LogicalLine
        For Each ll In Me.LogicalLines.Contents
            lc.Add(ll.AllLogicalLines)
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Compares names in upper case, so a Sub named main, Main or MAIN anywhere in the flattened
    ''' tree counts. The DirectCast depends on IsSubLine being true only for SubLine instances.
    ''' </summary>
    Public Function ContainsSubMain() As Boolean
        Dim ll As LogicalLine
        For Each ll In Me.AllLogicalLines.Contents
            If ll.IsSubLine Then
                If DirectCast(ll, SubLine).Name.Value.ToUpper = "MAIN" Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Filters the same flattened tree as ContainsSubMain and keeps every sub line, nested or not.
    ''' </summary>
    Public NotOverridable Overrides Function AllSubLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        Dim ll As LogicalLine
        For Each ll In Me.AllLogicalLines.Contents
            If ll.IsSubLine Then
                lc.Add(ll)
            End If
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Set on the first full scan in PropertyLines; children added to LogicalLines later are not
    ''' reflected in it.
    ''' </summary>
    Private _PropertyLines As LogicalLineCollection

    ''' <summary>
    ''' When this line is itself a property line it returns just itself, and that early return skips
    ''' the cache. A property child is added without searching inside it.
    ''' </summary>
    Public Function PropertyLines() As LogicalLineCollection
        If _PropertyLines IsNot Nothing Then Return _PropertyLines
        Dim lc As New LogicalLineCollection
        If IsPropertyLine() Then
            lc.Add(Me)
            Return lc
        End If
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsPropertyLine Then
                lc.Add(ll)
                Continue For
            End If
            ' Does not descend into function, sub or property Get/Set bodies, so only property
            ' lines at type level are collected.
            If ll.IsAggregateLogicalLine AndAlso _
            Not ll.IsFunctionLine AndAlso _
            Not ll.IsSubLine AndAlso _
            Not ll.IsPropertyGetOrSetLine Then
                lc.Add(DirectCast(ll, AggregateLogicalLine).PropertyLines)
            End If
        Next
        _PropertyLines = lc
        Return lc
    End Function

    ''' <summary>
    ''' Same pattern as PropertyLines but without a cache. A matching block returns only itself, and
    ''' a matching child is added without searching inside it. Other aggregate children are searched
    ''' recursively.
    ''' </summary>
    Function AllAssignmentLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        If IsAssignmentLine() Then
            lc.Add(Me)
            Return lc
        End If
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsAssignmentLine Then
                lc.Add(ll)
                Continue For
            End If
            If ll.IsAggregateLogicalLine Then
                lc.Add(DirectCast(ll, AggregateLogicalLine).AllAssignmentLines)
            End If
        Next
        Return lc
    End Function

    Function AllVariableDeclarationLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        If IsVariableDeclarationLine() Then
            lc.Add(Me)
            Return lc
        End If
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsVariableDeclarationLine Then
                lc.Add(ll)
                Continue For
            End If
            If ll.IsAggregateLogicalLine Then
                lc.Add(DirectCast(ll, AggregateLogicalLine).AllVariableDeclarationLines)
            End If
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Property Get/Set blocks are the only aggregates not searched here.
    ''' </summary>
    Function AllRoutineLineAbstractLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        If IsRoutineLineAbstract() Then
            lc.Add(Me)
            Return lc
        End If
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsRoutineLineAbstract Then
                lc.Add(ll)
                Continue For
            End If
            If ll.IsAggregateLogicalLine AndAlso Not ll.IsPropertyGetOrSetLine Then
                lc.Add(DirectCast(ll, AggregateLogicalLine).AllRoutineLineAbstractLines)
            End If
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Looks only at direct children and never recurses, so events declared in nested blocks are
    ''' not returned.
    ''' </summary>
    Function AllEventLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsEventLine Then
                lc.Add(ll)
            End If
        Next
        Return lc
    End Function

    Function AllLabelLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        If IsLabelLine() Then
            lc.Add(Me)
            Return lc
        End If
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsLabelLine Then
                lc.Add(ll)
                Continue For
            End If
            If ll.IsAggregateLogicalLine Then
                lc.Add(DirectCast(ll, AggregateLogicalLine).AllLabelLines)
            End If
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Unlike the earlier queries, this block adds itself and still searches its children, so With
    ''' blocks nested inside a With are all returned, outer before inner. Only aggregate children
    ''' are checked.
    ''' </summary>
    Function AllWithLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        If IsWithLine Then
            lc.Add(Me)
        End If
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsAggregateLogicalLine Then
                lc.Add(DirectCast(ll, AggregateLogicalLine).AllWithLines)
            End If
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Same as AllWithLines: nested For Each blocks are all collected, outer first.
    ''' </summary>
    Function AllForEachLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        If IsForEachLine Then
            lc.Add(Me)
        End If
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsAggregateLogicalLine Then
                lc.Add(DirectCast(ll, AggregateLogicalLine).AllForEachLines)
            End If
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Same as AllWithLines, so a Select nested inside a Select yields both.
    ''' </summary>
    Function AllSelectLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        If IsSelectLine Then
            lc.Add(Me)
        End If
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsAggregateLogicalLine Then
                lc.Add(DirectCast(ll, AggregateLogicalLine).AllSelectLines)
            End If
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Same as AllWithLines; a Catch is found only when the scanned line is an aggregate.
    ''' </summary>
    Function AllCatchLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        If IsCatchLine Then
            lc.Add(Me)
        End If
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsAggregateLogicalLine Then
                lc.Add(DirectCast(ll, AggregateLogicalLine).AllCatchLines)
            End If
        Next
        Return lc
    End Function

    Function AllAttributeLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        If IsAttributeLine() Then
            lc.Add(Me)
            Return lc
        End If
        Dim ll As LogicalLine
        For Each ll In LogicalLines.Contents
            If ll.IsAttributeLine Then
                lc.Add(ll)
                Continue For
            End If
            If ll.IsAggregateLogicalLine Then
                lc.Add(DirectCast(ll, AggregateLogicalLine).AllAttributeLines)
            End If
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Filters the flattened AllLogicalLines, so matches at any depth are returned, including this
    ''' block itself.
    ''' </summary>
    Function AllOnErrorGotoLabelLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        Dim l As LogicalLine
        For Each l In AllLogicalLines.Contents
            If l.IsOnErrorGotoLabelLine Then
                lc.Add(l)
            End If
        Next
        Return lc
    End Function

    Function AllOnErrorGotoZeroLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        Dim l As LogicalLine
        For Each l In AllLogicalLines.Contents
            If l.IsOnErrorGotoZeroLine Then
                lc.Add(l)
            End If
        Next
        Return lc
    End Function

    Function AllGotoLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        Dim l As LogicalLine
        For Each l In AllLogicalLines.Contents
            If l.IsGotoLine Then
                lc.Add(l)
            End If
        Next
        Return lc
    End Function

    Function AllResumeLines() As LogicalLineCollection
        Dim lc As New LogicalLineCollection
        Dim l As LogicalLine
        For Each l In AllLogicalLines.Contents
            If l.IsResumeLine Then
                lc.Add(l)
            End If
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Adds to the collection returned by the base and then appends each child's tokens of that
    ''' type in child order. Aggregate children recurse through this same sealed property.
    ''' </summary>
    Public NotOverridable Overloads Overrides ReadOnly Property AllTokensOfType( _
    ByVal type As System.Type _
    ) As TokenCollection
        Get
            Dim tc As TokenCollection = MyBase.AllTokensOfType(type)
            Dim ll As LogicalLine
            Dim t As Token
            For Each ll In LogicalLines.Contents
                For Each t In ll.AllTokensOfType(type).Contents
                    tc.Add(t)
                Next
            Next
            Return tc
        End Get
    End Property

    ''' <summary>
    ''' Creates the collection on first call, so callers and ResolveTerm always get the same
    ''' instance.
    ''' </summary>
    Public Overloads Function Identifiers() As IdentifierIndexedCollection
        If m_Identifiers Is Nothing Then
            m_Identifiers = New IdentifierIndexedCollection
        End If
        Return m_Identifiers
    End Function

    Public Overrides Function IsAggregateLogicalLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Setting Nothing is allowed: the next get replaces it with a new empty collection.
    ''' </summary>
    Public Property LogicalLines() As LogicalLineCollection
        Get
            If m_LogicalLines Is Nothing Then
                m_LogicalLines = New LogicalLineCollection
            End If
            Return m_LogicalLines
        End Get
        Set(ByVal Value As LogicalLineCollection)
            m_LogicalLines = Value
        End Set
    End Property

    ''' <summary>
    ''' Every block line reports that a brace follows it.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            Return True
        End Get
    End Property

    'exits are used inside a block and cause control to exit the block
    'they include break, return, throw etc
    Public Overridable Function IsExitableLine() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Finds the closure line that ends this block. The inner loop skips non-closure lines and
    ''' remembers the last else-type line that shares this block's Parent. At each closure line: for
    ''' an If-Then block, an End If that started at that else line or at this line matches.
    ''' Otherwise only a closure whose StartingLine is this line matches, and any other closure
    ''' belongs to a nested block and is passed over. Example: in If A / Else E / End If, where End
    ''' If's StartingLine is E, the End If is returned. Reaching the end calls ShouldntGetHere, and
    ''' any exception goes to HandleException; both return Nothing.
    ''' </summary>
    Public Function ClosingLine() As AggregateClosureLine
        Try
            Dim ll As LogicalLine = NextLogicalLine
            Dim eal As ElseLineAbstract = Nothing
            Do While ll IsNot Nothing
                While ll IsNot Nothing AndAlso (Not ll.IsAggregateClosureLine)
                    ' Each later matching else line overwrites eal, so in an ElseIf/Else chain the
                    ' last one is the one checked against End If.
                    If ll.IsElseLineAbstract AndAlso ll.Parent Is Parent Then
                        eal = DirectCast(ll, ElseLineAbstract)
                    End If
                    ll = ll.NextLogicalLine
                End While
                If ll Is Nothing Then
                    ShouldntGetHere()
                    Return Nothing
                End If
                Dim acl As AggregateClosureLine = DirectCast(ll, AggregateClosureLine)
                If IsIfThenLine AndAlso acl.IsEndIfLine Then
                    If acl.StartingLine Is eal OrElse _
                    acl.StartingLine Is Me Then
                        Return acl
                    End If
                End If
                If acl.StartingLine Is Me Then
                    Return acl
                End If
                ll = ll.NextLogicalLine
            Loop
            ShouldntGetHere()
            Return Nothing
        Catch ex As Exception
            HandleException(ex)
            Return Nothing
        End Try
    End Function
End Class

''' <summary>
''' A defining identifier token that names a block line; its type information comes from that line.
''' </summary>
Public MustInherit Class AggregateNameToken
    Inherits DefiningIdentifierToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal t As Token)
        MyBase.New(t)
    End Sub

    Public NotOverridable Overrides Function IsAggregateNameToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns the Type of the enclosing line when it is a named aggregate line, otherwise Nothing.
    ''' The setter throws the value away.
    ''' </summary>
    Public NotOverridable Overrides Property Type() As IIdentifierDefinition
        Get
            Dim ll As LogicalLine = Me.LogicalLine()
            If ll.IsNamedAggregateLogicalLine Then
                Return (DirectCast(ll, NamedAggregrateLogicalLine).Type)
            End If
            Return Nothing
        End Get
        Set(ByVal Value As IIdentifierDefinition)
        End Set
    End Property

    Protected Sub New( _
    ByVal logicalLineTokenCollection As LogicalLineTokenCollection, _
    ByVal logicalLineIndex As Integer, _
    ByVal Value As String, _
    ByVal InAttribute As Boolean, _
    ByVal pos As Integer _
    )
        MyBase.New( _
        logicalLineTokenCollection, _
        logicalLineIndex, _
        Value, _
        InAttribute, _
        pos _
        )
    End Sub

    Public Overrides Default Overloads ReadOnly Property ResolveTerm( _
    ByVal term As Term, _
    Optional ByVal identifier As String = "", _
    Optional ByVal includeProtected As Boolean = False _
    ) As Boolean
        Get
            ' Without a type, nothing can be resolved through this name.
            If Me.Type Is Nothing Then Return False
            Dim id As IIdentifierDefinition = Me.Type
            ' Returns False when the type's TypeNameToken is defined by this very token, rather
            ' than resolving through itself. Any exception in this check is swallowed and
            ' resolution goes on.
            Try
                If TypeOf id.Type Is TypeNameToken AndAlso _
                DirectCast(id.Type, TypeNameToken).Definition Is Me Then
                    Return False
                End If
            Catch
            End Try
            'primitives and enumerations and delegates and stuff don't have types
            If id.Type IsNot Nothing Then
                ' Resolves against the type's own type and always passes includeProtected as
                ' False. If neither branch returns, the Get ends with the default False.
                Return id.Type.ResolveTerm(term, identifier, False)
            ElseIf id.ResolveTerm(term, identifier, False) Then
                Return True
            End If
        End Get
    End Property

    Public Overrides Function IsStruct() As Boolean
        ' A name token counts as a struct only when its own line is a Structure line.
        Return Me.LogicalLine.IsStructureLine
    End Function

    Public Overrides Function IsShared() As Boolean
        Dim ll As LogicalLine = Me.LogicalLine()
        If ll.IsNamedAggregateLogicalLine Then
            ' Shared-ness comes from the modifiers on the enclosing named block; other lines
            ' report False.
            Return (DirectCast(ll, NamedAggregrateLogicalLine).Modifiers).IsShared()
        End If
        Return False
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Adds nothing to the base conversion.
        Return MyBase.ToTargetLanguage(qualifier)
    End Function

End Class

''' <summary>
''' Keyword token that matches the literal "Alias".
''' </summary>
Public NotInheritable Class AliasToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsAliasToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Alias"
        End Get
    End Property
End Class

'AndAlso logical - second condition not evaluated of first condition false
Public NotInheritable Class AndAlsoToken
    Inherits LogicalToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsAndAlsoToken() As Boolean
        Return True
    End Function

    Public Overrides Function IsBitwiseOperator() As Boolean
        Return False
    End Function

    Public Overrides Function IsLogicalOperator() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "AndAlso"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Always becomes the short-circuit "&&", whatever the operands. Precedence 11 is the same
        ' as And.
        Return "&&"
    End Function

    Public Overrides Function OperatorPrecedence() As Integer
        Return 11
    End Function
End Class

'And bitwise integer - comparing integers bitwise
'And logical - second condition always evaluated, no short circuit
Public NotInheritable Class AndToken
    Inherits LogicalToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsAndToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "And"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Inside an operator declaration line, And always becomes "&".
        If LogicalLine.IsOperatorLine Then
            Return "&"
        End If
        ' When it acts bitwise on integers, it becomes "&".
        If IsBitwiseOperator() Then
            Return "&"
        End If
        ' A logical And becomes "&&" only when ConvertToShortCircuitBoolean is on, and otherwise
        ' stays the non-short-circuit "&". For example, a Boolean And on an ordinary line with the
        ' setting off gives "&".
        If ApplicationSettings.ConvertToShortCircuitBoolean Then Return "&&"
        Return "&"
    End Function

    Public Overrides Function OperatorPrecedence() As Integer
        Return 11
    End Function

End Class

''' <summary>
''' Charset modifier keyword token that matches the literal "Ansi".
''' </summary>
Public NotInheritable Class AnsiToken
    Inherits CharsetModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsAnsiToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Ansi"
        End Get
    End Property
End Class
