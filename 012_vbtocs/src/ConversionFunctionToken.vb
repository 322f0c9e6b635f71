''' <summary>
''' A conversion keyword of Visual Basic (CInt, CStr, CType, DirectCast, ...). The C* functions
''' map one to one onto System.Convert calls, so "CInt(x)" becomes "Convert.ToInt32(x)".
''' </summary>
Public MustInherit Class ConversionFunctionToken
    Inherits KeywordToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsConversionFunctionToken() As Boolean
        Return True
    End Function

End Class
