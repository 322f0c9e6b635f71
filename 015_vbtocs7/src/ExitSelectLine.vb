Public NotInheritable Class ExitSelectLine
    Inherits ExitAggregrateLine

    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        Return
    End Sub


    Public Overrides Function IsExitSelectLine() As Boolean
        Return True
    End Function

    Public Overrides Function GeneratedLabel() As String
        Return "endOfSelect:"
    End Function
    ''' <summary>
    ''' When the Select becomes if statements there is no switch left to break out of: an Exit
    ''' Select ending its Case emits nothing, any other jumps past the End Select.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage As Boolean
        Get
            If IsInIfChain() AndAlso IsLastInCase() Then
                Return False
            End If
            Return True
        End Get
    End Property

    Public Overrides Function IsComplexExit() As Boolean
        If IsInIfChain() Then Return Not IsLastInCase()
        Return MyBase.IsComplexExit()
    End Function

    Private Function IsInIfChain() As Boolean
        Return ContainingSelectLine() IsNot Nothing AndAlso ContainingSelectLine().ChangeToIfStatements
    End Function

    ''' <summary>
    ''' True when the next statement starts the next Case or ends the Select.
    ''' </summary>
    Private Function IsLastInCase() As Boolean
        Dim n As LogicalLine = NextSigificantLine()
        Return n Is Nothing OrElse n.IsCaseLine OrElse n.IsEndSelectLine
    End Function

End Class
