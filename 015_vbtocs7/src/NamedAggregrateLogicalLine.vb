Imports System.Runtime.CompilerServices

''' <summary>
''' Base for declaration lines that carry a name. Subclasses supply the identifying keyword type,
''' the name token and the modifier collection, and Parse relies on all three.
''' </summary>
Public MustInherit Class NamedAggregrateLogicalLine
    Inherits AggregateLogicalLine

    Public Name As AggregateNameToken


    'Modifiers are static, shared, etc - both vb.net and c# keywords
    'Can't store them as just strings because we need case statement and comments to the left of the mods
    Private m_Modifiers As ModifierTokenCollection
    Public GenericArguments As GenericTypeDefinitionCollection
    Public ReturnGenericDefinition As GenericTypeDefinitionCollection
    Private m_Arguments As ArgumentDefinitionCollection
    Private m_Type As IIdentifierDefinition
    Private m_Implements As ImplementsClauses
    Public ArrayDefinition As ArrayDefinitionTokenCollection
    Public TypeAttributes As ReturnAttributeTokenCollection

    'If a type (such as return type of functiuon) is not given, we need to note if it was inferred so it can be compiled properly in C# (and flagged as an error in VB.Net)
    'For example: Function Test (i as Integer) As ' missing type
    Public IsInferredType As Boolean


    Protected MustOverride Function CreateNameToken(t As Token) As AggregateNameToken

    ''' <summary>
    ''' Return the type of the identifying token.  For subs this is SubToken, for classs this is ClassToken, etc
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected MustOverride ReadOnly Property IdentifyingTokenType As Type
    Protected MustOverride Function CreateModifierCollection(tokens As TokenCollection, startIndex As Integer, endIndex As Integer) As ModifierTokenCollection

    Sub New()
        MyBase.New
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)

        'This routine sets up project specific idenfier definitions for the line
        Project.Identifiers.Add(Name)
    End Sub

#Region "Identifier definitions"

    Private m_Labels As Hashtable

    Public Property Labels() As Hashtable
        Get
            ' Created on first read, so Labels never returns Nothing.
            If IsNothing(m_Labels) Then m_Labels = New Hashtable
            Return m_Labels
        End Get
        Set(value As Hashtable)
            m_Labels = value
        End Set
    End Property
#End Region

#Region "Create Routine"

    Public Overrides Function IsNamedAggregateLogicalLine() As Boolean
        Return True
    End Function

#End Region

#Region "Parse Routine"

    Public StaticVariables As New Hashtable

    ''' <summary>
    ''' Modifiers (public, private, shared, etc)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Property Modifiers() As ModifierTokenCollection
        Get
            Return m_Modifiers
        End Get
        Set(ByVal Value As ModifierTokenCollection)
            m_Modifiers = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the field directly so that asking does not create an empty collection the way the
    ''' Arguments getter would.
    ''' </summary>
    Public Function HasArguments() As Boolean
        If m_Arguments Is Nothing Then Return False
        Return (m_Arguments.ContentsCount > 0)
    End Function


    ''' <summary>
    ''' Arguments given in any function, sub, or property.  Can be shared or byref.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Property Arguments As ArgumentDefinitionCollection
        Get
            ' Created on first read; setting Nothing only resets it, and the next read returns a
            ' new empty collection.
            If IsNothing(m_Arguments) Then m_Arguments = New ArgumentDefinitionCollection
            Return m_Arguments
        End Get
        Set(ByVal Value As ArgumentDefinitionCollection)
            m_Arguments = Value
        End Set
    End Property

    ''' <summary>
    ''' The type of the function, sub, etc
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Property Type As IIdentifierDefinition
        Get
            Return m_Type
        End Get
        Set(ByVal Value As IIdentifierDefinition)
            m_Type = Value
        End Set
    End Property

    Public Property [Implements]() As ImplementsClauses
        Get
            If IsNothing(m_Implements) Then m_Implements = New ImplementsClauses
            Return m_Implements
        End Get
        Set(ByVal Value As ImplementsClauses)
            m_Implements = Value
        End Set
    End Property

    'Default to not returning anything - only a few statements (FunctionOrSubLine) override this
    Protected Overridable Function ReturnTypeRequired() As Boolean
        Return False
    End Function

    Protected Overrides Function Parse() As Boolean
        Dim asTypeToken As Token = Nothing
        ' -1 means the line has no As clause; later checks depend on that value.
        Dim typeIndex As Integer = AsTokenIndex()
        ' A declaration needs at least the keyword and a name.
        If LogicalTokenCount() < 2 Then Return False
        If IsRoutineLineAbstract() Then CType(Me, RoutineLineAbstract).CheckForExternalRoutine()

        'Find the index of the name token - the one after (sub|class|delegate|namespace|...)
        Dim NameIndex As Integer = Me.IndexOfFirstTokenType(IdentifyingTokenType, 0)
        ' Without the identifying keyword this is not a line of this type.
        If NameIndex = -1 Then Return False

        'Parse the modifiers
        Dim firstToken As Token = FirstLogicalToken()
        If IsNothing(firstToken) Then Return False
        ' Modifiers are every token from the first logical token up to the one before the keyword,
        ' e.g. Public Shared in "Public Shared Sub Foo".
        Me.Modifiers = CreateModifierCollection(Me.Tokens, firstToken.LogicalLineIndex, NameIndex - 1)
        ' A Default modifier makes this line the containing type's default property.
        If Modifiers.IsDefault AndAlso ContainingTypeLine() IsNot Nothing Then ContainingTypeLine.DefaultProperty = Me

        'Next token after the modifiers
        If NameIndex + 1 >= Me.Tokens.ContentsCount Then Return False
        Dim nameToken As Token = Me.Tokens.Contents(NameIndex + 1)
        Dim nextLogicalToken As Token = nameToken.NextLogicalToken

        ' "Sub(" or "Function(" with no name is a multi-line lambda. The paren then starts the
        ' argument scan, and Name stays unset.
        If nameToken IsNot Nothing AndAlso nameToken.IsLeftParenToken AndAlso IsFunctionOrSubLine() Then
            CType(Me, FunctionOrSubLine).IsMultiLineLambda = True
            nextLogicalToken = nameToken
        Else
            Me.Name = CreateNameToken(nameToken)
        End If

        ' Type lines stop after the name; they have no argument list or return type to parse.
        If IsTypeLine() Then Return True

        Dim startArgumentList As Integer
        Dim rightParenIndex As Integer

        'If we haven't hit EOL yet, check for (...), for an array (C() As Integer), or Of...()
        If nextLogicalToken IsNot Nothing AndAlso nextLogicalToken.IsLeftParenToken Then
            Dim leftParenToken As LeftParenToken = nextLogicalToken

            'Dim Of...() - unfortunately these statements are in the parens just to make it harder!
            '   Sub Test(Of T as Class)...
            '   Sub Test(Of T)...
            nextLogicalToken = nextLogicalToken.NextLogicalToken()
            ' A first paren followed by Of holds generic parameters. The range excludes both
            ' parens.
            If nextLogicalToken IsNot Nothing AndAlso nextLogicalToken.IsOfToken AndAlso leftParenToken.MatchingRightParenToken IsNot Nothing Then
                Me.GenericArguments = New GenericTypeDefinitionCollection(Me, leftParenToken.LogicalLineIndex + 1, leftParenToken.MatchingRightParenToken.LogicalLineIndex - 1)

                nextLogicalToken = leftParenToken.MatchingRightParenToken.NextLogicalToken
                ' A second paren after the Of list is the real argument list. The GoTo keeps these
                ' indexes, because the first-paren search below would find the Of paren instead.
                If nextLogicalToken IsNot Nothing AndAlso nextLogicalToken.IsLeftParenToken Then
                    startArgumentList = nextLogicalToken.LogicalLineIndex
                    rightParenIndex = CType(nextLogicalToken, LeftParenToken).MatchingRightParenToken.LogicalLineIndex
                    'now have start and end for the argument list
                    GoTo hasArgumentIndexes 'skip setting to nothing which is required otherwise
                End If
            End If
        End If

        'Not Of...(), just a normal argument-list
        Me.Arguments = Nothing
        ' Otherwise the first left paren after the keyword is taken as the argument list (not one
        ' of an attribute before the modifiers).
        startArgumentList = Me.IndexOfFirstTokenType(GetType(LeftParenToken), NameIndex)
        ' With no paren the values are -1 and 0, so the check below sees start = end - 1, treats
        ' it as an empty list and builds no arguments.
        rightParenIndex = 0

        'Get the arguments, if any
        If startArgumentList <> -1 Then
            Dim rightParenToken As RightParenToken = CType(Tokens.Contents(startArgumentList), LeftParenToken).MatchingRightParenToken
            ' An unmatched paren fails the parse.
            If rightParenToken Is Nothing Then Return False
            rightParenIndex = rightParenToken.LogicalLineIndex
            If rightParenIndex = -1 Then Return False
        End If
hasArgumentIndexes:
        'Check for a () argument list - and make sure they don't mean and array declaration 
        '  This happens inside function declarations as Foo () vs End Function
        If startArgumentList <> rightParenIndex - 1 AndAlso (typeIndex = -1 OrElse startArgumentList <= typeIndex) Then
            ' An empty () gives start = end - 1 and is skipped. A paren that comes after As is
            ' part of the type, as in As Integer(), not an argument list. For "Function F(a As
            ' Integer)" the paren at index 2 and the right paren at 6 give argument tokens 3 to 5.
            Me.Arguments = New ArgumentDefinitionCollection(Me, startArgumentList + 1, rightParenIndex - 1)

            If IsRoutineLineAbstract() Then
                Dim r = CType(Me, RoutineLineAbstract)
                ' For an extension method the first argument becomes ExtensionArgument and is
                ' removed, so Arguments holds only the remaining parameters.
                If r.IsExtensionMethod AndAlso Me.Arguments.ContentsCount > 0 Then
                    r.ExtensionArgument = CType(Me.Arguments(0), ArgumentDefinition)
                    Arguments.RemoveFirstDefinition()
                End If
            End If
        End If

        'Must get return type after array definitions
        Me.Type = Nothing : IsInferredType = False    'In case a previous pass found a type but this pass has an inferred type and doesn't

        If typeIndex = -1 Then
            If ReturnTypeRequired() Then
                'If no type is given, VB Function (or property) defaults to return type object which is the default of these line types
                'I went back and forth about whether or not to make this default to object - but if objects return type isn't set it's marked as an error
                ' and if all others have return types set to object it's more likely to be an error in the last place someone mistyped
                Me.Type = New TypeNameToken(Me.Tokens, LastLogicalTokenIndex + 1, "Object", LastLogicalToken.IsInAttribute, LastLogicalToken.PhysicalLinePos + 1)
                IsInferredType = True
            End If
        ElseIf typeIndex = Me.Tokens.ContentsCount - 1 Then
            ' An As that is the last token has no type after it.
            Return False 'Something wrong
        Else
            Dim arrayTokenStartIndex As Integer
            'The array definition may come after the As type (Function Test() As Integer())
            If Me.Tokens.Token(typeIndex + 1).IsAttributeStartToken Then
                'we may have return attributes here Function Test() As <XmlElement("Test")>Integer()
                'Find the start and end of the attributes
                Dim i As Integer = typeIndex + 2
                ' Walks to the attribute end token. If none is found it stops at the last token,
                ' and the type is taken from the token after i.
                While i < Me.Tokens.ContentsCount - 1 AndAlso Not Me.Tokens.Token(i).IsAttributeEndToken
                    i += 1
                End While
                Me.TypeAttributes = New ReturnAttributeTokenCollection(Me.Tokens, typeIndex + 1, i)
                arrayTokenStartIndex = i + 1
            Else
                arrayTokenStartIndex = typeIndex + 1
            End If

            'Comes back with (1) and (1,2) arrays wrong in the array definition
            asTypeToken = Me.Tokens.Token(arrayTokenStartIndex)
            'Function New x() As New Bar
            If asTypeToken.IsNewToken AndAlso IsPropertyLine() Then
                CType(Me, PropertyLine).HasNewBeforeType = True
                arrayTokenStartIndex += 1
                asTypeToken = Me.Tokens.Token(arrayTokenStartIndex)
            End If

            Me.Type = New TypeNameToken(asTypeToken)

            'Handle  Dim x as byte?
            If Me.Name IsNot Nothing AndAlso Me.Name.IsNullable Then
                CType(Me.Type, TypeNameToken).IsNullable = True
            End If


            ' A paren right after the type is either a generic argument list (Of ...) or an array
            ' suffix. After a generic list, a further paren is the array part and runs to the last
            ' right paren on the line.
            If arrayTokenStartIndex + 1 < TokenCount AndAlso Token(arrayTokenStartIndex + 1).IsLeftParenToken Then
                'we have something of form (...)  after the type, check for generics first then array type
                Dim asTypeRightSide As Integer = CType(Token(arrayTokenStartIndex + 1), LeftParenToken).MatchingRightParenToken.LogicalLineIndex
                If Token(arrayTokenStartIndex + 2).IsOfToken Then
                    ' Dim r as Foo(Of T) as byte
                    ReturnGenericDefinition = New GenericTypeDefinitionCollection(Me, arrayTokenStartIndex + 2, asTypeRightSide - 1)
                    If asTypeRightSide + 1 < TokenCount - 1 AndAlso Token(asTypeRightSide + 1).IsLeftParenToken Then
                        ArrayDefinition = New ArrayDefinitionTokenCollection(Me.Tokens, asTypeRightSide + 1, Me.IndexOfLastTokenType(GetType(RightParenToken)))
                    End If
                ElseIf asTypeToken.PrevLogicalToken Is Nothing OrElse asTypeToken.PrevLogicalToken.IsNewToken = False Then 'If Function New X() As New Y(Z)...
                    ' Otherwise the paren group is an array suffix that runs to the last right
                    ' paren on the line.
                    asTypeRightSide = IndexOfLastTokenType(GetType(RightParenToken))
                    ArrayDefinition = New ArrayDefinitionTokenCollection(Me.Tokens, arrayTokenStartIndex + 1, asTypeRightSide)
                End If
            End If

        End If
        'the last one in the line is the implements list.  Can't use IndexOf because can only have implements [type] on end, not in the middle.
        Dim implementsIndex As Integer = Me.IndexOfLastTokenType(GetType(ImplementsToken))
        ' Implements runs from the last Implements token to the last logical token.
        If implementsIndex <> -1 Then
            ' Implements as the final token has nothing to implement.
            If implementsIndex = Me.Tokens.ContentsCount - 1 Then Return False
            Me.Implements = New ImplementsClauses(Me, implementsIndex + 1, Me.LastLogicalToken.LogicalLineIndex)

            'Means we redefine interface function with new name.  Remove x as being a reference to a variable.
            Me.Implements.RemoveFromIdentifierReferenceTokens()
        End If

        'If either of the next two 'ends' get reached then it became a sub/properly line so we
        ' don't have handles or default values to worry about.
        Dim handlesIndex As Integer = Me.IndexOfLastTokenType(GetType(HandlesToken))
        ' Handles applies only to Sub lines. The result of ParseHandles becomes the result of
        ' Parse, and the property default scan is skipped.
        If handlesIndex <> -1 AndAlso IsSubLine() Then
            Return CType(Me, SubLine).ParseHandles(handlesIndex + 1)
        ElseIf IsPropertyLine() Then
            ' The default-value scan starts after the argument list's right paren when there is
            ' one, otherwise after the name.
            Dim start As Token = nextLogicalToken
            If nextLogicalToken IsNot Nothing AndAlso rightParenIndex > nextLogicalToken.LogicalLineIndex Then
                start = Token(rightParenIndex)
            End If

            'Check for default values for properties
            If asTypeToken IsNot Nothing AndAlso asTypeToken.LogicalLineIndex > nextLogicalToken.LogicalLineIndex Then
                'Only check after the as type.  This makes sure we skip over anything
                '  within parens (array definitions) or object initializers - {foo = bar}
                start = asTypeToken
            End If
            ' Whole paren groups are jumped to their matching right paren, so an = inside
            ' arguments or array bounds is not taken as the default.
            Do While start IsNot Nothing
                If start.IsLeftParenToken Then start = CType(start, LeftParenToken).MatchingRightParenToken
                If start.IsEqualsToken Then
                    Dim defaultValueIndex As Integer = start.LogicalLineIndex + 1
                    Dim defaultValueEndIndex As Integer = Tokens.LastLogicalToken.LogicalLineIndex
                    ' The default stops before a later Implements: "Property P As Integer = 5
                    ' Implements I.P" gives just 5.
                    If implementsIndex > defaultValueIndex AndAlso implementsIndex < defaultValueEndIndex Then defaultValueEndIndex = implementsIndex - 1
                    CType(Me, PropertyLine).DefaultValue = New VariableInitializerTokenCollection(Me.Tokens, defaultValueIndex, defaultValueEndIndex, Nothing)
                    Exit Do
                End If
                start = start.NextLogicalToken
            Loop
            ' With no = found, "Property P As New Bar" makes New Bar the default. Here
            ' nextLogicalToken is As and the token after it is New.
            If CType(Me, PropertyLine).DefaultValue Is Nothing AndAlso nextLogicalToken IsNot Nothing AndAlso nextLogicalToken.NextLogicalToken IsNot Nothing AndAlso nextLogicalToken.NextLogicalToken.IsNewToken Then
                'Function New1() As New Bar -> declares a default property of type Bar
                'Function New1() As New Bar("Test") -> declares a default property of type Bar and initializes it to the "Test" constructor
                CType(Me, PropertyLine).DefaultValue = New VariableInitializerTokenCollection(Me.Tokens, nextLogicalToken.LogicalLineIndex + 1, Me.Tokens.LastLogicalToken.LogicalLineIndex, Nothing)
            End If
            Return True
        End If
        Return True
    End Function

#End Region

#Region "Lookup Routines"

    Public Overridable Function TakesArguments() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Compares the fully qualified name with the project startup object case-insensitively. It is
    ''' true only when the line has no MAIN identifier.
    ''' </summary>
    Public Overrides ReadOnly Property IsStartupObject() As Boolean
        Get
            Try
                If Project.StartupObject Is Nothing Then Return False
                If Not Name Is Nothing AndAlso Not Project Is Nothing AndAlso Name.FullyQualifiedName.ToUpper = Project.StartupObject.ToUpper AndAlso Not Identifiers()("MAIN") Then Return True
                Return False
            Catch ex As Exception
                HandleException(ex)
                Return False
            End Try

        End Get
    End Property
#End Region

#Region "Update Routine"
    ''' <summary>
    ''' Members at top level or directly inside a namespace that carry a module name are forced
    ''' shared, since a module becomes a class.
    ''' </summary>
    Public Sub ForceSharedIfInModule()
        'If it has a moduleName then it needs to be shared.  this is identical to the like statement above in GetClassNameFromIdentifier
        If ContainingTypeLine() Is Nothing OrElse ContainingTypeLine.IsNamespaceLine Then
            If Not Name Is Nothing AndAlso Name.ModuleName <> "" Then Modifiers.ForceShared()
        End If
    End Sub
#End Region

#Region "VBCodeProblems"
    Public Overrides Sub InsertVBCodeProblems()
        MyBase.InsertVBCodeProblems()
    End Sub

#End Region

    ''' <summary>
    ''' A line break follows the attributes so they sit on their own line above the declaration. The
    ''' result is empty when there are none.
    ''' </summary>
    Public Function TypeAttributesToTargetLanguage() As String
        If IsNothing(TypeAttributes) Then Return ""
        Return TypeAttributes.ToTargetLanguage() & vbCrLf
    End Function


    ''' <summary>
    ''' A label starting with a digit gets leading underscores until no existing label matches,
    ''' ignoring case. For example "10" becomes "_10", or "__10" if a label _10 already exists.
    ''' Blank labels are returned unchanged.
    ''' </summary>
    Public Function ConvertNumberedLabel(label As String) As String
        Try
            Dim lab = Trim(label)
            If lab.Length = 0 Then Return label
            If Not IsDigit(Left(label, 1)) Then Return label

            lab = "_" & lab
            Dim labels = AllLabelLinesHt()
            While labels.Contains(lab.ToUpper)
                lab = "_" & lab
            End While

            Return lab
        Catch ex As Exception
            HandleException(ex)
            Return label
        End Try
    End Function

    Private Function AllLabelLinesHt() As Hashtable
        Dim ht As New Hashtable
        For Each ll As LabelLine In AllLabelLines().Contents
            ' Keys are upper-cased for case-insensitive lookup. Two labels differing only in case
            ' make Add throw, and ConvertNumberedLabel then returns the label unchanged.
            ht.Add(ll.Name.Value.ToUpper, ll.Name.Value)
        Next

        Return ht
    End Function

End Class
