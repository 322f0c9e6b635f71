''' <summary>
''' The name a Sub, Function or constructor defines: a method.
''' </summary>
Public MustInherit Class RoutineNameToken
    Inherits AggregateNameToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal t As Token)
        MyBase.New(t)
    End Sub

    ''' <summary>
    ''' This overload passes its position, value and attribute flag straight to AggregateNameToken.
    ''' </summary>
    Protected Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal inAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, inAttribute, pos)
    End Sub

    Public Overrides Function IsRoutineNameToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Every routine name, constructors included, answers True unless a subclass overrides this.
    ''' </summary>
    Public Overrides Function IsMethod() As Boolean
        Return True
    End Function

End Class
