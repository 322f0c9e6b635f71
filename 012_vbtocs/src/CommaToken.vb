''' <summary>
''' ",". The comma between the expression and the type of a cast writes what the cast needs.
''' </summary>
Public NotInheritable Class CommaToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCommaToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return ","
        End Get
    End Property

    ''' <summary>
    ''' The cast whose expression this comma ends; Nothing for any other comma.
    ''' </summary>
    Public Function CastOfComma() As ConversionFunctionToken
        Dim depth As Integer = 0
        Dim t As Token = PrevLogicalToken()
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then
                    Dim k As Token = t.PrevLogicalToken
                    If k IsNot Nothing AndAlso k.IsConversionFunctionToken AndAlso CType(k, ConversionFunctionToken).IsCast Then
                        Dim c As ConversionFunctionToken = CType(k, ConversionFunctionToken)
                        If c.TypeComma() Is Me Then Return c
                    End If
                    Return Nothing
                End If
                depth -= 1
            End If
            t = t.PrevLogicalToken
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' The If() operator whose arguments this comma separates, with the comma's number (1 or 2);
    ''' Nothing for any other comma.
    ''' </summary>
    Public Function IfOperatorOfComma(ByRef n As Integer) As IfToken
        Dim depth As Integer = 0
        n = 1
        Dim t As Token = PrevLogicalToken()
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then
                    Dim k As Token = t.PrevLogicalToken
                    If k IsNot Nothing AndAlso k.IsIfToken AndAlso CType(k, IfToken).IsOperator Then Return CType(k, IfToken)
                    Return Nothing
                End If
                depth -= 1
            ElseIf depth = 0 AndAlso t.IsCommaToken Then
                n += 1
            End If
            t = t.PrevLogicalToken
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' The "(" whose list this comma separates; Nothing outside parentheses.
    ''' </summary>
    Public Function EnclosingParen() As LeftParenToken
        Dim depth As Integer = 0
        Dim t As Token = PrevLogicalToken()
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then Return CType(t, LeftParenToken)
                depth -= 1
            End If
            t = t.PrevLogicalToken
        End While
        Return Nothing
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim c As ConversionFunctionToken = CastOfComma()
        If c IsNot Nothing Then Return c.TypeCommaText()
        ' Between two bounds of an array creation, New Integer(2, 3) {}.
        Dim lp As LeftParenToken = EnclosingParen()
        If lp IsNot Nothing AndAlso lp.IsArrayBound() Then Return " + 1,"
        Dim n As Integer
        Dim ift As IfToken = IfOperatorOfComma(n)
        If ift IsNot Nothing Then Return ift.CommaText(n)
        ' An argument left out, f(, b) or f(a, , c), is the parameter's default value in C#.
        Dim pt As Token = PrevLogicalToken()
        Dim nt As Token = NextLogicalToken()
        Dim omittedBefore As Boolean = pt IsNot Nothing AndAlso pt.IsLeftParenToken
        Dim omittedAfter As Boolean = nt IsNot Nothing AndAlso (nt.IsCommaToken OrElse nt.IsRightParenToken)
        Dim rtn As IdentifierReferenceToken = Nothing
        Dim before As String = ""
        Dim after As String = ""
        If (omittedBefore OrElse omittedAfter) AndAlso IsArgumentInCallingRoutine(n, rtn) AndAlso rtn.Definition IsNot Nothing Then
            If omittedBefore Then before = OmittedArgument(rtn, n - 1)
            If omittedAfter Then after = OmittedArgument(rtn, n)
        End If
        If after <> "" Then Return before & ", " & after
        Return before & MyBase.ToTargetLanguage(qualifier)
    End Function

    ''' <summary>
    ''' The default value of the called routine's parameter at index (from 0), as C# writes it;
    ''' "" when the parameter is not optional or not known.
    ''' </summary>
    Private Shared Function OmittedArgument(ByVal rtn As IdentifierReferenceToken, ByVal index As Integer) As String
        Dim ad As ArgumentDefinition = Nothing
        Dim emi As ExternalMemberInfo = TryCast(rtn.Definition, ExternalMemberInfo)
        If emi IsNot Nothing Then
            Dim pi As System.Reflection.ParameterInfo = ExternalParameter(emi, rtn.CallingArgumentsCount, index + 1)
            If pi IsNot Nothing AndAlso pi.IsOptional Then ad = New ArgumentDefinition(pi)
        ElseIf rtn.Definition.IsMethod AndAlso rtn.Definition.Arguments IsNot Nothing AndAlso index < rtn.Definition.Arguments.ContentsCount Then
            ad = TryCast(rtn.Definition.Arguments.Contents(index), ArgumentDefinition)
        End If
        If ad IsNot Nothing AndAlso ad.IsOptional AndAlso ad.Value IsNot Nothing Then Return ConvertToTypeDontForce(ad.Value.ToTargetLanguage(""), ad.TypeToTargetLanguage(), ad.Value.TypeToTargetType())
        Return ""
    End Function

End Class
