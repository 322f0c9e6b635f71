''' <summary>
''' A Decimal literal (1.5D, 1.5@), 1.5M in C#.
''' </summary>
Public NotInheritable Class DecimalToken
    Inherits ValueToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal isInAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, isInAttribute, pos)
    End Sub

    Public Overrides Function IsDecimalToken() As Boolean
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Underscores are removed, so "1_000.5D" keeps only its digits, point and suffix.
        Dim v As String = Value.Replace("_", "")
        ' A final D, d or @ suffix is dropped, but only when the literal has more than one
        ' character.
        If v.Length > 1 AndAlso "Dd@".IndexOf(v.Chars(v.Length - 1)) >= 0 Then v = v.Substring(0, v.Length - 1)
        ' A leading point gets a zero: ".5@" becomes "0.5" before TargetDecimalModifier is
        ' appended.
        If v.StartsWith(".") Then v = "0" & v
        Return v & TargetDecimalModifier
    End Function

End Class
