''' <summary>
''' "Step" of a For loop.
''' </summary>
Public NotInheritable Class StepToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsStepToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' This token has no target text of its own, so its output is whatever KeywordToken produces.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Step"
        End Get
    End Property

End Class
