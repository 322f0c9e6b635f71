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
        Dim s As String = Text()
        ' One character compared with or given to a Char is a char literal in C#.
        If s.Length = 1 AndAlso IsWithChar() Then Return "'" & EscapeForTarget(s, "'"c) & "'"
        Return """" & EscapeForTarget(s, """"c) & """"
    End Function

    ''' <summary>
    ''' True when the other side of the "=", "&lt;&gt;" or comparison this literal stands on is a
    ''' Char (a Char variable, a Char literal, or the Char type of a declaration).
    ''' </summary>
    Private Function IsWithChar() As Boolean
        Try
            Dim p As Token = PrevLogicalToken()
            If p IsNot Nothing AndAlso p.IsComparisonOperatorToken Then
                If IsCharOperand(p.PrevLogicalToken) Then Return True
            End If
            Dim n As Token = NextLogicalToken()
            If n IsNot Nothing AndAlso n.IsComparisonOperatorToken AndAlso Not (n.IsEqualsToken AndAlso CType(n, EqualsToken).IsAssignment) Then
                Dim o As Token = n.NextLogicalToken
                If o IsNot Nothing AndAlso (o.NextLogicalToken Is Nothing OrElse o.NextLogicalToken.IsRightParenToken OrElse o.NextLogicalToken.IsLogicalToken OrElse o.NextLogicalToken.IsThenToken) Then
                    Return IsCharOperand(o)
                End If
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    Private Shared Function IsCharOperand(ByVal t As Token) As Boolean
        If t Is Nothing Then Return False
        If t.IsCharacterToken OrElse t.IsCharTypeToken Then Return True
        If Not t.IsIdentifierReferenceToken Then Return False
        Dim def As IIdentifierDefinition = CType(t, IdentifierReferenceToken).Definition
        If def Is Nothing OrElse def.IsMethod OrElse def.Type Is Nothing Then Return False
        If TypeOf def Is VariableConstantNameToken Then
            Dim vcd As VariableConstantDefinition = CType(def, VariableConstantNameToken).Definition
            If vcd IsNot Nothing AndAlso vcd.ArrayDefinition IsNot Nothing Then Return False
        End If
        Return def.Type.ToTargetLanguage("") = "char"
    End Function

End Class
