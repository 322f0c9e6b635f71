''' <summary>
''' A Const statement: "[modifiers] const type name = value;" for each declarator.
''' </summary>
Public Class ConstantDeclarationLine
    Inherits VariableConstantDeclarationLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsConstantDeclarationLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Names ConstToken as the token type that defines this line as a declaration.
    ''' </summary>
    Protected Overrides ReadOnly Property DefiningToken() As System.Type
        Get
            Return GetType(ConstToken)
        End Get
    End Property

    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        Return New ModifierTokenCollection(tokens, startIndex, endIndex)
    End Function

    ''' <summary>
    ''' The declarators are read into a VariableDefinitionCollection.
    ''' </summary>
    Protected Overrides Function CreateDefinitionCollection(ByVal line As LogicalLine, ByVal startindex As Integer, ByVal endindex As Integer) As VariableConstantDefinitionCollection
        Return New VariableDefinitionCollection(line, startindex, endindex)
    End Function

    ''' <summary>
    ''' The keyword is tested after any leading modifiers, so both "Private Const X = 1" and "Const
    ''' X = 1" match.
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.KeywordAfterModifiers() = "CONST"
        End Get
    End Property

    ''' <summary>
    ''' C# constants are static by nature, so a module's constants get no static.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Without parsed declarators, the base class writes the line.
        If Definitions Is Nothing Then Return MyBase.ToTargetLanguage(qualifier)
        Dim mods As String = ""
        ' Modifiers are written only outside a routine, because a local C# const takes none;
        ' Static is always dropped, since C# does not allow it on a const.
        If ContainingRoutineLine() Is Nothing AndAlso Modifiers IsNot Nothing Then mods = Modifiers.ToTargetLanguageWithoutStatic()
        Dim sb As New System.Text.StringBuilder
        Dim first As Boolean = True
        ' Each declarator becomes its own const statement on its own line. "Public Const A = 1, B
        ' = 2" gives two lines, and each repeats the modifiers.
        For Each d As VariableConstantDefinition In Definitions.Contents
            If Not first Then sb.Append(vbCrLf)
            first = False
            If mods <> "" Then sb.Append(mods & " ")
            sb.Append("const " & d.ToTargetLanguage(""))
        Next
        Return sb.ToString()
    End Function

End Class
