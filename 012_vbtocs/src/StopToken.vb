''' <summary>
''' "Stop", breaking into the debugger.
''' </summary>
Public NotInheritable Class StopToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsStopToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Stop"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Writes the call with no closing semicolon, whereas StopLine writes the complete
        ' statement when Stop stands alone on its line.
        Return "System.Diagnostics.Debugger.Break()"
    End Function

End Class
