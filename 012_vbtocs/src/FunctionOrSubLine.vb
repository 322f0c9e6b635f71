''' <summary>
''' Base of Sub and Function lines. "Sub(" or "Function(" without a name starts a multi-line
''' lambda.
''' </summary>
Public MustInherit Class FunctionOrSubLine
    Inherits RoutineLineAbstract

    Public IsMultiLineLambda As Boolean

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsFunctionOrSubLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Finalize is the destructor.
    ''' </summary>
    Public Overrides Function IsDestructorLine() As Boolean
        Return Name IsNot Nothing AndAlso Name.Value.ToUpper = "FINALIZE" AndAlso Not HasArguments()
    End Function

End Class
