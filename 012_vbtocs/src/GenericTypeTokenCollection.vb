''' <summary>
''' The type arguments of a generic type as written in VB, "(Of Integer, List(Of String))",
''' parentheses included. The C# text uses angle brackets: "&lt;int, List&lt;string&gt;&gt;".
''' </summary>
Public Class GenericTypeTokenCollection
    Inherits TokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return GenericTokensToTargetLanguage(Contents)
    End Function

    ''' <summary>
    ''' Turns each "(Of" group into "&lt;" and its closing paren into "&gt;", and an array rank
    ''' "()" / "(,)" after a type into "[]" / "[,]"; the type names keep their C# text.
    ''' </summary>
    Public Shared Function GenericTokensToTargetLanguage(ByVal tokens As IList) As String
        Return JoinTokens(tokens, "", True)
    End Function

End Class
