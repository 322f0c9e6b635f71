''' <summary>
''' A charset-modifier token whose keyword text is "Auto" and which answers True to IsAutoToken.
''' </summary>
Public NotInheritable Class AutoToken
    Inherits CharsetModifierToken

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "Auto"
        End Get
    End Property

    Public Overrides Function IsAutoToken() As Boolean
        Return True
    End Function
End Class
