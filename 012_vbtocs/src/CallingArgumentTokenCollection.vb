''' <summary>
''' The tokens of one argument in a call or a New expression.
''' </summary>
Public Class CallingArgumentTokenCollection
    Inherits TokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

    ''' <summary>
    ''' The argument's C# text without the white space around it.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return MyBase.ToTargetLanguage(qualifier).Trim()
    End Function

End Class
