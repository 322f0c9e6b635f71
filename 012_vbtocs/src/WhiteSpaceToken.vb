''' <summary>
''' Spaces and tabs between tokens. They carry no meaning but keep the layout of the line.
''' </summary>
Public NotInheritable Class WhiteSpaceToken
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

    Public Overrides Function IsWhiteSpaceToken() As Boolean
        Return True
    End Function

End Class
