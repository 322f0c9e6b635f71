''' <summary>
''' The Set block of a property: "set". C# names the new value "value"; a Set parameter with
''' another name is declared from it at the start of the block.
''' </summary>
Public Class PropertySetLine
    Inherits AggregateLogicalLine

    ''' <summary>
    ''' The Set parameter list; Parse fills it only when the parentheses enclose at least one token,
    ''' otherwise it stays Nothing.
    ''' </summary>
    Public Arguments As ArgumentDefinitionCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsPropertySetLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' As with Get, a Set keyword matches only when its parent line is a property.
            If u.KeywordAfterModifiers() <> "SET" Then Return False
            Return u.Parent IsNot Nothing AndAlso u.Parent.IsPropertyLine
        End Get
    End Property

    Protected Overrides Function Parse() As Boolean
        Dim i As Integer = IndexAfterModifiers()
        If i = -1 Then Return False
        If i > FirstStatementTokenIndex() Then Modifiers = New ModifierTokenCollection(Tokens, FirstStatementTokenIndex(), i - 1)
        ' Parentheses are optional: a bare "Set" leaves Arguments Nothing and still parses.
        Dim lp As Integer = NextLogicalTokenIndex(i)
        If lp <> -1 AndAlso Token(lp).IsLeftParenToken Then
            Dim rp As RightParenToken = CType(Token(lp), LeftParenToken).MatchingRightParenToken
            ' An unmatched "(" makes the line fail to parse.
            If rp Is Nothing Then Return False
            ' For an empty "()" the right parenthesis comes directly after the left one, so no
            ' collection is built.
            If rp.LogicalLineIndex > lp + 1 Then Arguments = New ArgumentDefinitionCollection(Me, lp + 1, rp.LogicalLineIndex - 1)
        End If
        Return True
    End Function

    Public Overrides Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        Return l.IsExitRoutineLine
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim mods As String = ""
        If Modifiers IsNot Nothing Then mods = Modifiers.ToTargetLanguage("")
        If mods <> "" Then Return mods & " set"
        Return "set"
    End Function

    ''' <summary>
    ''' "Set(ByVal v As Integer)" declares "int v = value;" after the brace.
    ''' </summary>
    Public Overrides Function ToTargetLanguageComplete() As String
        Dim s As String = MyBase.ToTargetLanguageComplete()
        ' Nothing is added when the base output is empty or there is no parameter.
        If s = "" OrElse Arguments Is Nothing OrElse Arguments.ContentsCount = 0 Then Return s
        ' Only the first parameter is used.
        Dim a As ArgumentDefinition = CType(Arguments(0), ArgumentDefinition)
        ' A parameter already named "value" needs no declaration, since C# supplies that name.
        If a.Name Is Nothing OrElse a.Name.ToTargetLanguage("") = "value" Then Return s
        Dim t As String = ""
        Dim pl As PropertyLine = ContainingPropertyLine()
        If pl IsNot Nothing Then t = pl.TypeToTargetLanguage()
        ' When there is no containing property, or its type converts to an empty string, the
        ' declaration falls back to "var".
        If t = "" Then t = "var"
        Return s & vbCrLf & t & " " & a.Name.ToTargetLanguage("") & " = value;"
    End Function

End Class
