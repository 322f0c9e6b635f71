''' <summary>
''' A comment, from ' or REM to the end of the line; Value keeps the Visual Basic text.
''' Written as a // comment (/// for an XML documentation comment).
''' </summary>
Public NotInheritable Class CommentToken
    Inherits ValueToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal s As String)
        MyBase.New(s)
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal isInAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, isInAttribute, pos)
    End Sub

    Public Overrides Function IsCommentToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The comment's text without its ' or REM.
    ''' </summary>
    Public Function CommentText() As String
        Dim s As String = Value
        If s Is Nothing Then Return ""
        If s.StartsWith("'''") Then Return s.Substring(3)
        If s.StartsWith("'") OrElse s.StartsWith(ChrW(8216)) OrElse s.StartsWith(ChrW(8217)) Then Return s.Substring(1)
        If s.Length >= 3 AndAlso s.Substring(0, 3).ToUpper = "REM" Then Return s.Substring(3)
        Return s
    End Function

    Public Function IsDocumentationComment() As Boolean
        Return Value IsNot Nothing AndAlso Value.StartsWith("'''") AndAlso Not Value.StartsWith("''''")
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsDocumentationComment() Then Return "///" & CommentText()
        Return "//" & CommentText()
    End Function

End Class
