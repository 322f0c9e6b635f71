''' <summary>
''' "Delegate Sub|Function Name(args) [As T]": "delegate T Name(args);".
''' </summary>
Public Class DelegateLine
    Inherits RoutineLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsDelegateLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches when the first keyword after any modifiers is DELEGATE, so "Public Delegate
            ' Sub F()" is caught as well as a bare "Delegate Sub F()".
            Return u.KeywordAfterModifiers() = "DELEGATE"
        End Get
    End Property

    Protected Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            ' A FunctionToken anywhere among the line's tokens makes Function the identifying
            ' keyword; without one the line is taken as a Sub delegate.
            If Tokens.AnyTokenIs(GetType(FunctionToken)) Then Return GetType(FunctionToken)
            Return GetType(SubToken)
        End Get
    End Property

    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        Return New SubNameToken(t)
    End Function

    Protected Overrides Function ReturnTypeRequired() As Boolean
        ' Only a Function delegate needs a return type, found by the same any-token test that
        ' IdentifyingTokenType uses.
        Return Tokens.AnyTokenIs(GetType(FunctionToken))
    End Function

    ''' <summary>
    ''' The modifiers stop before the Delegate keyword.
    ''' </summary>
    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        ' IndexOfWord gives -1 when Delegate is absent, and the range is left as it was.
        Dim d As Integer = IndexOfWord("DELEGATE", startIndex)
        ' The range is cut only when Delegate lies inside it or just past it. For example, "Public
        ' Delegate Sub F()" with startIndex 0 and Delegate at index 1 gives endIndex 0, so Public
        ' is the only modifier.
        If d <> -1 AndAlso d <= endIndex + 1 Then endIndex = d - 1
        Return New ModifierTokenCollection(tokens, startIndex, endIndex)
    End Function

    ''' <summary>
    ''' A delegate declaration has no body.
    ''' </summary>
    Public Overrides Function IsAggregateLogicalLine() As Boolean
        Return False
    End Function

    Public Overrides ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' A delegate is a type, so a module's delegate gets no static.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sb As New System.Text.StringBuilder
        ' A line without modifiers gets an empty collection, so the calls below have something to
        ' work on.
        If Modifiers Is Nothing Then Modifiers = New ModifierTokenCollection
        Dim outer As TypeLine = ContainingTypeLine()
        ' A delegate inside a type that is not a namespace, or inside a module, is made public
        ' when it has no visibility of its own.
        If (outer IsNot Nothing AndAlso Not outer.IsNamespaceLine) OrElse IsInModule() Then Modifiers.ForcePublicIfNoVisibilitySpecified()
        Dim mods As String = Modifiers.ToTargetLanguageWithoutStatic()
        If mods <> "" Then sb.Append(mods & " ")
        ' The output is the modifiers, "delegate", the return type, the name, any generic
        ' arguments, and then the parameter list ending in ";". No brace follows because the line
        ' has no body.
        sb.Append("delegate " & ReturnTypeString() & " " & Name.ToTargetLanguage("") & GenericArgumentsToTargetLanguage() & "(" & ArgumentsToTargetLanguage() & ");")
        Return sb.ToString()
    End Function

End Class
