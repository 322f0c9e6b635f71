''' <summary>
''' RaiseEvent: invokes the event delegate.
''' </summary>
Public Class RaiseEventLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("RAISEEVENT")
        End Get
    End Property

    ''' <summary>
    ''' "RaiseEvent Changed(x)": calls the event's backing delegate when anyone listens.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If i = -1 Then Return ""
        Dim name As String = Token(i).ToTargetLanguage("")
        Dim args As String = "()"
        Dim lp As Integer = NextLogicalTokenIndex(i)
        If lp <> -1 AndAlso Token(lp).IsLeftParenToken Then args = TokensToTargetLanguage(lp, LastLogicalTokenIndex())
        ' An event declared "As SomeHandler" is a field-like C# event (EventLine), invoked by its
        ' own name; one declared with its arguments has the NameEvent backing delegate.
        Dim target As String = name & "Event"
        Dim el As EventLine = DeclaringEventLine(Token(i))
        If el Is Nothing Then el = EventLineNamed(Token(i).Value)
        If el IsNot Nothing AndAlso el.Delegate IsNot Nothing Then target = name
        Return "if (" & target & " != null)" & vbCrLf & target & args & ";"
    End Function

    ''' <summary>
    ''' The Event declaration named name in the class (or module, structure) around this line:
    ''' RaiseEvent raises only events of its own type.
    ''' </summary>
    Private Function EventLineNamed(ByVal name As String) As EventLine
        If name Is Nothing Then Return Nothing
        For Each l As LogicalLine In ContainingLines()
            If Not (l.IsClassLine OrElse l.IsModuleLine OrElse l.IsStructureLine) Then Continue For
            For Each m As LogicalLine In l.AllLogicalLines.Contents
                If m.IsEventLine AndAlso CType(m, EventLine).Name IsNot Nothing AndAlso String.Compare(CType(m, EventLine).Name.Value, name, True) = 0 Then Return CType(m, EventLine)
            Next
            Exit For
        Next
        Return Nothing
    End Function

    Private Shared Function DeclaringEventLine(ByVal t As Token) As EventLine
        If Not TypeOf t Is IdentifierToken Then Return Nothing
        Dim def As IIdentifierDefinition = CType(t, IdentifierToken).Definition
        If def Is Nothing Then Return Nothing
        Return TryCast(def.LogicalLine, EventLine)
    End Function

End Class
