''' <summary>
''' "Widening" of a conversion operator (implicit in C#).
''' </summary>
Public NotInheritable Class WideningToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsWideningToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Widening"
        End Get
    End Property

    ''' <summary>
    ''' A Widening conversion operator becomes a C# implicit operator. Like the Visual Basic
    ''' widening conversion, it then needs no cast where it is used.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "implicit"
    End Function

End Class
