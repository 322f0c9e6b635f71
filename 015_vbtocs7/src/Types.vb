''' <summary>
''' Token classes for event names, event-name references, the Event keyword, exception type names
''' and exception token ranges. EventNameToken reaches back to its EventLine: it builds the handler
''' expression used when attaching a method, following the naming EventLine generates (the name plus
''' "EventHandler", or the As delegate), and reads Shared from that line's modifiers.
''' </summary>
Public NotInheritable Class EventNameToken
    Inherits DefiningIdentifierToken

    Public Sub New()
    End Sub

    Public Sub New(t As Token)
        MyBase.New(t)
    End Sub

    Public Sub New(logicalLineTokenCollection As LogicalLineTokenCollection, logicalLineIndex As Integer,
                   value As String, inAttribute As Boolean, pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, inAttribute, pos)
    End Sub

    Public Overrides Function IsEventNameToken() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' With simplifyEventHandler the method text is returned alone; otherwise it is wrapped in a
    ''' constructor call, e.g. "new Form1.ChangedEventHandler(OnChanged)". Failures are reported and
    ''' give an empty string.
    ''' </summary>
    Public Overrides Function TargetLanguageEventHandler(delegateTokens As DelegateTokenCollection,
                               Optional qualifier As String = "", Optional simplifyEventHandler As Boolean = True) As String

        Try
            If simplifyEventHandler Then Return delegateTokens.ToTargetLanguage(qualifier)

            Dim evLine As EventLine = CType(LogicalLine(), EventLine)
            If IsNothing(evLine) Then
                ShouldntGetHere()
                Return ""
            End If

            Dim handlerText As String = ""
            If IsNothing(evLine.Delegate) Then
                handlerText = "new " & FullyQualifiedName & "EventHandler(" & delegateTokens.ToTargetLanguage(qualifier) & ")"
            Else
                handlerText = "new " & evLine.Delegate.FullyQualifiedName & "(" & delegateTokens.ToTargetLanguage(qualifier) & ")"
            End If
            Return handlerText
        Catch ex As Exception
            HandleException(Project, ex)
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Only an event declared by an EventLine can be shared, taken from its modifiers.
    ''' </summary>
    Public Overrides Function IsShared() As Boolean
        Dim l As LogicalLine = LogicalLine()
        If l.IsEventLine Then Return CType(l, EventLine).Modifiers.IsShared
        Return False
    End Function

End Class

Public NotInheritable Class EventNameTokenCollection
    Inherits TokenCollection

    Public Sub New()
    End Sub

    Public Sub New(tokenCollection As TokenCollection, startIndex As Integer, endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        Dim t As String = MyBase.ToTargetLanguage("")
        ' A trailing "()" is removed, so "Changed()" becomes "Changed".
        If t Like "*()" Then t = Left$(t, t.Length - 2)
        If IsNothing(t) Then t = ""
        Return t
    End Function

    ''' <summary>
    ''' Definition of the last token when it is an identifier reference, otherwise Nothing.
    ''' </summary>
    Public Function Definition() As IIdentifierDefinition
        If IsNothing(LastLogicalToken) Then Return Nothing
        If LastLogicalToken.IsIdentifierReferenceToken Then
            Return CType(LastLogicalToken, IdentifierReferenceToken).Definition
        Else
            Return Nothing
        End If
    End Function

End Class

''' <summary>
''' Keyword token for "Event", which EventLine.Match and Parse look for.
''' </summary>
Public NotInheritable Class EventToken
    Inherits KeywordToken

    Public Sub New()
    End Sub

    Public Overrides Function IsEventToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "Event"
        End Get
    End Property

End Class

Public NotInheritable Class ExceptionNameToken
    Inherits TypeToken

    Public Sub New()
    End Sub

    Public Sub New(t As Token)
        MyBase.New(t)
    End Sub

    Public Sub New(logicalLineTokenCollection As LogicalLineTokenCollection, logicalLineIndex As Integer,
                   value As String, inAttribute As Boolean, pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, inAttribute, pos)
    End Sub

    Public Overrides Function IsExceptionNameToken() As Boolean
        Return True
    End Function

End Class

Public NotInheritable Class ExceptionTokenCollection
    Inherits TokenCollection

    Public Sub New()
    End Sub

    Public Sub New(tokenCollection As TokenCollection, startIndex As Integer, endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

End Class
