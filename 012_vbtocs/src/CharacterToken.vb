''' <summary>
''' A Char literal, "a"c in Visual Basic, 'a' in C#.
''' </summary>
Public NotInheritable Class CharacterToken
    Inherits ValueToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal c As Char)
        ' Builds the VB literal text from the character: its quoted form plus the c suffix.
        MyBase.New(StringToken.Quote(CStr(c)) & "c")
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal isInAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, isInAttribute, pos)
    End Sub

    Public Overrides Function IsCharacterToken() As Boolean
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim v As String = Value
        ' Drops the type character in either case, so "a"c and "a"C both reach Unquote as a quoted
        ' string.
        If v.Length > 0 AndAlso (v.EndsWith("c") OrElse v.EndsWith("C")) Then v = v.Substring(0, v.Length - 1)
        Dim s As String = StringToken.Unquote(v)
        ' An empty literal gives the null character; otherwise only the first character is kept,
        ' escaped for a single-quoted literal: "ab"c gives 'a'.
        If s.Length = 0 Then Return "'\0'"
        Return "'" & StringToken.EscapeForTarget(s.Substring(0, 1), "'"c) & "'"
    End Function

End Class
