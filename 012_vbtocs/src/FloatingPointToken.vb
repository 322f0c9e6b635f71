''' <summary>
''' A Double or Single literal (1.5, 1E10, 1.5R, 1.5#, 1.5F, 1.5!).
''' </summary>
Public NotInheritable Class FloatingPointToken
    Inherits ValueToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal d As Double)
        ' The "R" format with the invariant culture gives text that parses back to the same Double
        ' and uses a point, never a local comma.
        MyBase.New(d.ToString("R", System.Globalization.CultureInfo.InvariantCulture))
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal isInAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, isInAttribute, pos)
    End Sub

    Public Overrides Function IsFloatingPointToken() As Boolean
        Return True
    End Function

    Public Function IsSingle() As Boolean
        ' Upper-casing lets a lower-case f suffix count as Single too.
        Dim v As String = Value.ToUpper
        Return v.EndsWith("F") OrElse v.EndsWith("!")
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim v As String = Value.Replace("_", "")
        Dim isSingleType As Boolean = IsSingle()
        ' Strips the VB type character: "1.5R" becomes "1.5" and "2!" becomes "2"; a one-character
        ' literal is left whole.
        If v.Length > 1 AndAlso "RrFf#!".IndexOf(v.Chars(v.Length - 1)) >= 0 Then v = v.Substring(0, v.Length - 1)
        ' C# needs a leading digit, so ".5" becomes "0.5".
        If v.StartsWith(".") Then v = "0" & v
        ' A literal without point or exponent would be an integer in C#.
        If Not isSingleType AndAlso v.IndexOf("."c) < 0 AndAlso v.ToUpper.IndexOf("E"c) < 0 Then v &= ".0"
        ' The Single marker is re-added in C# form: "2!" gives "2.0F", while "3#" gives "3.0".
        If isSingleType Then v &= "F"
        Return v
    End Function

End Class
