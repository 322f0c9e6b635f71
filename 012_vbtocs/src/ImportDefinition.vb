''' <summary>
''' One Imports clause of a file: the imported namespace or type (Key) and its alias, if any
''' ("Imports WF = System.Windows.Forms").
''' </summary>
Public Class ImportDefinition
    Inherits VBConverterObject

    Public Key As String
    ''' <summary>
    ''' Nothing when the import has no alias.
    ''' </summary>
    Public AliasName As String
    Public Line As LogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal key As String, ByVal aliasName As String, ByVal line As LogicalLine)
        Me.New()
        Me.Key = key
        If aliasName IsNot Nothing AndAlso aliasName.Trim() = "" Then aliasName = Nothing
        Me.AliasName = aliasName
        Me.Line = line
    End Sub

    ''' <summary>
    ''' The C# using directive for this import.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If AliasName Is Nothing Then Return "using " & Key & ";"
        Return "using " & AliasName & " = " & Key & ";"
    End Function

End Class
