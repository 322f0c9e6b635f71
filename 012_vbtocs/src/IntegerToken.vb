''' <summary>
''' An integral literal: decimal, hexadecimal (&amp;H), octal (&amp;O) or binary (&amp;B), with
''' an optional type suffix (S, US, I, UI, L, UL, %, &amp;).
''' </summary>
Public NotInheritable Class IntegerToken
    Inherits ValueToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal i As Integer)
        MyBase.New(i.ToString(System.Globalization.CultureInfo.InvariantCulture))
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal isInAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, isInAttribute, pos)
    End Sub

    Public Overrides Function IsIntegerToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Splits the literal into its digits (with radix prefix) and its type suffix.
    ''' </summary>
    Private Sub Split(ByRef digits As String, ByRef suffix As String)
        Dim v As String = Value.Replace("_", "").ToUpper
        suffix = ""
        For Each sfx As String In New String() {"US", "UI", "UL", "S", "I", "L", "%", "&"}
            ' "&" alone is the Long type character, but not the "&" of a radix prefix.
            If v.EndsWith(sfx) AndAlso v.Length > sfx.Length AndAlso Not (sfx = "&" AndAlso v.Length = 1) Then
                suffix = sfx
                v = v.Substring(0, v.Length - sfx.Length)
                Exit For
            End If
        Next
        digits = v
    End Sub

    ''' <summary>
    ''' The literal's value; 0 when it cannot be read.
    ''' </summary>
    Public Function NumericValue() As ULong
        Dim digits As String = "", suffix As String = ""
        Split(digits, suffix)
        Try
            If digits.StartsWith("&H") Then Return Convert.ToUInt64(digits.Substring(2), 16)
            If digits.StartsWith("&O") Then Return Convert.ToUInt64(digits.Substring(2), 8)
            If digits.StartsWith("&B") Then Return Convert.ToUInt64(digits.Substring(2), 2)
            Return ULong.Parse(digits, System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim digits As String = "", suffix As String = ""
        Split(digits, suffix)
        Dim body As String
        Dim n As ULong = NumericValue()
        If digits.StartsWith("&H") Then
            body = "0x" & digits.Substring(2)
        ElseIf digits.StartsWith("&O") OrElse digits.StartsWith("&B") Then
            body = n.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Else
            body = digits
        End If
        Select Case suffix
            Case "S"
                Return "((short)" & body & ")"
            Case "US"
                Return "((ushort)" & body & ")"
            Case "UI"
                Return body & "U"
            Case "L", "&"
                Return body & "L"
            Case "UL"
                Return body & "UL"
            Case Else
                ' A hexadecimal or octal Integer literal with its top bit set is negative in Visual
                ' Basic (&HFFFFFFFF is -1), but a uint in C#.
                If body.StartsWith("0x") OrElse digits.StartsWith("&O") OrElse digits.StartsWith("&B") Then
                    If n > Integer.MaxValue AndAlso n <= UInteger.MaxValue Then
                        Return "unchecked((int)" & body & ")"
                    End If
                End If
                Return body
        End Select
    End Function

End Class
