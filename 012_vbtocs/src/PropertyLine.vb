''' <summary>
''' Property declaration: "[modifiers] Type Name" followed by its get/set blocks; a Default
''' property with parameters becomes the indexer "this[...]". A property without Get/Set blocks
''' (an auto-implemented, abstract or interface property) is one line: "Type Name { get; set; }".
''' </summary>
Public Class PropertyLine
    Inherits NamedAggregrateLogicalLine

    ''' <summary>
    ''' When True, an auto property's initializer is prefixed with "new " unless it already starts
    ''' with it.
    ''' </summary>
    Public HasNewBeforeType As Boolean
    ''' <summary>
    ''' An auto property's initializer; it is written as " = value;" only when it holds at least one
    ''' token.
    ''' </summary>
    Public DefaultValue As VariableInitializerTokenCollection
    ''' <summary>
    ''' Set only by the UndefinedLine constructor; the parameterless constructor leaves it False, so
    ''' such a line is treated as having accessor blocks.
    ''' </summary>
    Private m_IsAutoProperty As Boolean

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        ' Decided once at construction, from the Modifiers, containing interface and file lines
        ' that the base constructor has already made available.
        m_IsAutoProperty = Not HasAccessorBlocks()
    End Sub

    Public Overrides Function IsPropertyLine() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            Return GetType(PropertyToken)
        End Get
    End Property

    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        Return New PropertyNameToken(t)
    End Function

    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        Return New ModifierTokenCollection(tokens, startIndex, endIndex)
    End Function

    ''' <summary>
    ''' Without an As clause a property is Object.
    ''' </summary>
    Protected Overrides Function ReturnTypeRequired() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.KeywordAfterModifiers() = "PROPERTY"
        End Get
    End Property

    Public Function IsDefault() As Boolean
        Return Modifiers IsNot Nothing AndAlso Modifiers.IsDefault
    End Function

    Public Function IsReadOnly() As Boolean
        Return Modifiers IsNot Nothing AndAlso Modifiers.IsReadOnly
    End Function

    Public Function IsWriteOnly() As Boolean
        ' WriteOnly counts only when the word comes before the keyword that follows the modifiers,
        ' so the same word later in the line is ignored.
        Return IndexOfWord("WRITEONLY", 0) <> -1 AndAlso IndexOfWord("WRITEONLY", 0) < IndexAfterModifiers()
    End Function

    Public ReadOnly Property IsAutoProperty() As Boolean
        Get
            Return m_IsAutoProperty
        End Get
    End Property

    ''' <summary>
    ''' True when Get or Set blocks follow: the next statement in the file (past blank lines,
    ''' comments and attributes) is a Get or Set. Abstract and interface properties have none.
    ''' </summary>
    Private Function HasAccessorBlocks() As Boolean
        ' MustOverride properties and properties inside an interface never have accessor blocks.
        If Modifiers IsNot Nothing AndAlso Modifiers.IsMustOverride Then Return False
        If ContainingInterfaceLine() IsNot Nothing Then Return False
        ' With no file text to scan, blocks are assumed.
        If File Is Nothing OrElse File.Lines Is Nothing Then Return True
        ' Only the first statement line found decides, because every such line returns.
        For i As Integer = LineNumber To File.Lines.Count - 1
            Dim s As String = CStr(File.Lines(i)).Trim
            If s = "" OrElse s.StartsWith("'") OrElse s.ToUpper.StartsWith("REM ") Then Continue For
            If s.StartsWith("<") AndAlso s.EndsWith(">") Then Continue For
            ' Splitting on space, tab, "(" and the apostrophe makes both "Get()" and "Get 'note"
            ' yield the word "Get".
            Dim words() As String = s.Split(New Char() {" "c, ControlChars.Tab, "("c, "'"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim w As Integer = 0
            ' Leading modifiers are skipped, so "Private Set(...)" still counts as a Set block.
            While w < words.Length AndAlso IsModifierWord(words(w))
                w += 1
            End While
            ' A line made only of modifiers means there are no blocks.
            If w >= words.Length Then Return False
            Dim first As String = words(w).ToUpper
            ' Any other first statement, such as "End Property" or the next member, returns False
            ' and makes this an auto property.
            Return first = "GET" OrElse first = "SET"
        Next
        ' Reaching the end of the file without finding a statement also means there are no blocks.
        Return False
    End Function

    ''' <summary>
    ''' A property without accessor blocks opens no block.
    ''' </summary>
    Public Overrides Function IsAggregateLogicalLine() As Boolean
        ' An auto property opens no block, so the lines after it are not nested under it.
        Return Not m_IsAutoProperty
    End Function

    Public Overrides ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            Return Not m_IsAutoProperty
        End Get
    End Property

    Public Overrides Function IsInterfaceMemberLine() As Boolean
        Return ContainingInterfaceLine() IsNot Nothing
    End Function

    Public Function TypeToTargetLanguage() As String
        ' Without a type the result is "object", matching VB's default for a property with no As
        ' clause.
        If Type Is Nothing Then Return "object"
        Dim s As String = Type.ToTargetLanguage("")
        ' Generic arguments are added only when the converted type has none yet, and array
        ' brackets only when it does not already end in "]", so neither is doubled.
        If ReturnGenericDefinition IsNot Nothing AndAlso s.IndexOf("<"c) = -1 Then s &= ReturnGenericDefinition.ToTargetLanguage("")
        If ArrayDefinition IsNot Nothing AndAlso Not s.EndsWith("]") Then s &= ArrayDefinition.ToTargetLanguage("")
        Return s
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sb As New System.Text.StringBuilder
        Dim attrs As String = LeadingAttributesToTargetLanguage()
        If attrs <> "" Then sb.Append(attrs & vbCrLf)
        sb.Append(TypeAttributesToTargetLanguage())
        ' Interface members are written without modifiers.
        If ContainingInterfaceLine() Is Nothing Then
            ' The empty collection is stored on this line, so the forcing calls below have
            ' something to work on, and the change remains after this call.
            If Modifiers Is Nothing Then Modifiers = New ModifierTokenCollection
            ' Members of a module become static.
            If IsInModule() Then Modifiers.ForceShared()
            Modifiers.ForcePublicIfNoVisibilitySpecified()
            ' ReadOnly and WriteOnly show in the accessors a C# property has, not as modifiers.
            Dim words As New List(Of String)
            For Each w As String In Modifiers.ToTargetLanguage("").Split(" "c)
                If w <> "" AndAlso w <> "readonly" AndAlso w <> "writeonly" Then words.Add(w)
            Next
            If words.Count > 0 Then sb.Append(String.Join(" ", words.ToArray()) & " ")
        End If
        sb.Append(TypeToTargetLanguage() & " ")
        ' Only a Default property with arguments becomes an indexer, "this[...]" with its
        ' converted arguments; any other property keeps its name.
        If HasArguments() AndAlso IsDefault() Then
            sb.Append("this[" & Arguments.ToTargetLanguage("") & "]")
        Else
            sb.Append(Name.ToTargetLanguage(""))
        End If
        ' Only auto properties are completed on this line; other properties leave their accessors
        ' to the following Get and Set lines.
        If m_IsAutoProperty Then
            ' If both ReadOnly and WriteOnly are present, ReadOnly wins and only a getter is
            ' written.
            If IsReadOnly() Then
                sb.Append(" { get; }")
            ElseIf IsWriteOnly() Then
                sb.Append(" { set; }")
            Else
                sb.Append(" { get; set; }")
            End If
            If DefaultValue IsNot Nothing AndAlso DefaultValue.ContentsCount > 0 Then
                Dim v As String = DefaultValue.ToTargetLanguage("")
                If HasNewBeforeType AndAlso Not v.StartsWith("new ") Then v = "new " & v
                sb.Append(" = " & v & ";")
            End If
        End If
        Return sb.ToString()
    End Function

End Class
