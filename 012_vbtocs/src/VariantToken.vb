''' <summary>
''' Keyword token for the VB Variant keyword: its keyword text is Variant and IsVariantToken returns
''' True.
''' </summary>
Public NotInheritable Class VariantToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsVariantToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Variant"
        End Get
    End Property
End Class
