''' <summary>
''' The part of ModCommon that works on the converter engine's tokens and lines.
''' </summary>
Partial Public Module ModCommon

    ''' <summary>
    ''' Index of the token closing the parenthesis at index in the line; the last token's index
    ''' when the line has no closing one.
    ''' </summary>
    Public Function IndexOfClosingParen(ByVal line As LogicalLine, ByVal index As Integer) As Integer
        Dim depth As Integer = 0
        For i As Integer = index To line.TokenCount - 1
            Dim t As Token = line.Token(i)
            If t Is Nothing Then Continue For
            If t.IsLeftParenToken() Then
                depth += 1
            ElseIf t.IsRightParenToken() Then
                depth -= 1
                If depth <= 0 Then Return i
            End If
        Next
        Return line.TokenCount - 1
    End Function

    ''' <summary>
    ''' When type0 opens "(Of ...)", the tokens from that parenthesis to its closing one become
    ''' genericTypeValues and type0 moves on to the token after them (an array part, "()", or the
    ''' arguments of New); otherwise both are left as they are.
    ''' </summary>
    Public Sub ParseGenericTypeValues(ByRef type0 As Token, ByRef genericTypeValues As GenericTypeTokenCollection)
        If type0 Is Nothing OrElse Not type0.IsLeftParenToken() Then Return
        Dim ofToken As Token = type0.NextLogicalToken()
        If ofToken Is Nothing OrElse Not ofToken.IsOfToken() Then Return
        Dim tokens As LogicalLineTokenCollection = type0.LogicalLineTokenCollection
        If tokens Is Nothing Then Return

        Dim startIndex As Integer = type0.LogicalLineIndex
        Dim endIndex As Integer = tokens.ContentsCount - 1
        Dim depth As Integer = 0
        For i As Integer = startIndex To tokens.ContentsCount - 1
            Dim t As Token = tokens.Token(i)
            If t Is Nothing Then Continue For
            If t.IsLeftParenToken() Then
                depth += 1
            ElseIf t.IsRightParenToken() Then
                depth -= 1
                If depth = 0 Then
                    endIndex = i
                    Exit For
                End If
            End If
        Next
        genericTypeValues = New GenericTypeTokenCollection(tokens, startIndex, endIndex)
        type0 = tokens.Token(endIndex).NextLogicalToken()
    End Sub

    ''' <summary>
    ''' The C# arguments of a New expression. When the type's constructor taking that many
    ''' arguments is known, each argument is converted to its parameter's type, and ByRef
    ''' parameters given a variable get "ref".
    ''' </summary>
    Public Function CallingArgumentsToTargetLanguage(ByVal arguments As ArgumentCollection, ByVal definition As IIdentifierDefinition, ByVal line As LogicalLine) As String
        If arguments Is Nothing Then Return ""
        Try
            Dim parameters As ArgumentDefinitionCollection = ConstructorParameters(definition, arguments.ContentsCount)
            Dim sb As New System.Text.StringBuilder
            For i As Integer = 0 To arguments.ContentsCount - 1
                Dim argument As CallingArgumentTokenCollection = arguments(i)
                Dim text As String = argument.ToTargetLanguage()
                If parameters IsNot Nothing AndAlso i < parameters.ContentsCount Then
                    Dim parameter As ArgumentDefinition = TryCast(parameters.Contents(i), ArgumentDefinition)
                    If parameter IsNot Nothing AndAlso Not parameter.IsParamArray() Then
                        text = ConvertToTypeDontForce(text, parameter.TypeToTargetLanguage(), argument.TypeToTargetType(True))
                        If parameter.IsByRef() AndAlso IsVariableReference(text) Then
                            text = TargetByRef & " " & text
                        End If
                    End If
                End If
                If i > 0 Then sb.Append(", ")
                sb.Append(text)
            Next
            Return sb.ToString
        Catch ex As Exception
            If line IsNot Nothing Then
                HandleException(line.Project, ex)
            Else
                HandleException(ex)
            End If
            Return arguments.ToTargetLanguage()
        End Try
    End Function

    ''' <summary>
    ''' Parameters of the constructor of the type taking nbrArguments arguments (leaving out
    ''' optional ones); Nothing when the type or such a constructor is unknown.
    ''' </summary>
    Private Function ConstructorParameters(ByVal definition As IIdentifierDefinition, ByVal nbrArguments As Integer) As ArgumentDefinitionCollection
        Dim classDefinition As IClassDefinition = TryCast(definition, IClassDefinition)
        If classDefinition Is Nothing Then Return Nothing
        Dim constructors As SameNamedMethods = classDefinition.Constructors()
        If constructors Is Nothing Then Return Nothing
        Dim fallback As ArgumentDefinitionCollection = Nothing
        For Each constructorToken As Token In constructors.Contents
            Dim constructorDefinition As IIdentifierDefinition = TryCast(constructorToken, IIdentifierDefinition)
            If constructorDefinition Is Nothing Then Continue For
            Dim parameters As ArgumentDefinitionCollection = constructorDefinition.Arguments
            If parameters Is Nothing Then
                If nbrArguments = 0 Then Return Nothing
                Continue For
            End If
            If parameters.ContentsCount = nbrArguments Then Return parameters
            If fallback Is Nothing AndAlso parameters.ContentsCount > nbrArguments Then
                Dim parameter As ArgumentDefinition = TryCast(parameters.Contents(nbrArguments), ArgumentDefinition)
                If parameter IsNot Nothing AndAlso parameter.IsOptional() Then fallback = parameters
            End If
        Next
        Return fallback
    End Function

    ''' <summary>
    ''' True for C# text naming a variable, field or element ("x", "a.b", "arr[i]"), which can be
    ''' passed by reference.
    ''' </summary>
    Private Function IsVariableReference(ByVal text As String) As Boolean
        Dim s As String = text.Trim
        If s = "" OrElse Not (Char.IsLetter(s(0)) OrElse s(0) = "_"c OrElse s(0) = "@"c) Then Return False
        If s = "null" OrElse s = "true" OrElse s = "false" OrElse s = "this" Then Return False
        For Each c As Char In s
            If Not (Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c OrElse c = "["c OrElse c = "]"c OrElse c = "@"c) Then Return False
        Next
        Return True
    End Function

End Module
