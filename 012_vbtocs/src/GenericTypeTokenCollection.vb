Imports System.Text

''' <summary>
''' The type arguments of a generic type as written in VB, "(Of Integer, List(Of String))",
''' parentheses included. The C# text uses angle brackets: "&lt;int, List&lt;string&gt;&gt;".
''' </summary>
Public Class GenericTypeTokenCollection
    Inherits TokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return GenericTokensToTargetLanguage(Contents)
    End Function

    ''' <summary>
    ''' Turns each "(Of" group into "&lt;" and its closing paren into "&gt;"; other parentheses and
    ''' tokens keep their C# text. White space after "(Of" and before ")" is dropped.
    ''' </summary>
    Public Shared Function GenericTokensToTargetLanguage(ByVal tokens As IList) As String
        Dim sb As New StringBuilder
        Dim opened As New Stack(Of Boolean)
        Dim skipSpace As Boolean = False
        For i As Integer = 0 To tokens.Count - 1
            Dim t As Token = CType(tokens(i), Token)
            If t Is Nothing Then Continue For
            If t.IsLeftParenToken() Then
                Dim n As Token = t.NextLogicalToken()
                If n IsNot Nothing AndAlso n.IsOfToken() Then
                    opened.Push(True)
                    sb.Append("<")
                    skipSpace = True
                Else
                    opened.Push(False)
                    sb.Append("(")
                End If
            ElseIf t.IsOfToken() Then
                skipSpace = True
            ElseIf t.IsRightParenToken() Then
                Dim isGeneric As Boolean = opened.Count > 0 AndAlso opened.Pop()
                If isGeneric Then
                    Dim s As String = sb.ToString().TrimEnd()
                    sb.Length = 0
                    sb.Append(s)
                    sb.Append(">")
                Else
                    sb.Append(")")
                End If
            ElseIf t.IsWhiteSpaceToken() Then
                If Not skipSpace Then sb.Append(" ")
            ElseIf t.IsCommaToken() Then
                sb.Append(", ")
                skipSpace = True
            Else
                Dim s As String = t.ToTargetLanguage("")
                ' Two words written one after the other keep a space between them.
                If Not skipSpace AndAlso sb.Length > 0 AndAlso s <> "" AndAlso (Char.IsLetterOrDigit(sb(sb.Length - 1)) OrElse sb(sb.Length - 1) = "_"c) AndAlso (Char.IsLetterOrDigit(s(0)) OrElse s(0) = "_"c) Then sb.Append(" ")
                skipSpace = False
                sb.Append(s)
            End If
        Next
        Return sb.ToString()
    End Function

End Class
