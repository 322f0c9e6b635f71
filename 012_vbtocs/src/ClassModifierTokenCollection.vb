''' <summary>
''' Modifier tokens of a Class declaration line.
''' </summary>
Public NotInheritable Class ClassModifierTokenCollection
    Inherits ModifierTokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

End Class
