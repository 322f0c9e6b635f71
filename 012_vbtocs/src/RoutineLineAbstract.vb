''' <summary>
''' Base of the routine declarations (Sub, Function, Sub New, Operator, Declare). Writes the C#
''' method header: attributes, modifiers, return type, name, generic parameters and arguments.
''' </summary>
Public MustInherit Class RoutineLineAbstract
    Inherits NamedAggregrateLogicalLine

    Public ExtensionArgument As ArgumentDefinition
    Public HasStaticVariables As Boolean
    ''' <summary>
    ''' True for a Declare statement: the routine lives in an unmanaged library.
    ''' </summary>
    Public IsExternalRoutine As Boolean
    ''' <summary>
    ''' The routine's On Error ranges once they are known (see OnErrorLineRange.RangesOf).
    ''' </summary>
    Public OnErrorRanges As ArrayList

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        If f IsNot Nothing Then f.RoutineLineAbstractLines.Add(Me)
    End Sub

    Public Overrides Function IsRoutineLineAbstract() As Boolean
        Return True
    End Function

    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        Return New ModifierTokenCollection(tokens, startIndex, endIndex)
    End Function

    Public Sub CheckForExternalRoutine()
        IsExternalRoutine = (KeywordAfterModifiers() = "DECLARE")
    End Sub

    ''' <summary>
    ''' True when the routine carries the Extension attribute.
    ''' </summary>
    Public Function IsExtensionMethod() As Boolean
        Dim a As AttributeTokenCollection = LeadingAttributes()
        If a Is Nothing Then Return False
        Return a.HasExtensionAttribute()
    End Function

    Public Overrides Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        Return l.IsExitRoutineLine
    End Function

    ''' <summary>
    ''' The C# return type: "void" without a type; generic arguments and array brackets follow
    ''' the type name.
    ''' </summary>
    Public Overridable Function ReturnTypeString() As String
        If Type Is Nothing Then Return "void"
        Dim s As String = Type.ToTargetLanguage("")
        If ReturnGenericDefinition IsNot Nothing AndAlso s.IndexOf("<"c) = -1 Then s &= ReturnGenericDefinition.ToTargetLanguage("")
        If ArrayDefinition IsNot Nothing AndAlso Not s.EndsWith("]") Then s &= ArrayDefinition.ToTargetLanguage("")
        Return s
    End Function

    ''' <summary>
    ''' A routine without a body: abstract, declared in an interface or in an unmanaged library.
    ''' </summary>
    Public Function IsBodyless() As Boolean
        If IsExternalRoutine Then Return True
        If Modifiers IsNot Nothing AndAlso Modifiers.IsMustOverride Then Return True
        Return ContainingInterfaceLine() IsNot Nothing
    End Function

    Public Overrides Function IsInterfaceMemberLine() As Boolean
        Return ContainingInterfaceLine() IsNot Nothing
    End Function

    Public Overrides ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            Return Not IsBodyless()
        End Get
    End Property

    ''' <summary>
    ''' A routine with Static locals: C# has none, so each becomes a field of the class, named
    ''' after the routine (renamed by RenameForStatic), declared before the routine.
    ''' </summary>
    Public Overrides Function ToTargetLanguageComplete() As String
        Dim s As String = MyBase.ToTargetLanguageComplete()
        If s = "" OrElse Not HasStaticVariables OrElse IsDead Then Return s
        Dim fields As String = StaticVariablesToTargetLanguage()
        If fields = "" Then Return s
        Return fields & vbCrLf & s
    End Function

    Private Function StaticVariablesToTargetLanguage() As String
        Dim sb As New System.Text.StringBuilder
        Dim isShared As Boolean = IsInModule() OrElse (Modifiers IsNot Nothing AndAlso Modifiers.IsShared)
        Dim mods As String = "private"
        If isShared Then mods &= " static"
        For Each l As LogicalLine In AllLogicalLines.Contents
            If Not l.IsVariableDeclarationLine Then Continue For
            Dim vl As VariableDeclarationLine = CType(l, VariableDeclarationLine)
            If Not vl.IsStatic() OrElse vl.Definitions Is Nothing Then Continue For
            For Each d As VariableConstantDefinition In vl.Definitions.Contents
                If sb.Length > 0 Then sb.Append(vbCrLf)
                sb.Append(mods & " " & d.ToTargetLanguage(""))
            Next
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' The C# modifiers: none in an interface; VB's default Public made explicit; static in a
    ''' module.
    ''' </summary>
    Protected Function RoutineModifiersToTargetLanguage() As String
        If ContainingInterfaceLine() IsNot Nothing Then Return ""
        If Modifiers Is Nothing Then Modifiers = New ModifierTokenCollection
        If IsInModule() Then Modifiers.ForceShared()
        Modifiers.ForcePublicIfNoVisibilitySpecified()
        Dim s As String = Modifiers.ToTargetLanguage("")
        If IsExternalRoutine AndAlso InStr(s, "extern") = 0 Then
            If InStr(" " & s & " ", " static ") = 0 Then s &= " static"
            s = (s & " extern").Trim
        End If
        Return s
    End Function

    Protected Function ArgumentsToTargetLanguage() As String
        Dim s As String = ""
        If HasArguments() Then s = Arguments.ToTargetLanguage("")
        If ExtensionArgument IsNot Nothing Then
            Dim ext As String = "this " & ExtensionArgument.ToTargetLanguage("")
            If s = "" Then
                s = ext
            Else
                s = ext & ", " & s
            End If
        End If
        Return s
    End Function

    Protected Function GenericArgumentsToTargetLanguage() As String
        If GenericArguments Is Nothing Then Return ""
        Return GenericArguments.ToTargetLanguage("")
    End Function

    ''' <summary>
    ''' "[attributes]" on their own line, then "modifiers returnType name&lt;T&gt;(arguments)"; a
    ''' routine without a body ends with ";".
    ''' </summary>
    Protected Function HeaderToTargetLanguage(ByVal returnType As String, ByVal routineName As String) As String
        Dim sb As New System.Text.StringBuilder
        Dim attrs As String = LeadingAttributesToTargetLanguage()
        If attrs <> "" Then sb.Append(attrs & vbCrLf)
        ' "As <Attr> T": the return value's attributes ("[return: Attr]").
        sb.Append(TypeAttributesToTargetLanguage())
        Dim mods As String = RoutineModifiersToTargetLanguage()
        If mods <> "" Then sb.Append(mods & " ")
        If returnType <> "" Then sb.Append(returnType & " ")
        sb.Append(routineName & GenericArgumentsToTargetLanguage() & "(" & ArgumentsToTargetLanguage() & ")")
        If IsBodyless() Then sb.Append(";")
        Return sb.ToString()
    End Function

End Class
