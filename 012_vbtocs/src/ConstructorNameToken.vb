''' <summary>
''' The name "New" of a constructor (Sub New).
''' </summary>
Public NotInheritable Class ConstructorNameToken
    Inherits RoutineNameToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' ConstructorLine.CreateNameToken builds the constructor's name through this overload; it only
    ''' forwards to RoutineNameToken.
    ''' </summary>
    Public Sub New(ByVal t As Token)
        MyBase.New(t)
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal inAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, inAttribute, pos)
    End Sub

    ''' <summary>
    ''' This lets a routine name be recognised as a constructor's.
    ''' </summary>
    Public Overrides Function IsConstructorNameToken() As Boolean
        Return True
    End Function

End Class
