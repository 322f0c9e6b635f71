''' <summary>
''' Holds left and right references to Node instances, both initially Nothing.
''' </summary>
Friend NotInheritable Class Node
    Public _left As Node
    Public _right As Node
End Class
