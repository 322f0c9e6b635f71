''' <summary>
''' A Dim statement, or a field declared with modifiers only ("Private x As Integer"). Each
''' declarator becomes its own C# declaration: "[modifiers] type name [= value];".
''' </summary>
Public Class VariableDeclarationLine
    Inherits VariableConstantDeclarationLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsVariableDeclarationLine() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property DefiningToken() As System.Type
        Get
            Return GetType(DimToken)
        End Get
    End Property

    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        Return New ModifierTokenCollection(tokens, startIndex, endIndex)
    End Function

    Protected Overrides Function CreateDefinitionCollection(ByVal line As LogicalLine, ByVal startindex As Integer, ByVal endindex As Integer) As VariableConstantDefinitionCollection
        Return New VariableDefinitionCollection(line, startindex, endindex)
    End Function

    ''' <summary>
    ''' "Dim ...", or modifiers followed by a name ("Private x", "Shared ReadOnly y", "Static z").
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Dim k As String = u.KeywordAfterModifiers()
            If k = "DIM" Then Return True
            If Not u.HasLeadingModifiers() Then Return False
            Dim i As Integer = u.IndexAfterModifiers()
            If i = -1 Then Return False
            Dim t As Token = u.Token(i)
            Return t.IsIdentifierToken OrElse t.IsIdentifierReferenceToken OrElse (t.IsUndefinedToken AndAlso t.Value.Length > 0 AndAlso (Char.IsLetter(t.Value.Chars(0)) OrElse t.Value.Chars(0) = "_"c OrElse t.Value.Chars(0) = "["c))
        End Get
    End Property

    Private Function StaticInitializationToTargetLanguage() As String
        Dim sb As New System.Text.StringBuilder
        For Each d As VariableConstantDefinition In Definitions.Contents
            If Not d.IsVariableDefinition Then Continue For
            Dim vd As VariableDefinition = CType(d, VariableDefinition)
            If Not vd.InitialValueSetFromLocalVars() Then Continue For
            Dim n As String = vd.Name.ToTargetLanguage()
            If sb.Length > 0 Then sb.Append(vbCrLf)
            sb.Append("if (!" & n & "_Initialized)" & vbCrLf & "{" & vbCrLf & n & " = " & vd.InitialValueToTargetLanguage().Trim & ";" & vbCrLf & n & "_Initialized = true;" & vbCrLf & "}")
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' A declaration inside a routine or accessor is a local variable.
    ''' </summary>
    Public Function IsLocalDeclaration() As Boolean
        For Each l As LogicalLine In ContainingLines()
            If l.IsRoutineLineAbstract OrElse l.IsPropertyGetOrSetLine Then Return True
            If l.IsTypeLine OrElse l.IsModuleLine Then Return False
        Next
        Return False
    End Function

    ''' <summary>
    ''' The C# modifiers of a field: a module's fields are static. Locals have none.
    ''' </summary>
    Protected Function DeclarationModifiersToTargetLanguage() As String
        If IsLocalDeclaration() Then Return ""
        If Modifiers Is Nothing Then Modifiers = New ModifierTokenCollection
        If IsInModule() Then Modifiers.ForceShared()
        Return Modifiers.ToTargetLanguage("")
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If Definitions Is Nothing Then Return MyBase.ToTargetLanguage(qualifier)
        ' A Static local is a field declared before its routine (RoutineLineAbstract); here only
        ' an initial value taken from the routine's own values is set, on the first run.
        If IsStatic() AndAlso ContainingRoutineLine() IsNot Nothing Then Return StaticInitializationToTargetLanguage()
        ' A local declared without a type takes the type of its initial value (Option Infer);
        ' names are resolved by now.
        If IsLocalDeclaration() Then
            For Each d As VariableConstantDefinition In Definitions.Contents
                If d.IsInferredType AndAlso d.IsVariableDefinition Then CType(d, VariableDefinition).SetInferredType()
            Next
        End If
        Dim mods As String = DeclarationModifiersToTargetLanguage()
        Dim sb As New System.Text.StringBuilder
        Dim attrs As String = LeadingAttributesToTargetLanguage()
        If attrs <> "" Then sb.Append(attrs & vbCrLf)
        Dim first As Boolean = True
        For Each d As VariableConstantDefinition In Definitions.Contents
            If Not first Then sb.Append(vbCrLf)
            first = False
            If mods <> "" Then sb.Append(mods & " ")
            sb.Append(d.ToTargetLanguage(""))
        Next
        Return sb.ToString()
    End Function

End Class
