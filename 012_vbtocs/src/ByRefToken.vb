''' <summary>
''' "ByRef" of an argument.
''' </summary>
Public NotInheritable Class ByRefToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' ByValToken shares this answer, so one test finds either passing keyword; IsByRefToken tells
    ''' the two apart.
    ''' </summary>
    Public Overrides Function IsByRefOrByValToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "ByRef"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' C# marks a by-reference parameter with ref, so the keyword maps one to one.
        Return "ref"
    End Function

    Public Overrides Function IsByRefToken() As Boolean
        Return True
    End Function

End Class
