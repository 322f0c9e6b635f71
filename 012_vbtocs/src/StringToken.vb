''' <summary>
''' A string literal. Value keeps the Visual Basic text with its quotes ("a""b"); the C# text
''' escapes quotes, backslashes and control characters ("a\"b").
''' </summary>
Public NotInheritable Class StringToken
    Inherits ValueToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' A literal holding the text s.
    ''' </summary>
    Public Sub New(ByVal s As String)
        MyBase.New(Quote(s))
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal isInAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, isInAttribute, pos)
    End Sub

    Public Overrides Function IsStringToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The Visual Basic literal for s.
    ''' </summary>
    Public Shared Function Quote(ByVal s As String) As String
        If s Is Nothing Then s = ""
        Return """" & s.Replace("""", """""") & """"
    End Function

    ''' <summary>
    ''' The text the literal stands for, quotes removed and "" undoubled.
    ''' </summary>
    Public Function Text() As String
        Return Unquote(Value)
    End Function

    Public Shared Function Unquote(ByVal v As String) As String
        If v Is Nothing Then Return ""
        If v.Length >= 2 AndAlso IsQuoteChar(v.Chars(0)) AndAlso IsQuoteChar(v.Chars(v.Length - 1)) Then
            v = v.Substring(1, v.Length - 2)
        End If
        Return v.Replace("""""", """")
    End Function

    ''' <summary>
    ''' Visual Basic also accepts the typographic double quotes as string delimiters.
    ''' </summary>
    Public Shared Function IsQuoteChar(ByVal c As Char) As Boolean
        Return c = """"c OrElse c = ChrW(8220) OrElse c = ChrW(8221)
    End Function

    ''' <summary>
    ''' s as the body of a C# string or character literal: backslash, the quote q and control
    ''' characters escaped.
    ''' </summary>
    Public Shared Function EscapeForTarget(ByVal s As String, ByVal q As Char) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In s
            Select Case c
                Case "\"c
                    sb.Append("\\")
                Case q
                    sb.Append("\" & q)
                Case ControlChars.Tab
                    sb.Append("\t")
                Case ControlChars.Cr
                    sb.Append("\r")
                Case ControlChars.Lf
                    sb.Append("\n")
                Case ControlChars.NullChar
                    sb.Append("\0")
                Case Else
                    If AscW(c) < 32 Then
                        sb.Append("\u" & AscW(c).ToString("x4"))
                    Else
                        sb.Append(c)
                    End If
            End Select
        Next
        Return sb.ToString
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return """" & EscapeForTarget(Text(), """"c) & """"
    End Function

End Class
