''' <summary>
''' A Date literal, e.g. #1/31/2004# or #1/31/2004 10:30:00 AM#, written as a DateTime
''' construction.
''' </summary>
Public NotInheritable Class DateToken
    Inherits ValueToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal isInAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, isInAttribute, pos)
    End Sub

    Public Overrides Function IsDateToken() As Boolean
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Strips the enclosing # signs and spaces, so "#1/31/2004#" becomes "1/31/2004".
        Dim s As String = Value.Trim("#"c, " "c)
        Dim d As DateTime
        ' Date literals are always month/day/year, whatever the culture.
        If Not DateTime.TryParse(s, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, d) Then
            ' Text that does not parse is parsed at run time instead, written as an escaped C#
            ' string.
            Return "System.DateTime.Parse(""" & StringToken.EscapeForTarget(s, """"c) & """, System.Globalization.CultureInfo.InvariantCulture)"
        End If
        ' A literal with no "/" or "-" holds only a time. The year 1 date stands in for the
        ' current date that TryParse gives a time alone.
        Dim hasDate As Boolean = s.IndexOf("/"c) >= 0 OrElse s.IndexOf("-"c) >= 0
        If Not hasDate Then d = New DateTime(1, 1, 1, d.Hour, d.Minute, d.Second)
        ' At midnight the time arguments are dropped: #1/31/2004# gives "new System.DateTime(2004,
        ' 1, 31)".
        If d.TimeOfDay.Ticks = 0 Then
            Return "new System.DateTime(" & d.Year & ", " & d.Month & ", " & d.Day & ")"
        End If
        ' Otherwise six arguments are written, so #1/31/2004 10:30:00 AM# gives (2004, 1, 31, 10,
        ' 30, 0).
        Return "new System.DateTime(" & d.Year & ", " & d.Month & ", " & d.Day & ", " & d.Hour & ", " & d.Minute & ", " & d.Second & ")"
    End Function

End Class
