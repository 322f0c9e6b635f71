''' <summary>
''' Collection of variable definitions parsed from a declaration's token range; AddDefinition makes
''' each added definition a VariableDefinition, ignoring argNbr.
''' </summary>
Public NotInheritable Class VariableDefinitionCollection : Inherits VariableConstantDefinitionCollection
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(line, startIndex, endIndex)
    End Sub

    Protected Overrides Sub AddDefinition(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer, ByVal argNbr As Integer)
        Add(New VariableDefinition(line, startIndex, endIndex))
    End Sub

End Class
