''' <summary>
''' Represents one variable declared on a VB declaration line and renders it as a C# field or local
''' declaration. The constructor scans the declarator's tokens for WithEvents, and the factory
''' overrides give the base class a VariableNameToken and VariableInitializerTokenCollection bound
''' to this definition. ToTargetLanguage assembles attributes, type, name and initializer from
''' InitialValueToTargetLanguage, the static and non-static initializer checks and
''' ShouldCreateDefaultValue, which may make CreateDefaultValue fill Value for a second pass.
''' SetInferredType and RenameForStatic change Type, Name and the name's references, so output
''' reflects them only if they run before ToTargetLanguage.
''' </summary>
Public Class VariableDefinition : Inherits VariableConstantDefinition
    ''' <summary>
    ''' Set by the constructor when any token in the declarator's range is a WithEvents keyword.
    ''' </summary>
    Public [WithEvents] As Boolean
    ''' <summary>
    ''' Guard that makes RenameForStatic run at most once; it is set before the operator-line check,
    ''' so such a variable counts as renamed even though its name is kept.
    ''' </summary>
    Public IsRenamedForStatic As Boolean
    ''' <summary>
    ''' The VB name before RenameForStatic replaced it; stays Nothing when the variable was never
    ''' renamed.
    ''' </summary>
    Public OriginalName As String
    ''' <summary>
    ''' When True, ToTargetLanguage skips the static-local branch that emits a companion
    ''' _Initialized flag and writes the initializer normally.
    ''' </summary>
    Public OutputAsStaticVarCommentsOrInitialization As Boolean = False
    Public Sub New()
    End Sub
    ''' <summary>
    ''' The base constructor handles the range; this loop only checks tokens startIndex through
    ''' endIndex inclusive for WithEvents.
    ''' </summary>
    Public Sub New(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(line, startIndex, endIndex)
        Dim t As Token
        For k As Integer = startIndex To endIndex
            t = line.Tokens.Contents(k)
            If t.IsWithEventsToken Then
                [WithEvents] = True
                ' Detaches the keyword from the identifier-reference tokens, so it is not treated
                ' as a name reference.
                t.RemoveFromIdentifierReferenceTokens()
            End If
        Next
    End Sub

    Public Overrides Function IsVariableDefinition() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Supplies a VariableNameToken, whose constructor may rename a name that equals its enclosing
    ''' type.
    ''' </summary>
    Protected Overrides Function CreateNameToken(ByVal t As Token) As VariableConstantNameToken
        Return New VariableNameToken(t)
    End Function

    ''' <summary>
    ''' Initializer over tokens startIndex..endIndex, linked back to this definition.
    ''' </summary>
    Protected Overrides Function CreateValue(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As VariableConstantInitializerTokenCollection

        Return New VariableInitializerTokenCollection(tokens, startIndex, endIndex, Me)

    End Function

    ''' <summary>
    ''' Empty initializer bound to this definition; CreateDefaultValue uses the same constructor
    ''' before setting a literal.
    ''' </summary>
    Protected Overrides Function CreateValue() As VariableConstantInitializerTokenCollection
        Return New VariableInitializerTokenCollection(Me)
    End Function

    ''' <summary>
    ''' Builds "[attributes]type name[ = value];". The loop runs at most twice: a first pass with no
    ''' initializer may call CreateDefaultValue, and the second pass re-reads the new value. For
    ''' example, a routine's "Dim n As Integer" with AlwaysInitializeVariables set gets a default on
    ''' pass one, then " = " plus that default and the closing ";" on pass two.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim b As New System.Text.StringBuilder
        If Not IsNothing(Attributes) Then b.Append(Attributes.ToTargetLanguage)
        b.Append(TypeToTargetLanguage())
        b.Append(" ")
        Dim s As String
        ' A variable named Now, in any case, keeps its VB spelling rather than going through
        ' Name.ToTargetLanguage; s is also reused for the _Initialized flag name.
        If Name.Value.ToUpper = "NOW" Then
            s = Name.Value
        Else
            s = Name.ToTargetLanguage()
        End If
        b.Append(s)
        Dim loopCt As Integer = 0
        Dim v As String
        Do
            loopCt += 1

            ' Recomputed on each pass so the second pass sees the value CreateDefaultValue stored.
            v = InitialValueToTargetLanguage.Trim
            ' A class-level field whose initializer needs instance state is emitted without it;
            ' this returns at once, skipping the trailing cleanup and semicolon below.
            If IsClassDeclaration() Then
                If ApplicationSettings.PutNonStaticInitializersIntoConstructors Then
                    If HasNonStaticInitializer() Then
                        v = "; // LorneRex Note: Initial value cannot be assigned here since it is non-static.  Assignment has been moved to the class constructors."
                        b.Append(v)
                        Return b.ToString()
                    End If
                End If
            End If

            ' A static local whose initializer reads arguments, loop, With, LINQ or routine
            ' variables cannot be initialized once at declaration, so it is declared bare,
            ' followed by a "<modifiers> bool <name>_Initialized = false" flag that the final ";"
            ' closes.
            If Not OutputAsStaticVarCommentsOrInitialization Then
                If Not IsNothing(Line) Then
                    If Not IsNothing(Line.Modifiers) Then
                        If Line.Modifiers.IsStatic Then
                            If InitialValueSetFromLocalVars() Then
                                b.Append(";")
                                b.Append(vbCrLf)
                                b.Append(Line.Modifiers.ToTargetLanguage & " bool " & s & "_Initialized = false")
                                Exit Do
                            End If
                        End If
                    End If
                End If
            End If

            ' Locals and shared members with a nonempty initializer finish here; other
            ' declarations fall through to the struct and default-value checks.
            If Not IsClassDeclaration() OrElse IsShared() Then 'Is it legal to set the initial value of a static variable of a class?
                If v.Length > 0 Then
                    b.Append(" = ")
                    b.Append(v)
                    Exit Do
                End If
            End If

            ' A struct without initializer gets " = new T()", except when declared inside a
            ' structure, where nothing is appended.
            If v = "" AndAlso Not IsNothing(Type) AndAlso Type.IsStruct Then
                If Not Line Is Nothing AndAlso Not Line.ContainingStructureLine Is Nothing Then
                    'Because VB6 struct initialization cannot be simply converted to our target language struct initialization (because, in the case of the target language, it would also involve constructors), set initialization of member variables only occurs in class or module constructors in our target language.
                Else
                    b.Append(" = new " & TypeToTargetLanguage() & "()")
                    Exit Do
                End If
            End If
            ' The loopCt = 1 guard lets CreateDefaultValue run only once, so the loop ends on pass
            ' two even if the default came out empty.
            If v = "" AndAlso ShouldCreateDefaultValue() AndAlso loopCt = 1 Then
                CreateDefaultValue()
            Else
                If v <> "" Then
                    b.Append(" = ")
                    b.Append(v)
                End If
                Exit Do
            End If
        Loop

        Dim defn As String = b.ToString()
        ' Strips doubled parentheses: "int() x()()" finds "() " at position 4, keeps "int", then
        ' takes " x()" from position 6 for 11 - 4 - 3 = 4 chars, giving "int x()"; without "() "
        ' only the last "()" is dropped.
        If Right("    " & defn, 4) = "()()" Then
            Dim i As Integer
            i = InStr(defn, "() ")
            If i > 0 Then
                defn = Left(defn, i - 1) & Mid(defn, i + 2, defn.Length - i - 3)
            Else
                defn = Left(defn, defn.Length - 2)
            End If
        End If
        ' An initializer that is a single XML token is returned without a semicolon.
        If Not IsNothing(Value) AndAlso Value.ContentsCount = 1 AndAlso Value.Token(0).IsXMLToken Then Return defn

        ' A trailing "+" or a following XML line means the expression continues, so no semicolon
        ' is added.
        If Right(defn, 1) = "+" OrElse (Not Line Is Nothing AndAlso Not Line.NextLogicalLine Is Nothing AndAlso Line.NextLogicalLine.IsXMLLine) Then Return defn
        Return defn & ";"

    End Function
    ''' <summary>
    ''' True when any identifier in the initializer resolves to something that exists only inside a
    ''' routine: an argument, a For or For Each variable, a With variable, a LINQ variable, a
    ''' property Set value, or a variable declared in a routine. Superclass, unresolved and
    ''' web-service identifiers do not count; an argument definition is caught before the resolution
    ''' type is checked.
    ''' </summary>
    Public Function InitialValueSetFromLocalVars() As Boolean

        For Each idtok As IdentifierReferenceToken In IdentifierRefernceTokensInInitialization()
            Dim rt As ResolutionType = idtok.LastTerm.ResolutionType
            Dim def As IIdentifierDefinition = idtok.Definition
            If Not def Is Nothing AndAlso def.IsArgumentNameToken Then Return True
            Select Case rt
                Case ResolutionType.ARGUMENT,
                     ResolutionType.FOR_VARIABLE_IMPLIED_TYPE,
                     ResolutionType.FOREACH_COLLECTION_ITEM_TYPE,
                     ResolutionType.FOREACH_VARIABLE

                    Return True

                Case ResolutionType.WITH_VARIABLE
                    Return True

                Case ResolutionType.CONTAINING_IDENTIFIER
                    ' Only variables whose declaration line sits inside a routine count;
                    ' module-level fields fall through to the next identifier.
                    If Not def Is Nothing AndAlso def.IsVariableNameToken AndAlso
                       DirectCast(def, vbtocs7.VariableNameToken).LogicalLine.ContainingRoutineLine IsNot Nothing Then
                        Return True
                    End If


                ' These resolution types match but do nothing, so scanning continues.
                Case ResolutionType.SUPERCLASS_IDENTIFIER 'Superclass identifiers
                Case ResolutionType.UNRESOLVED  'Identifer cannot be resolved
                Case ResolutionType.WEB_SERVICE_CLASS

                Case ResolutionType.LINQ_FROM_ALIAS, ResolutionType.LINQ_RANGE_VARIABLE, ResolutionType.LINQ_RANGE_VARIABLE_RESOLUTION
                    Return True

                Case ResolutionType.PROPERTY_SET_VALUE
                    Return True

            End Select
        Next
        Return False
    End Function
    ''' <summary>
    ''' Arrays, For Each variables, declarations outside any routine and locals of
    ''' InitializeComponent never get a default. Otherwise a default is made when
    ''' AlwaysInitializeVariables is set, when detection is on and the variable is read before being
    ''' assigned, or for an IsMllVBFile file. With no Line, the routine checks are skipped and only
    ''' the settings decide.
    ''' </summary>
    Private Function ShouldCreateDefaultValue() As Boolean
        Dim sTypeTarget As String = If(Type Is Nothing, "", Type.ToTargetLanguage)  'sTypeTarget is Nothing if Type.IsEnum is true, and there is no Enum Definition in the code handed to the converter.
        If Not ArrayDefinition Is Nothing Then Return False
        If Line IsNot Nothing AndAlso Line.IsForEachLine Then Return False
        Dim rtnln As RoutineLineAbstract
        If Not Line Is Nothing Then rtnln = Line.ContainingRoutineLine()
        If Not Line Is Nothing AndAlso rtnln Is Nothing Then
            Return False
        ElseIf Not rtnln Is Nothing AndAlso Not rtnln.Name Is Nothing AndAlso rtnln.Name.ToTargetLanguage() = "InitializeComponent" Then
            Return False
        End If

        If vbtocs7.ApplicationSettings.AlwaysInitializeVariables Then Return True
        If vbtocs7.ApplicationSettings.DetectUnitializedVariables AndAlso IsUsedBeforeInitialization() Then Return True
        If Not Line Is Nothing AndAlso
           Not Line.File Is Nothing AndAlso
           Line.File.IsMllVBFile Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Walks each reference of the name; the first one the Term reports as used before
    ''' initialization gives True. A reference passed ByRef to a method whose last dotted name
    ''' segment is TryParse is skipped, since that call assigns it. Exceptions are reported and give
    ''' False.
    ''' </summary>
    Private Function IsUsedBeforeInitialization() As Boolean
        Try
            Dim refn As Integer
            Dim rtn As IdentifierReferenceToken

            For Each rfrnc As Term In Name.References.Contents
                ' refn is a 1-based argument position, hence ContentsCount >= refn and
                ' Contents(refn - 1).
                If rfrnc.Token.IsArgumentInCallingRoutine(refn, rtn) AndAlso
                     Not rtn Is Nothing AndAlso
                     refn > 0 AndAlso
                     Not rtn.Definition Is Nothing AndAlso
                     rtn.Definition.Arguments.ContentsCount >= refn AndAlso
                     DirectCast(rtn.Definition.Arguments.Contents(refn - 1), ArgumentDefinition).IsByRef Then

                    ' "Integer.TryParse" splits to "Integer" and "TryParse"; the last part is
                    ' compared case-insensitively.
                    Dim a As String() = rtn.Value.Split(New Char() {"."c})
                    If a(UBound(a)).ToUpper() = "TRYPARSE" Then Continue For
                End If
                If rfrnc.IsUsedBeforeInitialized(Me) Then Return True 'Variables are often sent to "TryParse" to initialize them.  We need to skip these cases
            Next
            Return False
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Any failure, including a Line that is missing or not a VariableDeclarationLine, is reported
    ''' and yields False.
    ''' </summary>
    Public Function IsShared() As Boolean
        Try
            Return CType(Line, VariableDeclarationLine).Modifiers.IsShared
        Catch ex As Exception
            vbtocs7.HandleException(Project, ex)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Builds the initializer text without the "=": "As New T(args)" becomes "new
    ''' T&lt;generics&gt;(args)", the value is converted to the declared type, an array with no
    ''' value gets "new T" plus the array bounds, and an object variable with a short literal is
    ''' cast to short. Returns "" on any exception.
    ''' </summary>
    Public Function InitialValueToTargetLanguage() As String
        Try
            Dim bldr As New System.Text.StringBuilder
            If HasNewBeforeType Then
                bldr.Append("new ")
                bldr.Append(Type.ToTargetLanguage())
                If GenericTypeValues IsNot Nothing Then bldr.Append(GenericTypeValues.ToTargetLanguage)
                bldr.Append("(")
                ' When the type is a type name, arguments are rendered against its definition
                ' rather than as plain text.
                If Type IsNot Nothing AndAlso Type.IsTypeNameToken Then
                    Dim ctr As IIdentifierDefinition = CType(Type, TypeNameToken).Definition
                    bldr.Append(CallingArgumentsToTargetLanguage(Arguments, ctr, Line))
                Else
                    bldr.Append(Arguments.ToTargetLanguage)
                End If
                bldr.Append(")")
            End If

            Dim defEnumStr As String = ""
            ' With no initializer tokens an enum default returns only the member text, replacing
            ' anything built above.
            If (Value Is Nothing OrElse Value.ContentsCount = 0) Then
                If DefaultEnumValue(defEnumStr) Then Return defEnumStr
            End If

            If Not Value Is Nothing Then
                Dim v As String = Value.ToTargetLanguage
                v = RemoveOutsideParenthesis(v)
                If v.Length > 0 Then
                    ' After "new T(...)" the value follows with a separating space.
                    If HasNewBeforeType Then
                        bldr.Append(" ")
                    Else
                        ' A brace initializer such as "{1, 2}" without New is prefixed with "new",
                        ' the type and the array definition's text.
                        If Left(v, 1) = "{" Then
                            Dim ad As String = ""
                            If Not ArrayDefinition Is Nothing Then ad = ArrayDefinition.ToTargetLanguage
                            bldr.Append("new " & Type.ToTargetLanguage() & ad & " ")
                        End If
                    End If
                    ' Non-array values are converted to the declared type; an Object-typed
                    ' initializer in an explicitly typed variable is also converted from object.
                    If ArrayDefinition Is Nothing And Not (Not Value.FirstLogicalToken Is Nothing AndAlso Value.FirstLogicalToken.IsArrayStartToken) Then
                        v = ConvertToTypeDontForce(v, TypeToTargetLanguage, ValueTypeToTargetType(), Value.Type, Type)
                        ' An Object value in a typed variable: VB converts it at run time.
                        If Not IsInferredType AndAlso IsObjectInitializer() Then v = ModExpressionTypes.ConvertFromObject(v, TypeToTargetLanguage)
                    End If
                    ' A value rendering as null in a variable typed by a generic parameter of the
                    ' enclosing class becomes "default(T)", the parameter matched by name ignoring
                    ' case: in Box(Of T), "Dim x As T = Nothing" gives default(T).
                    If Not Line Is Nothing AndAlso v = "null" AndAlso Not Type Is Nothing AndAlso Type.IsTypeNameToken Then
                        Dim tname As String = CType(Type, TypeNameToken)(0, -1).ToUpper
                        Dim cl As ClassLine = Line.ContainingClassLine(Nothing)
                        If Not cl Is Nothing AndAlso Not cl.GenericTypeDefinitions Is Nothing Then
                            For Each gendef As GenericTypeDefinition In cl.GenericTypeDefinitions.Contents
                                If gendef.GenericTypeName(0, -1).ToUpper = tname Then
                                    v = "default(" & gendef.GenericTypeName(0, -1) & ")"
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    bldr.Append(v)
                End If
            ElseIf Not IsNothing(ArrayDefinition) AndAlso Not IsNothing(Type) AndAlso Not Line Is Nothing AndAlso Not Line.IsForEachLine AndAlso ArrayDefinition.ShouldGenerateInitialValue Then
                bldr.Append("new ")
                bldr.Append(Type.ToTargetLanguage)
                If GenericTypeValues IsNot Nothing Then bldr.Append(GenericTypeValues.ToTargetLanguage)
                bldr.Append(ArrayDefinition.InitialValueArrayDefinition())
            End If

            ' An object variable given a short literal has its whole initializer wrapped by CastTo
            ' with "short".
            If TypeToTargetLanguage() = "object" AndAlso
                Not Value Is Nothing AndAlso Value.IsShortLiteral Then
                Return CastTo(bldr.ToString, "short")
            End If
            Return bldr.ToString
        Catch ex As Exception
            HandleException(ex)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Collects identifier references from the value, constructor arguments, generic type values
    ''' and array bounds, in that order; duplicates stay and the list is empty when there are none.
    ''' </summary>
    Public Function IdentifierRefernceTokensInInitialization() As ArrayList
        Dim l As New ArrayList
        If Not Value Is Nothing Then
            For Each t As Token In Value.Contents
                If t.IsIdentifierReferenceToken Then l.Add(t)
            Next
        End If
        If Not Arguments Is Nothing Then
            For Each args As CallingArgumentTokenCollection In Arguments.Contents
                For Each t As Token In args.Contents
                    If t.IsIdentifierReferenceToken Then l.Add(t)
                Next
            Next
        End If
        If Not GenericTypeValues Is Nothing Then
            For Each t As Token In GenericTypeValues.Contents
                If t.IsIdentifierReferenceToken Then l.Add(t)
            Next
        End If
        If Not ArrayDefinition Is Nothing Then
            For Each t As Token In ArrayDefinition.Contents
                If t.IsIdentifierReferenceToken Then l.Add(t)
            Next
        End If

        Return l
    End Function
    ''' <summary>
    ''' Finds a default member for an enum nested inside an external .NET type, via reflection,
    ''' taking the field at index 1 of GetMembers. Reflection failures are swallowed; Keys then gets
    ''' its own fixed default. Any other failure gives False.
    ''' </summary>
    Private Function DefaultEnumValue(ByRef defaultEnumString As String) As Boolean
        Try
            Try
                If Not Type Is Nothing AndAlso
                   Not Type.Type Is Nothing AndAlso
                   Not Type.Type.Type Is Nothing AndAlso
                   Type.ToTargetLanguage Like (Type.Type.Type.FullName & ".*") Then
                    ' tstr is the rendered type minus "FullName."; a type rendering as
                    ' "Outer.Inner" with FullName "Outer" gives "Inner".
                    Dim tstr As String = Right(Type.ToTargetLanguage, Type.ToTargetLanguage.Length - Type.Type.Type.FullName.Length - 1)
                    Dim mmbrinfo = CType(Type.Type, ExternalType).m_Type.GetMember(tstr)(0)
                    If mmbrinfo.MemberType = Reflection.MemberTypes.NestedType AndAlso
                        CType(mmbrinfo, System.Type).IsEnum Then

                        Dim mmbr = GetMembers(CType(mmbrinfo, System.Type))(1)
                        defaultEnumString = Type.Type.Type.FullName & "." & tstr & "." & DirectCast(mmbr, Reflection.FieldInfo).Name
                        Return True
                    End If
                End If
            Catch ex As Exception
                'Can occur when running on the web
            End Try
            If Not Type Is Nothing AndAlso
                Not Type.Type Is Nothing AndAlso
                Not Type.Type.Type Is Nothing Then
                Dim tp As String = Type.Type.Type.FullName
                ' System.Windows.Forms.Keys gets Keys.A as its default text.
                If tp = "System.Windows.Forms.Keys" Then
                    defaultEnumString = "System.Windows.Forms.Keys.A"
                    Return True
                End If

            End If
            Return False
        Catch ex As Exception
            'Could occur if running on the web (MetaSharp does not have a Reflection.Emit.ModuleBuilder like our desktop version does)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Acts only when the initializer renders empty, replacing Value with a literal-only
    ''' collection: null for arrays or an unknown type, "new S()" for a struct type with a
    ''' definition, else DefaultValueForType's text.
    ''' </summary>
    Public Sub CreateDefaultValue()
        If InitialValueToTargetLanguage() = "" Then
            Value = New VariableInitializerTokenCollection(Me)
            If ArrayDefinition IsNot Nothing OrElse Type Is Nothing Then
                Value.LiteralValue = "null"
            ElseIf Type IsNot Nothing AndAlso Type.IsTypeNameToken AndAlso CType(Type, TypeNameToken).Definition IsNot Nothing AndAlso CType(Type, TypeNameToken).Definition.IsStruct Then
                Dim sType As String = TypeToTargetLanguage()
                Value.LiteralValue = "new " & sType & "()"
            Else
                'VB Difference::VB always initializes memory to the default value.  In our target language, we will do that explicitly.  This is important since memory not explicitly initialized in out target language can have garbage in it if it is reused on the heap.
                Value.LiteralValue = DefaultValueForType(TypeToTargetLanguage(), Nothing, Type)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gives a static local a class-level name "&lt;routine&gt;_&lt;name&gt;" and rewrites Name and
    ''' every nonempty reference text to it. A variable in an operator routine is flagged as renamed
    ''' but keeps its name.
    ''' </summary>
    Public Sub RenameForStatic()

        If IsRenamedForStatic Then Exit Sub

        IsRenamedForStatic = True

        If Line.ContainingRoutineLine.IsOperatorLine() Then Exit Sub 'In some cases, the operator line is just an empty vestige of the function (string '|') is just the name for a constructor for a nullable struct

        OriginalName = Name.Value


        Dim newN As String = MakeStaticVariableName()
        Name.Value = newN
        For Each trm As Term In Name.References.Contents
            If trm.Text.Length > 0 Then
                trm.Text = newN
            End If
        Next
    End Sub
    ''' <summary>
    ''' Constructors use the class name and destructors "Destructor" as the routine part. It climbs
    ''' to the enclosing class or module and makes the name unique in its StaticVariables table:
    ''' "Foo_n", then "Foo_n2", "Foo_n3", and registers it. With no class or module, the
    ''' unregistered base name is returned.
    ''' </summary>
    Private Function MakeStaticVariableName() As String
        Dim rtnln As RoutineLineAbstract = Line.ContainingRoutineLine()
        Dim rtnName As String = rtnln.Name.ToTargetLanguage
        If rtnln.IsConstructorLine() Then
            rtnName = rtnln.ContainingClassLine(Nothing).Name.ToTargetLanguage()
        ElseIf rtnln.IsDestructorLine() Then
            rtnName = "Destructor"
        End If
        Dim nqName As String = rtnName & "_" & Name.ToTargetLanguage

        Dim ln As LogicalLine = rtnln.Parent
        Do While Not ln Is Nothing AndAlso Not ln.IsClassLine AndAlso Not ln.IsModuleLine
            ln = ln.Parent
        Loop
        If ln Is Nothing Then
            ShouldntGetHere()
            Return nqName
        End If
        Dim sv As Hashtable = CType(ln, NamedAggregrateLogicalLine).StaticVariables
        Dim sfx As String = ""
        Dim stName As String = nqName
        Do While sv.Contains(stName)
            If sfx = "" Then
                sfx = "2"
            Else
                sfx = CStr(CInt(sfx) + 1)
            End If
            stName = nqName & sfx
        Loop
        sv.Add(stName, "")
        Return stName
    End Function
    ''' <summary>
    ''' ReadOnly members give False. Otherwise True when the initializer needs instance state: Me in
    ''' the constructor arguments, a property, a self-reference, a method other than a constructor
    ''' ("*.New") or System.Array.Empty, a variable with no value or whose value is a single
    ''' identifier, or a non-shared declared variable. Unresolved names count unless they start with
    ''' "Global" or follow New.
    ''' </summary>
    Public Function HasNonStaticInitializer() As Boolean
        If Line.Modifiers.IsReadOnly() Then Return False 'Variables declared "ReadOnly" can only be assigned values in the constructor, so they must be initialized in non-static member variables and constructors.
        Dim tlist As New ArrayList
        If Not Value Is Nothing Then tlist = Value.IdentifierReferenceTokens()
        For Each args As CallingArgumentTokenCollection In Arguments.Contents
            For Each t As Token In args.Contents
                If t.IsIdentifierReferenceToken Then
                    tlist.Add(t)
                ElseIf t.IsMeToken Then
                    Return True
                End If
            Next
        Next
        If Not ArrayDefinition Is Nothing Then
            For Each t As Token In ArrayDefinition.Contents
                If t.IsIdentifierReferenceToken Then tlist.Add(t)
            Next
        End If
        If tlist.Count = 0 Then Return False

        For Each t As Token In tlist
            If t.IsIdentifierReferenceToken Then
                Dim def As IIdentifierDefinition = CType(t, IdentifierReferenceToken).Definition
                If Not def Is Nothing Then
                    If def.IsProperty Then Return True
                    If def Is Name Then Return True 'It is recursive.  I doubt this would have a static definition, but I guess it might in a simple case.  Better safe than sorry
                    If def.IsMethod AndAlso
                       Not def.FullName Like "*.New" AndAlso
                       def.FullName() <> "System.Array.Empty" Then
                        Return True
                    End If
                    If def.IsVariableNameToken Then
                        Dim vtok As VariableNameToken = DirectCast(def, VariableNameToken)
                        Dim tdef As VariableConstantDefinition = vtok.Definition
                        ' Tokens whose definition details are missing are skipped rather than
                        ' counted.
                        If tdef Is Nothing Then Continue For
                        If tdef.Value Is Nothing Then Return True
                        If tdef.Value.ContentsCount = 1 AndAlso tdef.Value.Token(0).IsIdentifierReferenceToken Then Return True
                        Dim ln As LogicalLine = vtok.LogicalLine
                        If ln Is Nothing Then Continue For
                        If Not ln.IsVariableDeclarationLine Then Continue For
                        If ln.Modifiers Is Nothing Then Continue For
                        If Not ln.Modifiers.IsShared Then Return True
                    End If
                Else
                    'Can be a variable of another module or enum etc.
                    If Not t.Value Like "Global*" Then
                        If t.PrevLogicalToken Is Nothing OrElse Not t.PrevLogicalToken.IsNewToken Then Return True

                    End If
                End If
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' True when every reference with a line is on fe or on a line nested inside it; references
    ''' without a line are ignored, and no references at all gives True. False when Name or its
    ''' references are missing, or on an exception.
    ''' </summary>
    Public Function RefersOnlyToForeachLoop(ByVal fe As ForEachLine) As Boolean
        Try
            If Not Name Is Nothing AndAlso
               Not Name.References Is Nothing Then

                For Each rfrnc As Term In Name.References.Contents
                    If Not rfrnc.LogicalLine Is Nothing AndAlso rfrnc.LogicalLine IsNot fe Then
                        For Each lln As LogicalLine In rfrnc.LogicalLine.ContainingLines
                            If lln Is fe Then GoTo NextReference
                        Next
                        Return False

                    End If
NextReference:
                Next
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            vbtocs7.HandleException(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets Type from the initializer: the expression type, else the token type unless empty or
    ''' object, else "var" for an eligible local, else Value.Type. Variable and enum-member
    ''' definitions are replaced by their types, and arrays by the literal's inferred type or the
    ''' current Type. Exceptions are reported and leave Type unchanged.
    ''' </summary>
    Public Sub SetInferredType()
        Try
            If Value Is Nothing Then Exit Sub
            Dim def As IIdentifierDefinition = InitializerType()
            If def Is Nothing Then
                ' The type the initializer's tokens give ("" when they cannot tell).
                Dim tt As String = Value.TypeToTargetType(True)
                If tt <> "" AndAlso tt <> "object" AndAlso Name IsNot Nothing Then def = New vbtocs7.TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, tt, Name.IsInAttribute, Name.PhysicalLinePos)
            End If
            ' A local whose initializer's type cannot be told here is declared var: C# infers it
            ' from the same initializer as VB does.
            If def Is Nothing AndAlso CanBeVar() Then def = New vbtocs7.TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, "var", Name.IsInAttribute, Name.PhysicalLinePos)
            If def Is Nothing Then def = Value.Type
            If def Is Nothing Then Exit Sub
            ' "Dim b = a" takes a's declared type.
            If def.IsVariableNameToken Then def = CType(def, VariableNameToken).Type
            ' An enum member initializer, as "Dim c = Color.Red", uses the enum's name as the
            ' type.
            If def.IsTokenDefinition AndAlso CType(def, Token).IsEnumMemberNameToken Then
                Dim ln As EnumLine = CType(def, Token).LogicalLine.ContainingEnumLine
                If Not ln Is Nothing Then def = ln.Name
            End If

            If Not ArrayDefinition Is Nothing AndAlso
                Not Name Is Nothing Then
                If Value.FirstLogicalToken IsNot Nothing AndAlso Value.FirstLogicalToken.IsArrayStartToken Then
                    def = New vbtocs7.TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, Value.ArrayInferredType, Name.IsInAttribute, Name.PhysicalLinePos)
                ElseIf Type IsNot Nothing Then
                    ' "Dim b = a" of an array a: element type and array part came from a already.
                    def = Type
                End If
            End If

            ' With Option Infer off, an untyped variable or one whose type is not an enum,
            ' integer, string, double or System.Windows.Point becomes object; for those listed
            ' types, def still replaces Type below.
            If Not Line Is Nothing AndAlso
               Not Line.File Is Nothing AndAlso
               Not Line.File.OptionInfer AndAlso
               Not Name Is Nothing Then
                If Type Is Nothing OrElse
                       (Not Type.IsEnum AndAlso
                        Not IsIntegerType(Type.ToTargetLanguage) AndAlso
                        Not IsStringType(Type.ToTargetLanguage) AndAlso
                        Not IsDoubleType(Type.ToTargetLanguage) AndAlso
                       Type.ToTargetLanguage <> "System.Windows.Point") Then 'VB6 allowed you to swap out integers, doubles and strings if the type of the initializer caused Option Infer to choose one of those - even if the variable had been explicitly declared by the programmer to be "object".
                    Type = New vbtocs7.TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, "object", Name.IsInAttribute, Name.PhysicalLinePos)
                    Exit Sub
                End If
            End If
            Type = def
        Catch ex As Exception
            vbtocs7.HandleException(ex)
        End Try
    End Sub
    ''' <summary>
    ''' C# name of the declared type; Type must be set.
    ''' </summary>
    Public Function TypeToTargetType() As String
        Return Type.ToTargetLanguage()
    End Function

    ''' <summary>
    ''' The type Option Infer gives the initializer: for an expression with operators the type
    ''' the operators give ("a / b" Double, "x &amp; y" String, "a &lt; b" Boolean, "i + 1L" Long),
    ''' for a single operand the type of its value (a literal, New T, a conversion, or the last
    ''' name of a member chain, as String.Format(...) or s.Trim.Length). Nothing when it cannot be
    ''' told.
    ''' </summary>
    ''' <summary>
    ''' True for a local with an initializer C#'s var takes as VB does: not Nothing (var needs a
    ''' type), not a lambda (var cannot hold one), not an array literal.
    ''' </summary>
    Private Function CanBeVar() As Boolean
        ' Beyond the summary's cases, var is also refused for array declarations, non-local or
        ' Static declarations, and files with Option Infer off; a Line with no File counts as
        ' Infer on.
        If Name Is Nothing OrElse Value Is Nothing OrElse ArrayDefinition IsNot Nothing Then Return False
        If Not TypeOf Line Is VariableDeclarationLine OrElse Not CType(Line, VariableDeclarationLine).IsLocalDeclaration() Then Return False
        If CType(Line, VariableDeclarationLine).IsStatic() Then Return False
        If Line.File IsNot Nothing AndAlso Not Line.File.OptionInfer Then Return False
        Dim first As Token = Value.FirstLogicalToken
        ' A first token of Function or Sub marks a lambda.
        If first Is Nothing OrElse first.IsNothingToken OrElse first.IsArrayStartToken OrElse first.IsFunctionToken OrElse first.IsSubToken Then Return False
        Return True
    End Function

    ''' <summary>
    ''' The C# type of the initial value: the one its expression gives when that can be told,
    ''' else the type the initializer tokens give.
    ''' </summary>
    Private Function ValueTypeToTargetType() As String
        ' The expression type wins only when it renders to a nonempty name.
        Dim d As IIdentifierDefinition = InitializerType()
        If d IsNot Nothing Then
            Dim s As String = d.ToTargetLanguage("")
            If s IsNot Nothing AndAlso s <> "" Then Return s
        End If
        Return Value.TypeToTargetType
    End Function

    ''' <summary>
    ''' False when the expression type cannot be told, so no object conversion is added.
    ''' </summary>
    Private Function IsObjectInitializer() As Boolean
        Dim d As IIdentifierDefinition = InitializerType()
        If d Is Nothing Then Return False
        Dim s As String = d.ToTargetLanguage("")
        Return s = "object" OrElse s = "System.Object"
    End Function

    ''' <summary>
    ''' Passes only the initializer's logical tokens, the whole range, to
    ''' ModExpressionTypes.ExpressionType with Name as context; Nothing when Value or Name is
    ''' missing or on any exception.
    ''' </summary>
    Private Function InitializerType() As IIdentifierDefinition
        Try
            If Value Is Nothing OrElse Name Is Nothing Then Return Nothing
            Dim toks As New ArrayList
            For Each t As Token In Value.Contents
                If t IsNot Nothing AndAlso t.IsLogical() Then toks.Add(t)
            Next
            Return ModExpressionTypes.ExpressionType(toks, 0, toks.Count - 1, Name)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
