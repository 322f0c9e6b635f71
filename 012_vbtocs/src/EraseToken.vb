''' <summary>
''' "Erase", releasing arrays.
''' </summary>
Public NotInheritable Class EraseToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsEraseToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            ' The keyword as VB writes it; EraseLine matches a statement by its first word ERASE.
            Return "Erase"
        End Get
    End Property

End Class
