''' <summary>
''' "Infer" of Option Infer.
''' </summary>
Public NotInheritable Class InferToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsInferToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' With no ToTargetLanguage override, KeywordToken writes "Infer" unchanged, or nothing inside
    ''' a cast type argument.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Infer"
        End Get
    End Property

End Class
