''' <summary>
''' "Xor", exclusive or.
''' </summary>
Public NotInheritable Class XorToken
    Inherits LogicalToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsXorToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Xor"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' C# ^ is bitwise exclusive or on integers and logical exclusive or on bool operands. It
        ' therefore covers both uses of Visual Basic's Xor without any type check.
        Return "^"
    End Function

    Public Overrides Function OperatorPrecedence() As Integer
        Return 13
    End Function

End Class
