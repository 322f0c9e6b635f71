Option Explicit On 


''' <summary>
''' A logical token collection over tokens startIndex through endIndex of another collection. It
''' adds no behaviour of its own.
''' </summary>
Public NotInheritable Class UntilConditionTokenCollection
    Inherits LogicalTokenCollection

#Region " Constructors "

    Sub New()

        MyBase.New()

    End Sub

    Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)

        MyBase.New(tokenCollection, startIndex, endIndex)

    End Sub

#End Region

End Class
