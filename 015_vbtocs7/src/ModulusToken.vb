''' <summary>
''' Models the Mod operator token: it identifies itself as a modulus token, uses the keyword "Mod",
''' ranks 5 in precedence and converts to "%" in the target language.
''' </summary>
Public NotInheritable Class ModulusToken
    Inherits MathematicalOperatorToken


    Public Overrides Function IsModulusToken() As Boolean
        Return True
    End Function

#Region "Token specific routines"

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "Mod"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        ' Operations whose kind equals TargetObjectClass emit a comma instead of "%".
        If VBOperationKind() = TargetObjectClass Then Return ","
        Return "%"
    End Function

    ''' <summary>
    ''' Mod ranks 5 on this precedence scale, where multiplication ranks 3.
    ''' </summary>
    Public Overrides Function OperatorPrecedence() As Integer
        Return 5
    End Function

#End Region
End Class
