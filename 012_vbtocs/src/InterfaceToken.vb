''' <summary>
''' "Interface" of an Interface statement.
''' </summary>
Public NotInheritable Class InterfaceToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsInterfaceToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Interface"
        End Get
    End Property

    ''' <summary>
    ''' C# spells the keyword in lower case; the rest of the header comes from InterfaceLine.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "interface"
    End Function

End Class
