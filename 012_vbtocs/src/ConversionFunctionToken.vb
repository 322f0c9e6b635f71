''' <summary>
''' A conversion keyword of Visual Basic (CInt, CStr, CType, DirectCast, ...). The C* functions
''' map one to one onto System.Convert calls, so "CInt(x)" becomes "Convert.ToInt32(x)".
''' </summary>
Public MustInherit Class ConversionFunctionToken
    Inherits KeywordToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsConversionFunctionToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' True for CType, DirectCast and TryCast, which take the type as a second argument.
    ''' </summary>
    Public Function IsCast() As Boolean
        Return IsCTypeToken() OrElse IsDirectCastToken() OrElse IsTryCastToken()
    End Function

    ''' <summary>
    ''' The "(" after the keyword; Nothing when none follows.
    ''' </summary>
    Public Function ArgumentsParen() As LeftParenToken
        Return TryCast(NextLogicalToken(), LeftParenToken)
    End Function

    ''' <summary>
    ''' True when the argument of this conversion is a Boolean: Visual Basic converts True to -1
    ''' where System.Convert gives 1, so a signed conversion of a Boolean is negated.
    ''' </summary>
    Public Function ArgumentIsBoolean() As Boolean
        Try
            Dim lp As LeftParenToken = ArgumentsParen()
            If lp Is Nothing Then Return False
            Dim rp As RightParenToken = lp.MatchingRightParenToken()
            If rp Is Nothing OrElse rp.LogicalLineIndex - 1 < lp.LogicalLineIndex + 1 Then Return False
            Dim tc As LogicalLineTokenCollection = lp.LogicalLineTokenCollection
            If tc Is Nothing Then Return False
            Return New TokenCollection(tc, lp.LogicalLineIndex + 1, rp.LogicalLineIndex - 1).TypeToTargetType(True) = TargetBooleanType
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True for CShort, CInt, CLng, CSng, CDbl, CDec and CSByte of a Boolean: written
    ''' (-Convert.ToInt32(b)), the closing parenthesis of the argument list adding one ")".
    ''' </summary>
    Public Function NegatesBoolean() As Boolean
        Select Case Keyword.ToUpper
            Case "CSHORT", "CINT", "CLNG", "CSNG", "CDBL", "CDEC", "CSBYTE"
                Return ArgumentIsBoolean()
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The comma between the expression and the type of a cast.
    ''' </summary>
    Public Function TypeComma() As Token
        Dim lp As LeftParenToken = ArgumentsParen()
        If lp Is Nothing Then Return Nothing
        Dim depth As Integer = 0
        Dim t As Token = lp.NextLogicalToken
        While t IsNot Nothing
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                If depth = 0 Then Return Nothing
                depth -= 1
            ElseIf depth = 0 AndAlso t.IsCommaToken Then
                Return t
            End If
            t = t.NextLogicalToken
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' The C# text of the cast's type argument, e.g. "List&lt;string&gt;" for List(Of String).
    ''' </summary>
    Public Function TypeArgumentText() As String
        Dim c As Token = TypeComma()
        If c Is Nothing Then Return ""
        Dim rp As RightParenToken = ArgumentsParen().MatchingRightParenToken()
        Dim l As New ArrayList
        Dim t As Token = c.NextLogicalToken
        While t IsNot Nothing AndAlso t IsNot rp
            l.Add(t)
            t = t.NextLogicalToken
        End While
        WritingCastType = True
        Try
            Return TokenCollection.JoinTokens(l, "").Trim
        Finally
            WritingCastType = False
        End Try
    End Function

    ''' <summary>
    ''' What the comma of a cast writes: it ends the expression part.
    ''' </summary>
    Public Overridable Function TypeCommaText() As String
        Return ")"
    End Function

    ''' <summary>
    ''' The System.Convert method for a conversion to a Visual Basic or C# type keyword ("int"
    ''' gives Convert.ToInt32); "" for other types, which are cast.
    ''' </summary>
    Public Shared Function ConvertMethodFor(ByVal targetType As String) As String
        Select Case targetType
            Case "bool" : Return "Convert.ToBoolean"
            Case "byte" : Return "Convert.ToByte"
            Case "char" : Return "Convert.ToChar"
            Case "DateTime", "System.DateTime" : Return "Convert.ToDateTime"
            Case "decimal" : Return "Convert.ToDecimal"
            Case "double" : Return "Convert.ToDouble"
            Case "int" : Return "Convert.ToInt32"
            Case "long" : Return "Convert.ToInt64"
            Case "sbyte" : Return "Convert.ToSByte"
            Case "short" : Return "Convert.ToInt16"
            Case "float" : Return "Convert.ToSingle"
            Case "string" : Return "Convert.ToString"
            Case "uint" : Return "Convert.ToUInt32"
            Case "ulong" : Return "Convert.ToUInt64"
            Case "ushort" : Return "Convert.ToUInt16"
        End Select
        Return ""
    End Function

End Class
