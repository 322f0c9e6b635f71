''' <summary>
''' An integer-division operator token with keyword "\" and precedence 4, rendered as "/" in the
''' target language.
''' </summary>
Public NotInheritable Class BackslashToken
    Inherits MathematicalOperatorToken

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "\"
        End Get
    End Property

    Public Overrides Function IsBackslashToken() As Boolean
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' When the operation kind equals TargetObjectClass, a comma is emitted instead of a slash.
        If VBOperationKind() = TargetObjectClass Then Return ","
        Return "/"
    End Function

    Public Overrides Function OperatorPrecedence() As Integer
        Return 4
    End Function
End Class
