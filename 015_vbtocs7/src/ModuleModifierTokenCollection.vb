' ModuleLine builds this modifier collection from the tokens before the Module keyword. Both
' constructors only forward to the base collection.
Imports System.Runtime.CompilerServices

Public NotInheritable Class ModuleModifierTokenCollection
    Inherits ModifierTokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub


End Class
