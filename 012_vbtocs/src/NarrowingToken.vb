''' <summary>
''' "Narrowing" of a conversion operator (explicit in C#).
''' </summary>
Public NotInheritable Class NarrowingToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Lets callers find a conversion operator's Narrowing modifier without a type test.
    ''' </summary>
    Public Overrides Function IsNarrowingToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Narrowing"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Becomes C#'s explicit, which, like Narrowing, makes callers of the conversion operator
        ' write a cast.
        Return "explicit"
    End Function

End Class
