''' <summary>
''' Modifier "NotInheritable" (sealed in C#).
''' </summary>
Public NotInheritable Class NotInheritableToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Lets callers test for this modifier without a type test, as other ModifierToken subclasses
    ''' do.
    ''' </summary>
    Public Overrides Function IsNotInheritableToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "NotInheritable"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The C# word comes from the shared TargetNotInheritableKeyword, so it is set in one place
        ' for all uses.
        Return TargetNotInheritableKeyword
    End Function

End Class
