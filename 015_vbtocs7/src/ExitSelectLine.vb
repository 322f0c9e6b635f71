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
    ''' When the Select becomes if statements there is no switch left to break out of, so Exit
    ''' Select emits nothing.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage As Boolean
        Get
            If ContainingSelectLine() IsNot Nothing AndAlso ContainingSelectLine().ChangeToIfStatements Then
                Return False
            End If
            Return True
        End Get
    End Property

End Class
