''' <summary>
''' The parameter list of a declaration, one ArgumentDefinition per comma-separated parameter, in
''' order.
''' </summary>
Public Class ArgumentDefinitionCollection
    Inherits VariableConstantDefinitionCollection

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' startIndex and endIndex are the first and last token inside the parentheses.
    ''' </summary>
    Public Sub New(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(line, startIndex, endIndex)
    End Sub

    Protected Overrides Sub AddDefinition(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer, ByVal argNbr As Integer)
        Add(New ArgumentDefinition(line, startIndex, endIndex, argNbr))
    End Sub

    ''' <summary>
    ''' Drops the first parameter, as for the extended type of an extension method.
    ''' </summary>
    Public Sub RemoveFirstDefinition()
        If Contents.Length = 0 Then Return
        Dim rest(Contents.Length - 2) As VariableConstantDefinition
        Array.Copy(Contents, 1, rest, 0, rest.Length)
        Contents = rest
    End Sub

End Class
