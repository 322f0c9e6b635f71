''' <summary>
''' Keyword token for Variant, reporting itself through IsVariantToken and giving "Variant" as its
''' keyword text.
''' </summary>
Public NotInheritable Class VariantToken : Inherits KeywordToken

    Public Overrides Function IsVariantToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "Variant"
        End Get
    End Property
End Class
