''' <summary>
''' Base of AddHandler and RemoveHandler: "event += handler;" or "event -= handler;".
''' </summary>
Public MustInherit Class HandlerLineAbstract
    Inherits NonAggregateLogicalLine

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Protected MustOverride ReadOnly Property TargetOperator() As String

    ''' <summary>
    ''' "AddHandler obj.Event, AddressOf Handler": the handler's AddressOf is dropped, since C#
    ''' turns a method name into a delegate by itself.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim first As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim comma As Integer = IndexOfWord(",", first)
        If first = -1 OrElse comma = -1 Then Return MyBase.ToTargetLanguage(qualifier)
        Dim handlerStart As Integer = NextLogicalTokenIndex(comma)
        If WordAt(handlerStart) = "ADDRESSOF" Then handlerStart = NextLogicalTokenIndex(handlerStart)
        Return TokensToTargetLanguage(first, comma - 1) & " " & TargetOperator & " " & TokensToTargetLanguage(handlerStart, LastLogicalTokenIndex()) & ";"
    End Function

End Class
