''' <summary>
''' Base of the lines that declare a type or a namespace (Class, Structure, Interface, Enum,
''' Namespace). The header parse stops after the name; a generic parameter list "(Of T)" after the
''' name is read here. A declared type is a definition that names resolve to.
''' </summary>
Public MustInherit Class TypeLine
    Inherits NamedAggregrateLogicalLine
    Implements IIdentifierDefinition

    Private m_DefaultProperty As NamedAggregrateLogicalLine
    Private m_Interfaces As ImplementsClauses
    Private m_Terms As TermCollection
    Public GenericTypeDefinitions As GenericTypeDefinitionCollection

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsTypeLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The property declared Default in this type.
    ''' </summary>
    Public Property DefaultProperty() As NamedAggregrateLogicalLine
        Get
            Return m_DefaultProperty
        End Get
        Set(ByVal value As NamedAggregrateLogicalLine)
            m_DefaultProperty = value
        End Set
    End Property

    ''' <summary>
    ''' The interfaces named by the Implements lines of the type; Nothing while there are none.
    ''' </summary>
    Public Property Interfaces() As ImplementsClauses
        Get
            Return m_Interfaces
        End Get
        Set(ByVal value As ImplementsClauses)
            m_Interfaces = value
        End Set
    End Property

    Protected Overrides Function Parse() As Boolean
        If Not MyBase.Parse() Then Return False
        If Name Is Nothing Then Return True
        ' "Class Foo(Of T, U As IComparable)": the list runs from Of to the token before ")".
        Dim lp As Token = Name.NextLogicalToken
        If lp IsNot Nothing AndAlso lp.IsLeftParenToken Then
            Dim ofToken As Token = lp.NextLogicalToken
            Dim rp As RightParenToken = CType(lp, LeftParenToken).MatchingRightParenToken
            If ofToken IsNot Nothing AndAlso ofToken.IsOfToken AndAlso rp IsNot Nothing Then
                GenericTypeDefinitions = New GenericTypeDefinitionCollection(Me, ofToken.LogicalLineIndex, rp.LogicalLineIndex - 1)
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The VB keyword that declares this kind of type ("Class", "Structure", ...).
    ''' </summary>
    Protected Overridable ReadOnly Property TypeKeyword() As String
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' The C# text of the generic parameter list ("&lt;T, U&gt;"), "" when there is none.
    ''' </summary>
    Public Function GenericTypeDefinitionsToTargetLanguage() As String
        If GenericTypeDefinitions Is Nothing Then Return ""
        Return GenericTypeDefinitions.ToTargetLanguage("")
    End Function

    ''' <summary>
    ''' The dotted name through the enclosing namespaces and types, without modules (which do not
    ''' qualify names in VB) and without the project's root namespace.
    ''' </summary>
    Public Function FullyQualifiedNameWithoutModule() As String
        If Name Is Nothing Then Return ""
        Dim s As String = Name.Value
        For Each l As LogicalLine In ContainingLines()
            If l.IsTypeLine Then
                Dim tl As TypeLine = CType(l, TypeLine)
                If tl.Name IsNot Nothing Then s = tl.Name.Value & "." & s
            End If
        Next
        Return s
    End Function

    ''' <summary>
    ''' True when a Sub, Function or other routine in this type has the name, compared without
    ''' regard to case.
    ''' </summary>
    Public Function ChildRoutineExists(ByVal routineName As String) As Boolean
        For Each r As RoutineLineAbstract In AllRoutineLineAbstractLines().Contents
            If r.Name IsNot Nothing AndAlso r.Name.Value.ToUpper = routineName.ToUpper Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Converts the line again after its modifiers changed and puts the new text in place of the
    ''' old one.
    ''' </summary>
    Public Sub ReconvertLogicalLine()
        Try
            If TargetLines.ContentsCount = 0 Then Return
            CType(TargetLines.Contents(0), TargetLine).Text = ToTargetLanguageComplete()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The attributes written in front of the declaration on the same line, on their own C# line
    ''' above it ("" when there are none).
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim s As String = LeadingAttributesToTargetLanguage()
        If s = "" Then Return ""
        Return s & vbCrLf
    End Function

    ''' <summary>
    ''' "[modifiers] keyword Name&lt;T&gt; [: interfaces]". A type nested in another type or a
    ''' module is Public in VB unless it says otherwise.
    ''' </summary>
    Protected Function TypeHeaderToTargetLanguage(ByVal keyword As String) As String
        If Modifiers Is Nothing Then Modifiers = New ModifierTokenCollection
        Dim outer As TypeLine = ContainingTypeLine()
        If (outer IsNot Nothing AndAlso Not outer.IsNamespaceLine) OrElse IsInModule() Then Modifiers.ForcePublicIfNoVisibilitySpecified()
        Dim sb As New System.Text.StringBuilder
        Dim mods As String = Modifiers.ToTargetLanguage("")
        If mods <> "" Then sb.Append(mods & " ")
        sb.Append(keyword & " " & Name.ToTargetLanguage("") & GenericTypeDefinitionsToTargetLanguage())
        If Interfaces IsNot Nothing AndAlso Interfaces.ContentsCount > 0 Then
            Dim first As Boolean = True
            For Each ic As ImplementsClause In Interfaces.Contents
                If first Then
                    sb.Append(" : ")
                    first = False
                Else
                    sb.Append(", ")
                End If
                sb.Append(ic.ToTargetLanguage(""))
            Next
        End If
        Return sb.ToString()
    End Function

    Public Overridable Function Description() As String
        Return (TypeKeyword & " " & FullyQualifiedNameWithoutModule()).Trim
    End Function

    ''' <summary>
    ''' Every kind of type opens a braced body after its header.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            Return True
        End Get
    End Property

#Region "IIdentifierDefinition"

    Public Overrides Property Type() As IIdentifierDefinition Implements IIdentifierDefinition.Type
        Get
            Return MyBase.Type
        End Get
        Set(ByVal value As IIdentifierDefinition)
            MyBase.Type = value
        End Set
    End Property

    Private Property IIdentifierDefinition_Terms() As TermCollection Implements IIdentifierDefinition.Terms
        Get
            Return m_Terms
        End Get
        Set(ByVal value As TermCollection)
            m_Terms = value
        End Set
    End Property

    Private ReadOnly Property IIdentifierDefinition_Arguments() As ArgumentDefinitionCollection Implements IIdentifierDefinition.Arguments
        Get
            Return Arguments
        End Get
    End Property

    ''' <summary>
    ''' A member name is looked up in the type's own identifier table.
    ''' </summary>
    Private ReadOnly Property IIdentifierDefinition_ResolveTerm(ByVal term As Term, Optional ByVal identifier As String = "", Optional ByVal includeProtected As Boolean = False) As Boolean Implements IIdentifierDefinition.ResolveTerm
        Get
            Return Me.ResolveTerm(term, identifier, includeProtected)
        End Get
    End Property

    Private Function IIdentifierDefinition_FullName() As String Implements IIdentifierDefinition.FullName
        Return FullyQualifiedNameWithoutModule()
    End Function

    Private Function IIdentifierDefinition_LogicalLine() As LogicalLine Implements IIdentifierDefinition.LogicalLine
        Return Me
    End Function

    ''' <summary>
    ''' A type declared in the VB source has no System.Type.
    ''' </summary>
    Private Function IIdentifierDefinition_SystemType() As System.Type Implements IIdentifierDefinition.SystemType
        Return Nothing
    End Function

    Private Function IIdentifierDefinition_DefaultPropertyType() As IIdentifierDefinition Implements IIdentifierDefinition.DefaultPropertyType
        If DefaultProperty Is Nothing Then Return Nothing
        Return DefaultProperty.Type
    End Function

    Private Function IIdentifierDefinition_IsEnum() As Boolean Implements IIdentifierDefinition.IsEnum
        Return IsEnumLine()
    End Function

    Private Function IIdentifierDefinition_IsStruct() As Boolean Implements IIdentifierDefinition.IsStruct
        Return IsStructureLine()
    End Function

    Private Function IIdentifierDefinition_IsMethod() As Boolean Implements IIdentifierDefinition.IsMethod
        Return False
    End Function

    Private Function IIdentifierDefinition_IsShared() As Boolean Implements IIdentifierDefinition.IsShared
        Return False
    End Function

    Private Function IIdentifierDefinition_IsTokenDefinition() As Boolean Implements IIdentifierDefinition.IsTokenDefinition
        Return False
    End Function

    Private Function IIdentifierDefinition_IsUnknown() As Boolean Implements IIdentifierDefinition.IsUnknown
        Return False
    End Function

    Public Overridable Function IsClassNameToken() As Boolean Implements IIdentifierDefinition.IsClassNameToken
        Return False
    End Function
    Public Overridable Function IsRoutineNameToken() As Boolean Implements IIdentifierDefinition.IsRoutineNameToken
        Return False
    End Function
    Public Overridable Function IsVariableNameToken() As Boolean Implements IIdentifierDefinition.IsVariableNameToken
        Return False
    End Function
    Public Overridable Function IsPropertyNameToken() As Boolean Implements IIdentifierDefinition.IsPropertyNameToken
        Return False
    End Function
    Public Overridable Function IsArgumentNameToken() As Boolean Implements IIdentifierDefinition.IsArgumentNameToken
        Return False
    End Function
    Public Overridable Function IsTypeNameToken() As Boolean Implements IIdentifierDefinition.IsTypeNameToken
        Return False
    End Function
    Public Overridable Function IsSubNameToken() As Boolean Implements IIdentifierDefinition.IsSubNameToken
        Return False
    End Function
    Public Overridable Function IsEnumNameToken() As Boolean Implements IIdentifierDefinition.IsEnumNameToken
        Return False
    End Function
    Public Overridable Function IsExternalObject() As Boolean Implements IIdentifierDefinition.IsExternalObject
        Return False
    End Function

#End Region

End Class
