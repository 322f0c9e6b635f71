''' <summary>
''' The class named by an Inherits statement.
''' </summary>
Public Class SuperclassReferenceToken
    Inherits IdentifierReferenceToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Wraps an existing token t as the name an Inherits statement gives.
    ''' </summary>
    Public Sub New(ByVal t As Token)
        MyBase.New(t)
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal inAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, inAttribute, pos)
    End Sub

    Public Overrides Function IsSuperclassReferenceToken() As Boolean
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' TokenClassifier.TargetTypeName is tried first on the name as written in Inherits.
        Dim s As String = TokenClassifier.TargetTypeName(Value)
        ' An empty result means no C# name was found for it, so the ordinary
        ' IdentifierReferenceToken output is used instead.
        If s <> "" Then Return s
        Return MyBase.ToTargetLanguage(qualifier)
    End Function

End Class
