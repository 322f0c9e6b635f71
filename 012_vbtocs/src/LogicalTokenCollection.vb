''' <summary>
''' Tokens that form a condition, as after Until or While; base of UntilConditionTokenCollection.
''' </summary>
Public Class LogicalTokenCollection
    Inherits TokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

End Class
