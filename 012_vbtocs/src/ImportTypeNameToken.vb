''' <summary>
''' The namespace or type an Imports statement (or a project-level import) names. It is written as
''' the target of a using directive.
''' </summary>
Public Class ImportTypeNameToken
    Inherits TypeNameToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal t As Token)
        MyBase.New(t)
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal inAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, inAttribute, pos)
    End Sub

    Public Overrides Function IsImportTypeNameToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' An imported name is a namespace or type: written as its (resolved) name, never as a C#
    ''' keyword.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return TargetName(Terms)
    End Function

End Class
