''' <summary>
''' The tokens of a statement or expression taken out of a line, e.g. an initializer whose type is
''' to be inferred.
''' </summary>
Public Class StatementTokenCollection
    Inherits TokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

End Class
