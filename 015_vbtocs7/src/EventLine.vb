' Recognises a VB Event declaration, splits it into modifiers, name, parameters, an As delegate
' type with optional generic arguments and Implements clauses, and writes the matching C#. Match
' picks the line, Parse fills the fields, and ToTargetLanguage reads them while setting MakeStatic
' and forcing visibility and Shared on the modifier collection. The C# takes one of three shapes:
' a single event line when ConvertAsEvent holds, a generated delegate with a private backing field
' and add/remove accessors when there is no As type, or a backing field plus a field-like event of
' the As type.
Imports System.Reflection

Public NotInheritable Class EventLine
    Inherits NonAggregateLogicalLine

    Public Name As EventNameToken
    Private m_Modifiers As ModifierTokenCollection
    Public Arguments As ArgumentDefinitionCollection
    Public [Delegate] As IdentifierReferenceToken
    ''' <summary>
    ''' Set during ToTargetLanguage, from a Shared modifier or from module-level placement; it makes
    ''' the backing field and the event static.
    ''' </summary>
    Public MakeStatic As Boolean
    Public [Implements] As ImplementsClauses
    ''' <summary>
    ''' Filled only when the parenthesis after the As delegate name opens with Of;
    ''' DelegateTypeString appends it to the delegate name.
    ''' </summary>
    Private GenericTypeDefinitions As GenericTypeDefinitionCollection

    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        Return
    End Sub

    Public Overrides Function IsEventLine() As Boolean
        Return True
    End Function

    Public Overrides Property Modifiers As ModifierTokenCollection
        Get
            Return m_Modifiers
        End Get
        Set
            m_Modifiers = Value
        End Set
    End Property

    ''' <summary>
    ''' True for lines holding an Event keyword but no Custom keyword, so custom event blocks are
    ''' not parsed by this class.
    ''' </summary>
    Public Shared ReadOnly Property Match(u As UndefinedLine) As Boolean
        Get
            If u.Tokens.AnyTokenIs(GetType(EventToken)) AndAlso Not u.Tokens.AnyTokenIs(GetType(CustomToken)) Then Return True
            Return False
        End Get
    End Property

    Protected Overrides Function Parse() As Boolean
        If LogicalTokenCount() < 2 Then Return False

        Dim eventIndex As Integer = IndexOfFirstTokenType(GetType(EventToken), 0)
        ' Modifiers run from the first logical token up to just before Event, e.g. "Public Shared"
        ' in "Public Shared Event Changed".
        Modifiers = New ModifierTokenCollection(Tokens, FirstLogicalToken().LogicalLineIndex,
                                                eventIndex - 1)

        Name = New EventNameToken(Tokens.Contents(eventIndex + 1))

        Dim t As Token = Name.NextLogicalToken
        ' A bare "Event Changed" ends here with no parameters, delegate or Implements clause.
        If t Is Nothing Then Return True

        ' When the name is not followed by As, a parenthesised parameter list is parsed if present
        ' and the As-delegate step is skipped; with no parenthesis the line falls through to the
        ' As search.
        If Not t.IsAsToken() Then
            Arguments = Nothing
            Dim leftParenIndex As Integer = IndexOfFirstTokenType(GetType(LeftParenToken), 0)
            Dim rightParenIndex As Integer = 0
            If leftParenIndex <> -1 Then
                rightParenIndex = CType(Tokens.Contents(leftParenIndex), LeftParenToken).MatchingRightParenToken.LogicalLineIndex
                If rightParenIndex = -1 Then
                    Return False
                ElseIf leftParenIndex <> rightParenIndex - 1 Then
                    Arguments = New ArgumentDefinitionCollection(Me, leftParenIndex + 1, rightParenIndex - 1)
                End If
                GoTo ParseImplements
            End If
        End If

        ' The delegate type is the token after the last As on the line, e.g. EventHandler in
        ' "Event Changed As EventHandler".
        Dim asIndex As Integer = IndexOfLastTokenType(GetType(AsToken))
        If asIndex <> -1 Then
            If asIndex = LastLogicalTokenIndex() Then Return False
            [Delegate] = CType(Tokens.Token(asIndex + 1), IdentifierReferenceToken)
            If [Delegate].NextLogicalToken IsNot Nothing AndAlso [Delegate].NextLogicalToken.IsLeftParenToken Then
                Dim leftParen As LeftParenToken = CType([Delegate].NextLogicalToken, LeftParenToken)
                Dim rightParen As RightParenToken = leftParen.MatchingRightParenToken
                ' Only "(Of ...)" after the delegate counts as generic arguments; the range runs
                ' from Of to the token before the closing parenthesis.
                If leftParen.NextLogicalToken.IsOfToken Then
                    GenericTypeDefinitions = New GenericTypeDefinitionCollection(Me, leftParen.NextLogicalToken.LogicalLineIndex, rightParen.PrevLogicalToken.LogicalLineIndex)
                End If
            End If
        End If

ParseImplements:
        ' Everything after the last Implements keyword forms the clauses; without the keyword
        ' parsing succeeds with none, and a trailing Implements fails.
        Dim implementsIndex As Integer = IndexOfLastTokenType(GetType(ImplementsToken))
        If implementsIndex = -1 Then Return True
        If implementsIndex = Tokens.ContentsCount() - 1 Then Return False
        Dim t1 As Token = Tokens.Token(implementsIndex + 1)
        [Implements] = New ImplementsClauses(Me, t1.LogicalLineIndex, LastLogicalTokenIndex)
        Return True

    End Function
    ''' <summary>
    ''' Gives the As delegate text with any generic list appended, or an empty string without an As
    ''' clause; EventHandlerName treats a non-empty result as final.
    ''' </summary>
    Private Function DelegateTypeString() As String
        If [Delegate] Is Nothing Then Return ""
        Dim dele As String = [Delegate].ToTargetLanguage("")
        If GenericTypeDefinitions IsNot Nothing Then
            dele &= GenericTypeDefinitions.ToTargetLanguage("")
        End If
        Return dele
    End Function
    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        If ContainingInterfaceLine() IsNot Nothing Then
            Return "// " & Text.Trim & " LorneRex Warning: events in interfaces not supported in C#."
        End If

        Dim argument_text As String = ""
        If Not IsNothing(Me.Arguments) Then argument_text = Me.Arguments.ToTargetLanguage("")

        Dim modifier_text As String = ""

        ' Visibility is made explicit first. modifier_text is read before ForceShared below, so it
        ' may lack static; modifiers_string is read afterwards.
        Me.Modifiers.ForcePublicIfNoVisibilitySpecified()
        If Not IsNothing(Modifiers) Then modifier_text = Modifiers.ToTargetLanguage("")
        If Modifiers IsNot Nothing AndAlso Modifiers.IsShared Then MakeStatic = True
        ' An event directly in a module, outside any class, structure or routine, becomes static,
        ' as module members are shared.
        If ContainingRoutineLine() Is Nothing AndAlso Not (IsNothing(ContainingModuleLine)) AndAlso IsNothing(ContainingClassLine(Nothing)) AndAlso IsNothing(ContainingStructureLine()) Then
            MakeStatic = True
        End If
        Dim modifiers_string As String = ""
        If Not IsNothing(Modifiers) Then
            If MakeStatic Then Modifiers.ForceShared()
            modifiers_string = Modifiers.ToTargetLanguage("")
        End If

        Dim event_name As String = Name.ToTargetLanguage("")
        Dim events_text As String = ""
        ' When the first Implements target does not resolve to an interface-name token, only one
        ' event declaration of the handler type is written.
        If ConvertAsEvent() Then

            Dim first_implements As ImplementsClause = [Implements](0)
            Dim ifrt As InterfaceReferenceToken = first_implements(0)
            ifrt.ResolveIdentifier(True)

            Dim interface_name As String = InterfaceName()
            ' The C# event takes the implemented member's name, e.g. Changed for "Implements
            ' IFoo.Changed", whatever the VB name is.
            event_name = ImplementedName()
            Dim eventhandler_name As String = EventHandlerName()
            ' An unqualified handler name is prefixed with the interface, e.g. "IFoo" and
            ' "Handler" give "IFoo.Handler"; a declared As delegate keeps its own name.
            If Split(eventhandler_name, ".").Length = 1 AndAlso Not interface_name = "" AndAlso [Delegate] Is Nothing Then
                eventhandler_name = interface_name & "." & eventhandler_name
            End If

            events_text = Modifiers.ToTargetLanguage("") & " event " & eventhandler_name & " " & event_name & ";"
            Return events_text
        End If

        ' For an event Changed with no As type this writes the delegate type ChangedEventHandler
        ' from the parameters, the private field ChangedEvent, and the event Changed whose add and
        ' remove combine into and remove from that field.
        If [Delegate] Is Nothing Then
            ' The delegate omits static because a C# delegate type cannot be static.
            events_text &= Modifiers.ToTargetLanguageWithoutStatic & " delegate void " & event_name & "EventHandler(" & argument_text & ");" & vbCrLf
            If MakeStatic Then
                events_text &= "private static "
            Else
                events_text &= "private "
            End If
            events_text &= event_name & "EventHandler " & event_name & "Event;" & vbCrLf & vbCrLf
            events_text &= modifiers_string & " event " & event_name & "EventHandler " & event_name & vbCrLf
            events_text &= "{" & vbCrLf
            events_text &= "add" & vbCrLf
            events_text &= "{" & vbCrLf
            events_text &= event_name & "Event = (" & event_name & "EventHandler) System.Delegate.Combine(" & event_name & "Event, value);" & vbCrLf
            events_text &= "}" & vbCrLf
            events_text &= "remove" & vbCrLf
            events_text &= "{" & vbCrLf
            events_text &= event_name & "Event = (" & event_name & "EventHandler) System.Delegate.Remove(" & event_name & "Event, value);" & vbCrLf
            events_text &= "}" & vbCrLf
            events_text &= "}" & vbCrLf
        Else
            Dim delegate_name As String = DelegateTypeString()
            ' Because modifier_text was read before ForceShared, static is added here when
            ' MakeStatic holds and it is absent.
            If MakeStatic AndAlso InStr(modifier_text, "static") = 0 Then
                events_text &= modifier_text & " static "
            Else
                events_text &= modifier_text & " "
            End If
            ' With an As type only a backing field named after the event plus "Event" and a
            ' field-like event of the same type are written.
            events_text &= delegate_name & " " & event_name & "Event;" & vbCrLf
            events_text &= modifiers_string & " event " & delegate_name & " " & event_name & ";"
            Return events_text
        End If
        Return events_text
    End Function
    ''' <summary>
    ''' Tries, in order: the declared As delegate, a fixed handler for IComponent.Disposed, the
    ''' reflected handler type of an external event (by its full name), then
    ''' "&lt;name&gt;EventHandler", which may be qualified by the interface name.
    ''' </summary>
    Private Function EventHandlerName() As String
        Dim dn As String = DelegateTypeString()
        If dn <> "" Then Return dn
        ' Reached only from the implementing branch of ToTargetLanguage, where Implements is set.
        Dim ifrt As InterfaceReferenceToken = InterfaceReferenceToken()
        Dim id As IIdentifierDefinition = ifrt.Definition
        Dim eh As String = ""
        Dim ifrt_text As String = ifrt.ToTargetLanguage("")
        If ifrt_text = "System.ComponentModel.IComponent.Disposed" Then Return "System.EventHandler"
        ' A definition that is not an external EventInfo throws and falls through to the
        ' generated name.
        Try
            Return ExternalType.TargetTypeName(CType(CType(id, ExternalMemberInfo).MemberInfo, EventInfo).EventHandlerType)
        Catch ex As Exception

        End Try

        ' E.g. implementing "IFoo.Changed" yields "IFoo.ChangedEventHandler"; without a two-part
        ' reference only the event's own name is used.
        eh = ImplementedName() & "EventHandler"

        Dim n As String = InterfaceName()
        If n <> "" Then Return n & "." & eh
        Return Name.ToTargetLanguage("") & "EventHandler"
    End Function

    ''' <summary>
    ''' Last dot-separated part of the first Implements reference, e.g. "Changed" from
    ''' "IFoo.Changed"; with no clauses or an empty part it falls back to the event's own name.
    ''' </summary>
    Private Function ImplementedName() As String
        If [Implements] Is Nothing Then Return Name.ToTargetLanguage("")
        If [Implements].ContentsCount() = 0 Then Return Name.ToTargetLanguage("")

        Dim first_IF_implements As InterfaceReferenceToken = [Implements](0)(0)
        first_IF_implements.ResolveIdentifier(True)

        Dim first_if_implements_parts As String() = Split(first_IF_implements(0, -1), ".")

        Dim implement_text As String = first_if_implements_parts(UBound(first_if_implements_parts))

        Dim interface_part As String = first_if_implements_parts(0)
        If implement_text <> "" Then Return implement_text

        Return Name.ToTargetLanguage("")
    End Function
    ''' <summary>
    ''' The first part is returned only when there are exactly two parts, so "IFoo.Changed" gives
    ''' "IFoo" while "NS.IFoo.Changed" gives an empty string.
    ''' </summary>
    Private Function InterfaceName() As String

        If [Implements] Is Nothing Then Return ""
        If [Implements].ContentsCount() = 0 Then Return ""

        Dim first_IF_implements As InterfaceReferenceToken = [Implements](0)(0)
        first_IF_implements.ResolveIdentifier(True)

        Dim first_if_implements_parts As String() = Split(first_IF_implements(0, -1), ".")

        If first_if_implements_parts.Length = 2 Then Return first_if_implements_parts(0)
        Return ""
    End Function
    Private Function InterfaceReferenceToken() As InterfaceReferenceToken
        If [Implements] Is Nothing Then Return Nothing
        Dim first_IF_implements As InterfaceReferenceToken = [Implements](0)(0)
        first_IF_implements.ResolveIdentifier(True)

        Return first_IF_implements

    End Function
    ''' <summary>
    ''' True only when there is an Implements clause whose first term is not resolved to the root
    ''' namespace and whose definition is missing, not a token, or not an interface-name token; any
    ''' reported exception gives False.
    ''' </summary>
    Public Function ConvertAsEvent() As Boolean
        Try
            If [Implements] IsNot Nothing Then
                Dim ifrt As InterfaceReferenceToken = InterfaceReferenceToken()
                If ifrt.Terms(0).ResolutionType = ModResolutionTypes.ResolutionType.ROOT_NAMESPACE Then Return False
                Dim id As IIdentifierDefinition = ifrt.Terms(0).Definition
                If id Is Nothing OrElse Not id.IsTokenDefinition OrElse Not CType(id, Token).IsInterfaceNameToken Then
                    Return True
                End If
            End If

        Catch ex As Exception
            HandleException(ex)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Adds one Untyped_Argument problem per parameter declared without a type, naming that
    ''' parameter.
    ''' </summary>
    Public Overrides Sub InsertVBCodeProblems()
        MyBase.InsertVBCodeProblems()
        If Arguments IsNot Nothing Then
            For Each arg As ArgumentDefinition In Arguments.Contents
                If arg.IsUntyped Then
                    InsertLineProblem(Me, ProblemTypes.Untyped_Argument,
                                    SubstituteLongDescription(ProblemTypes.Untyped_Argument,
                                                                arg.Name.Value))
                End If

            Next
        End If
    End Sub
End Class
