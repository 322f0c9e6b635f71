''' <summary>
''' "Declare" of an external (DLL) routine.
''' </summary>
Public NotInheritable Class DeclareToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDeclareToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Declare"
        End Get
    End Property

    ''' <summary>
    ''' Declare is written as the C# extern modifier that a DllImport method carries.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "extern"
    End Function

End Class
