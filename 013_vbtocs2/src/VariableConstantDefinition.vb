Option Explicit On 

Imports System.Text
Imports System.Reflection

''' <summary>
''' One declared name from a declaration or a parameter list. It holds the name's type, array
''' suffix, generic arguments, initializer and attributes. It is built either from a token range of
''' a line or from a reflected ParameterInfo.
''' </summary>
Public MustInherit Class VariableConstantDefinition
    Inherits VBConverterObject

#Region " Declarations "

#Region "Properties"

    ''' <summary>
    ''' Set only through Name, which links the token back to this definition.
    ''' </summary>
    Private m_Name As VariableConstantNameToken

    Private _Type As IIdentifierDefinition

    ''' <summary>
    ''' Tokens after the top-level =, With or From. Nothing when there is no initializer.
    ''' </summary>
    Public Value As VariableConstantInitializerTokenCollection

    ''' <summary>
    ''' The parenthesis tokens that follow the name or the type, for example "(3)" or "()()".
    ''' Nothing when the value is not an array.
    ''' </summary>
    Public ArrayDefinition As ArrayDefinitionTokenCollection

    ''' <summary>
    ''' The source line and the inclusive token range of this definition within it.
    ''' </summary>
    Public Line As LogicalLine
    Public StartIndex As Integer
    Public EndIndex As Integer

    ''' <summary>
    ''' True when the clause reads "As New T". The parentheses after T are then constructor
    ''' arguments, not array bounds.
    ''' </summary>
    Public HasNewBeforeType As Boolean

    Private m_Arguments As ArgumentCollection

    Public Attributes As AttributeTokenCollection

    ''' <summary>
    ''' True when no type was written and one was guessed from the initializer or defaulted to
    ''' Object.
    ''' </summary>
    Public IsInferredType As Boolean

    Public GenericTypeValues As GenericTypeTokenCollection

    ''' <summary>
    ''' The factories below let subclasses choose the token and collection types for variables or
    ''' constants.
    ''' </summary>
    Protected MustOverride Function CreateNameToken(ByVal t As Token) As VariableConstantNameToken

    Protected MustOverride Function CreateValue(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As VariableConstantInitializerTokenCollection

    Protected MustOverride Function CreateValue() As VariableConstantInitializerTokenCollection
#End Region

#End Region

#Region " Constructors "

    Protected Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Parses the tokens startIndex through endIndex of line: attributes, then the name, array
    ''' bounds, type, and finally the initializer.
    ''' </summary>
    Protected Sub New(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer)
        'VariableDefinition objects are created by
        'VariableDefinitionCollection objects, not directly by the program.

        Me.New()

        Name = Nothing
        Type = Nothing
        Value = Nothing
        ArrayDefinition = Nothing
        Attributes = Nothing

        Me.Line = line
        Me.StartIndex = startIndex
        Me.EndIndex = endIndex

        ' The first token of the range, which may open an attribute block.
        Dim t As Token = line.Tokens(startIndex)

        ' Collects each leading attribute block through its end token and repeats while another
        ' block starts. This leaves t on the first token after the attributes.
        If t.IsAttributeStartToken() Then

            Attributes = New AttributeTokenCollection()
            Do
                While Not (t Is Nothing OrElse t.IsAttributeEndToken())
                    Attributes.Add(t)
                    t = t.NextLogicalToken()
                End While

                Attributes.Add(t)
                t = t.NextLogicalToken()

                '//The next token may start another attribute.
            Loop While t.IsAttributeStartToken()

        End If

        '//Identify the Name token
        Dim indexOfAsToken As Integer
        ' The search runs from startIndex to the end of the line, so it can find an As that
        ' belongs to a later name. Argument definitions then infer their type. Other definitions
        ' take the type that follows that As below.
        indexOfAsToken = line.IndexOfFirstTokenType(GetType(AsToken), startIndex)
        ' An As after the initializer's "=" is the value's (Function(x As Integer) ...).
        For i As Integer = startIndex To Math.Min(indexOfAsToken, endIndex)
            If line.Token(i) IsNot Nothing AndAlso line.Token(i).IsEqualsToken() Then
                indexOfAsToken = -1
                Exit For
            End If
        Next

        Dim indexOfFirstNonModifierToken As Integer = 0
        Dim closingParenIndex As Integer
        Dim defType As Token
        Dim defTypeNdx As Integer
        ' Skips ReadOnly, WriteOnly, WithEvents, Optional, ByRef/ByVal and ParamArray. The name is
        ' the first other token. If the tokens run out, the index stays 0.
        While Not IsNothing(t)
            If Not t.IsReadOnlyToken() AndAlso Not t.IsWriteOnlyToken() AndAlso _
                Not t.IsWithEventsToken() AndAlso Not t.IsOptionalToken() AndAlso _
                Not t.IsByRefOrByValToken() AndAlso Not t.IsParamArrayToken() Then
                indexOfFirstNonModifierToken = t.LogicalLineIndex
                Exit While
            End If
            t = t.NextLogicalToken()
        End While

        t = line.Tokens.Contents(indexOfFirstNonModifierToken)
        ' The name is a definition, so it is taken out of the identifier references and replaced
        ' by the name token from CreateNameToken.
        t.RemoveFromIdentifierReferenceTokens()

        Me.Name = CreateNameToken(t)
        With Me.Name
            .Definition = Me

        End With

        'Type:
        Me.IsInferredType = False

        ' Only a name followed by at least two more tokens in the range can carry array bounds.
        If indexOfFirstNonModifierToken + 1 < endIndex Then


            Dim k As Integer = indexOfFirstNonModifierToken + 1

            ' Parentheses right after the name are bounds. In "a(3)(2) As Integer", k moves from
            ' the first "(" to the second, and ArrayDefinition spans both groups.
            If line.Tokens.Token(k).IsLeftParenToken Then
                ' Maybe array dimension or Public Shared arrClassSupport As New Hashtable, Int1 As Integer

                '//Loop to find the right-most paren. Could be X()() for jagged array.

                Do
                    closingParenIndex = IndexOfClosingParen(line, k)

                    If closingParenIndex < endIndex AndAlso line.Tokens.Token(closingParenIndex + 1).IsLeftParenToken() Then
                        k = closingParenIndex + 1
                    Else
                        Exit Do
                    End If
                Loop
                ArrayDefinition = New ArrayDefinitionTokenCollection(line.Tokens, indexOfFirstNonModifierToken + 1, closingParenIndex)
            End If


        End If

        Dim nameValue As String = Me.Name.Value
        ' A space stands in for the last character of an empty name, and the length test guards
        ' the type-character check.
        Dim lastChar As Char = If(nameValue.Length > 0, nameValue.Chars(nameValue.Length - 1), " "c)

        ' A trailing type character fixes the type directly, and it takes precedence over any As
        ' clause.
        If nameValue.Length > 0 AndAlso IsTypeCharacter(lastChar) Then

            Dim typeName As String = GetTypeFromCharacter(CStr(lastChar))
            Dim typeToken As New TypeNameToken(Me.Name.LogicalLineTokenCollection, Me.Name.LogicalLineIndex, typeName, Me.Name.IsInAttribute, Me.Name.PhysicalLinePos)
            Me.Type = typeToken

        ElseIf indexOfAsToken = -1 OrElse ((indexOfAsToken > endIndex) AndAlso Me.IsArgumentDefinition()) Then
            '//Infer type
            If indexOfFirstNonModifierToken + 2 <= endIndex Then

                '//Functioncall handlers would know how to handle CType, DType
                '// operators, but assume simple cases for this static analyais.

                Me.IsInferredType = True
                ' "x = ..." form: the type is guessed from what follows the "=".
                If line.Token(indexOfFirstNonModifierToken + 1).IsEqualsToken Then

                    ' "x = New T ..." takes T as the type, unless the form is "New With", which
                    ' has no type name.
                    If line.Token(indexOfFirstNonModifierToken + 2).IsNewToken() Then

                        '//Here's a conundrum. Without a parser later built in to
                        '// resolve generic types, we can't tell if the
                        '// types were explicitely defined or template defined.
                        ' Type infererence will have to do until
                        ' we get a full parser.
                        Dim asToken As Boolean = False
                        If indexOfFirstNonModifierToken + 3 <= endIndex AndAlso Not line.Token(indexOfFirstNonModifierToken + 3).IsWithToken() Then

                            Type = New TypeNameToken(line.Token(indexOfFirstNonModifierToken + 3))

                            ' The token after T may start generic arguments or array parentheses.
                            If Not indexOfFirstNonModifierToken + 4 >= endIndex Then
                                Dim type0 As Token = line.Token(indexOfFirstNonModifierToken + 4)
                                ParseGenericTypeValues(type0, GenericTypeValues)

                                ' New T() {...} (or T(,), T()()): the variable is an array of T.
                                Dim lp As Token = type0
                                ' "x = New Integer() {1, 2}": after the last parenthesis group
                                ' comes an array start, so the variable gets "()" as its array
                                ' part.
                                If lp IsNot Nothing AndAlso lp.IsLeftParenToken() Then
                                    Dim lastRp As Integer = IndexOfClosingParen(line, lp.LogicalLineIndex)
                                    Do While lastRp < endIndex AndAlso line.Token(lastRp + 1).IsLeftParenToken()
                                        lastRp = IndexOfClosingParen(line, lastRp + 1)
                                    Loop
                                    If lastRp < endIndex AndAlso line.Token(lastRp + 1).IsArrayStartToken() Then
                                        ArrayDefinition = New ArrayDefinitionTokenCollection(line.Tokens, lp.LogicalLineIndex, lastRp)
                                    End If
                                End If
                            End If

                            ' A type named after New counts as written, not inferred.
                            If asToken = False Then
                                IsInferredType = False
                            Else
                                IsInferredType = True
                            End If

                        End If
                    Else
                        ' Any other initializer: the type is chosen from its first token by
                        ' SetTypeFromInitializer.
                        If indexOfFirstNonModifierToken + 2 <= endIndex Then

                            Dim t2 As Token = line.Tokens.Token(indexOfFirstNonModifierToken + 2)
                            SetTypeFromInitializer(t2)

                        End If

                    End If

                ElseIf indexOfFirstNonModifierToken + 5 < endIndex AndAlso _
                        line.Token(indexOfFirstNonModifierToken + 1).IsLeftParenToken() AndAlso _
                        line.Token(indexOfFirstNonModifierToken + 2).IsRightParenToken() AndAlso _
                        line.Token(indexOfFirstNonModifierToken + 3).IsEqualsToken AndAlso line.Token(indexOfFirstNonModifierToken + 4).IsNewToken() Then

                    'initializer: a() = New Integer(){1,2,3}
                    Type = New TypeNameToken(line.Token(indexOfFirstNonModifierToken + 5))
                    ' For "a() = New Integer(){1,2,3}", the name is at i, "(" at i+1, ")" at i+2,
                    ' "=" at i+3 and New at i+4. The type token is at i+5, which must lie before
                    ' endIndex.
                    IsInferredType = False

                End If

            End If


        Else
            'type specified using as.

            If indexOfAsToken = endIndex Then
                'error parsing
                line.ParseError = True
                ' An As at the end of the range has no type name after it.
                Return
            End If

            ' "As New T" moves the type index past New.
            If line.Tokens.Contents(indexOfAsToken + 1).IsNewToken() Then
                defTypeNdx = indexOfAsToken + 2
                HasNewBeforeType = True
            Else
                HasNewBeforeType = False
                defTypeNdx = indexOfAsToken + 1
            End If

            defType = line.Tokens(defTypeNdx)

            ' When a parenthesis directly follows As, no type name token is created.
            If defType.IsLeftParenToken() = False Then
                Me.Type = New TypeNameToken(defType)
            End If

            ' This bound is the whole line's token count, not endIndex.
            If defTypeNdx + 1 < line.TokenCount Then

                Dim type0 As Token = line.Token(defTypeNdx + 1)

                ParseGenericTypeValues(type0, GenericTypeValues)
                If type0 IsNot Nothing AndAlso type0.IsLeftParenToken() Then
                    Dim index As Integer = type0.LogicalLineIndex
                    ' Walks consecutive parenthesis groups so that jagged suffixes such as "()()"
                    ' are taken whole.
                    Do
                        closingParenIndex = IndexOfClosingParen(line, index)
                        If closingParenIndex < line.TokenCount - 1 AndAlso line.Tokens.Token(closingParenIndex + 1).IsLeftParenToken() Then

                            index = closingParenIndex + 1
                        Else
                            Exit Do
                        End If
                    Loop
                    ' With New, the tokens inside the last parenthesis group are constructor
                    ' arguments. Otherwise every group from the first "(" onward is the array
                    ' suffix.
                    If HasNewBeforeType Then

                        Arguments = New ArgumentCollection(line.Tokens, index + 1, closingParenIndex - 1)

                    Else
                        ArrayDefinition = New ArrayDefinitionTokenCollection(line.Tokens, type0.LogicalLineIndex, closingParenIndex)
                    End If



                End If

            End If

        End If 'as token was not found

        ' Parentheses are counted so that an "=" inside bounds or arguments is not taken as the
        ' initializer. The loop reuses indexOfFirstNonModifierToken as its counter.
        Dim parenCount As Integer = 0
        Dim valueFound As Boolean = False

        For indexOfFirstNonModifierToken = startIndex To endIndex
            Dim tk As Token = line.Tokens.Token(indexOfFirstNonModifierToken)
            If tk.IsLeftParenToken() Then
                parenCount += 1
            ElseIf tk.IsRightParenToken() Then
                parenCount -= 1
            ElseIf tk.IsEqualsToken() OrElse tk.IsWithToken() OrElse _
                tk.IsFromToken() Then
                If parenCount = 0 Then
                    Value = CreateValue(line.Tokens, indexOfFirstNonModifierToken + 1, endIndex)
                    valueFound = True
                    Exit For
                End If
            End If
        Next indexOfFirstNonModifierToken


        ' Subclasses that require an initializer flag the line when none was found.
        If ValueRequired AndAlso Not valueFound Then
            line.ParseError = True
        End If
        ' Registers the name in the project's identifiers once parsing is complete.
        Me.Line.Project().Identifiers.Add(Me.Name)
    End Sub
    Property Type() As IIdentifierDefinition
        Get
            Return _Type
        End Get
        Set(ByVal value As IIdentifierDefinition)

            _Type = value
        End Set
    End Property


    ''' <summary>
    ''' Builds the type text from the type with square brackets stripped, then the generic
    ''' arguments, then the array suffix, in that order.
    ''' </summary>
    Public Function TypeToTargetLanguage() As String
        Dim sb As New StringBuilder

        Dim customTypeNameConverted As Boolean = False


        If Not customTypeNameConverted Then
            If Type IsNot Nothing Then
                sb.Append(Replace(Me.Type.ToTargetLanguage(""), "[", ""))
                sb.Replace("]", "")
            End If
        End If

        If GenericTypeValues IsNot Nothing AndAlso Not customTypeNameConverted Then

            Dim s1 As String = Me.GenericTypeValues.ToTargetLanguage("")

            sb.Append(s1)
        End If



        If Not IsNothing(ArrayDefinition) Then
            sb.Append(ArrayDefinition.ToTargetLanguage(""))
        End If

        Return sb.ToString
    End Function
    ''' <summary>
    ''' Guesses the type from the initializer's first token, ct. A leading "-" before a number
    ''' counts as that number, so "-5" gives Integer.
    ''' </summary>
    Private Sub SetTypeFromInitializer(ByVal ct As Token)

        '//ct is the first token of the initializer.

        If ct.IsStringToken Then

            Type = New TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, "String", Name.IsInAttribute, Name.PhysicalLinePos)
        ElseIf ct.IsIntegerToken() OrElse (ct.IsSubtractionToken() AndAlso ct.NextLogicalToken IsNot Nothing AndAlso ct.NextLogicalToken.IsIntegerToken()) Then

            Type = New TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, "Integer", Name.IsInAttribute, Name.PhysicalLinePos)
        ElseIf ct.IsDecimalToken() OrElse (ct.IsSubtractionToken() AndAlso ct.NextLogicalToken IsNot Nothing AndAlso ct.NextLogicalToken.IsDecimalToken()) Then

            Type = New TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, "Decimal", Name.IsInAttribute, Name.PhysicalLinePos)

        ElseIf ct.IsFloatingPointToken() OrElse (ct.IsSubtractionToken() AndAlso ct.NextLogicalToken IsNot Nothing AndAlso ct.NextLogicalToken.IsFloatingPointToken()) Then

            Type = New TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, "Double", Name.IsInAttribute, Name.PhysicalLinePos)

        ElseIf ct.IsDateToken() Then

            Type = New TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, "DateTime", Name.IsInAttribute, Name.PhysicalLinePos)
        ElseIf ct.IsBooleanValueToken() Then

            Type = New TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, "Boolean", Name.IsInAttribute, Name.PhysicalLinePos)
        ElseIf ct.IsCharacterToken Then

            Type = New TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, "Char", Name.IsInAttribute, Name.PhysicalLinePos)
        ElseIf ct.IsIdentifierReferenceToken Then

            Dim idref As IdentifierReferenceToken = CType(ct, IdentifierReferenceToken)
            ' A Chr call gives Char, but resolution below can still replace that type.
            If idref.Value.ToUpper = "CHR" Then
                Type = New TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, "Char", Name.IsInAttribute, Name.PhysicalLinePos)
            End If
            Try
                ' Resolves the identifier only to read its definition, then removes that link from
                ' the reference.
                idref.ResolveIdentifier(True)
                Dim id As IIdentifierDefinition = idref.Definition


                idref.DeleteDefinition()

                ' A variable with a known type gives that type, or its element type, through
                ' TakeTypeOfVariable.
                If TypeOf id Is VariableConstantNameToken AndAlso TakeTypeOfVariable(CType(id, VariableConstantNameToken), ct) Then Return

                If id IsNot Nothing Then

                    '//hmm. Assume it is a type. 
                    Type = New ExternalType(id.Type.SystemType())

                    ' An indexed ArrayList yields items of unknown type, so Object is used.
                    If Type.FullName = "System.Collections.ArrayList" AndAlso _
                        Not ct.NextLogicalToken Is Nothing AndAlso ct.NextLogicalToken.IsLeftParenToken() Then
                        Type = New ExternalType(GetType(Object))
                    End If

                    ' Each parenthesis group after the identifier applies the default property.
                    ' For "x = d(k)", Type becomes the type of d's default property.
                    While ct.NextLogicalToken() IsNot Nothing AndAlso ct.NextLogicalToken.IsLeftParenToken()

                        If id.IsVariableNameToken() AndAlso id.Type IsNot Nothing AndAlso id.Type.Type IsNot Nothing AndAlso _
                            IsStringType(id.Type.Type.FullName()) Then
                            ' An indexed string whose closing parenthesis ends the line yields one
                            ' character.
                            Dim rt0 As RightParenToken = CType(ct.NextLogicalToken(), LeftParenToken).MatchingRightParenToken()
                            If rt0 Is Line.Tokens.LastLogicalToken Then
                                Type = New ExternalType(GetType(Char))
                                Return
                            End If
                        End If

                        If id Is Nothing OrElse id.Type Is Nothing OrElse id.Type.DefaultPropertyType Is Nothing Then
                            Exit While
                        End If

                        id = id.Type.DefaultPropertyType()
                        Type = New ExternalType(id.Type.SystemType())

                        Dim rt As RightParenToken = CType(ct.NextLogicalToken(), LeftParenToken).MatchingRightParenToken()
                        If rt Is Nothing Then Exit While
                        ' Continues from the closing parenthesis, so a following group such as
                        ' "(i)(j)" is applied in turn.
                        ct = rt
                    End While


                End If

            Catch ex As Exception
                'is not resolved, thus no definition
            End Try
        ElseIf LambdaDelegateType(ct) IsNot Nothing Then
            ' Function(x As Integer) x * x: a Func (Sub: an Action) of the parameter types.
            Type = New ExternalType(LambdaDelegateType(ct))
        Else
            'i.e. (x+y).tostring( ) (x+y).tostring.length 

            Dim st2 As New StatementTokenCollection(Line.Tokens, ct.LogicalLineIndex, ct.LogicalLine.LastLogicalToken.LogicalLineIndex)
            ' Otherwise the type is taken from a statement over the rest of the line, such as
            ' "(x+y).ToString".
            Type = New TypeNameToken(Name.LogicalLineTokenCollection, Name.LogicalLineIndex, st2.TypeToTargetType(False), Name.IsInAttribute, Name.PhysicalLinePos)

        End If


    End Sub

    ''' <summary>
    ''' The delegate type Visual Basic infers for a lambda that starts at ct (a parameter with no
    ''' type is an Object): Func of the parameter types and the body's type (Object when the body's
    ''' type cannot be told), Action of the parameter types for a Sub; Nothing for anything else.
    ''' </summary>
    Protected Function LambdaDelegateType(ByVal ct As Token) As System.Type
        ' Any failed cast or lookup inside yields Nothing through the Catch below.
        Try
            Dim isFunction As Boolean = ct.IsFunctionToken AndAlso CType(ct, FunctionToken).IsLambda
            If Not isFunction AndAlso Not (ct.IsSubToken AndAlso CType(ct, SubToken).IsLambda) Then Return Nothing
            Dim lp As LeftParenToken = CType(ct.NextLogicalToken, LeftParenToken)
            Dim rp As RightParenToken = lp.MatchingRightParenToken()
            If rp Is Nothing Then Return Nothing
            Dim types As New List(Of System.Type)
            Dim t As Token = lp.NextLogicalToken
            ' Each parameter must be a lone name (Object) or "name As T". For "Function(x As
            ' Integer, y) x + y", types becomes Integer then Object. A ByVal, array or generic
            ' parameter makes the result Nothing.
            While t IsNot rp
                ' name As Type [,]; a name alone is an Object (Option Strict Off).
                Dim a As Token = t.NextLogicalToken
                If a Is rp OrElse (a IsNot Nothing AndAlso a.IsCommaToken) Then
                    types.Add(GetType(Object))
                    t = If(a Is rp, rp, a.NextLogicalToken)
                    Continue While
                End If
                If a Is Nothing OrElse Not a.IsAsToken Then Return Nothing
                Dim tn As Token = a.NextLogicalToken
                If tn Is Nothing Then Return Nothing
                Dim after As Token = tn.NextLogicalToken
                If after IsNot rp AndAlso Not after.IsCommaToken Then Return Nothing
                Dim st As System.Type = TokenClassifier.SystemTypeFor(tn.Value)
                If st Is Nothing AndAlso TypeOf tn Is IIdentifierDefinition Then st = CType(tn, IIdentifierDefinition).SystemType()
                If st Is Nothing Then Return Nothing
                types.Add(st)
                t = If(after Is rp, rp, after.NextLogicalToken)
            End While
            ' For a Sub with no parameters, GetActionType with an empty array gives the
            ' non-generic Action.
            If Not isFunction Then Return System.Linq.Expressions.Expression.GetActionType(types.ToArray())
            Dim body As Token = rp.NextLogicalToken
            Dim rt As System.Type = Nothing
            ' Function(x As Integer) As Integer: the return type the multi-line lambda gives.
            If body IsNot Nothing AndAlso body.IsAsToken Then
                rt = TokenClassifier.SystemTypeFor(body.NextLogicalToken.Value)
            ElseIf body IsNot Nothing Then
                Dim bodyType As String = New TokenCollection(Line.Tokens, body.LogicalLineIndex, Line.Tokens.LastLogicalToken.LogicalLineIndex).TypeToTargetType(True)
                rt = TokenClassifier.SystemTypeFor(bodyType)
            End If
            If rt Is Nothing Then rt = GetType(Object)
            ' The return type always comes last, so GetFuncType gets at least one type.
            types.Add(rt)
            Return System.Linq.Expressions.Expression.GetFuncType(types.ToArray())
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Takes the type of the variable v the initializer starts with: all of it (array part and
    ''' type arguments too) for "Dim b = a", the element type for "Dim x = a(0)" (the array's
    ''' type, or the last type argument of a generic collection). False when v has no type.
    ''' </summary>
    Protected Function TakeTypeOfVariable(ByVal v As VariableConstantNameToken, ByVal ct As Token) As Boolean
        ' Returns False when the source variable has no definition or no type, so the caller can
        ' try other rules.
        Dim src As VariableConstantDefinition = v.Definition
        If src Is Nothing OrElse src.Type Is Nothing Then Return False
        Dim n As Token = ct.NextLogicalToken
        ' "Dim b = a" copies the type, the array part and the generic arguments.
        If n Is Nothing Then
            Type = src.Type
            ArrayDefinition = src.ArrayDefinition
            GenericTypeValues = src.GenericTypeValues
            Return True
        End If
        ' Only one index group that ends the line counts, so "a(0).Foo" returns False.
        If Not n.IsLeftParenToken OrElse CType(n, LeftParenToken).MatchingRightParenToken() IsNot Line.Tokens.LastLogicalToken Then Return False
        ' Indexing an array gives the element type, which is the declared type without the array
        ' part.
        If src.ArrayDefinition IsNot Nothing Then
            Type = src.Type
            GenericTypeValues = src.GenericTypeValues
            Return True
        End If
        ' For "(Of String)" the tokens are "(", Of, String and ")", so last is String and before
        ' is Of. For "(Of K, V)" the count is 6, last is V and before is ",".
        If src.GenericTypeValues IsNot Nothing AndAlso src.GenericTypeValues.ContentsCount >= 4 Then
            ' "(Of K, V)": the item type is the last argument, when it is a single name.
            Dim last As Token = src.GenericTypeValues.Token(src.GenericTypeValues.ContentsCount - 2)
            Dim before As Token = src.GenericTypeValues.Token(src.GenericTypeValues.ContentsCount - 3)
            If last IsNot Nothing AndAlso before IsNot Nothing AndAlso (before.IsOfToken OrElse before.IsCommaToken) Then
                Type = New TypeNameToken(last)
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Builds a definition from a reflected parameter, with no source line behind it.
    ''' </summary>
    Protected Sub New(ByVal pi As ParameterInfo)

        'e.g. dim foo as integer = 5
        Me.New()
        Name = New VariableNameToken(pi.Name)
        Type = ExternalType.InstanceFor(pi.ParameterType)
        Dim defaultVal As Object = pi.DefaultValue
        ' ParameterInfo.DefaultValue is DBNull.Value when the parameter has no default, which
        ' gives a Nothing token below.
        If Not IsNothing(defaultVal) Then

            Value = CreateValue()
            If TypeOf defaultVal Is Boolean Then
                If CBool(defaultVal) Then
                    Value.Add(New TrueToken())
                Else
                    Value.Add(New FalseToken())
                End If
            ElseIf IsNumeric(defaultVal) AndAlso Not TypeOf defaultVal Is String Then
                Dim number As Double = CDbl(defaultVal)
                ' A whole number within Integer range becomes an IntegerToken, so 3.0 gives 3 and
                ' 2.5 gives a FloatingPointToken.
                If number >= Integer.MinValue AndAlso number <= Integer.MaxValue AndAlso CInt(number) = number Then
                    Value.Add(New IntegerToken(CInt(defaultVal)))
                Else
                    Value.Add(New FloatingPointToken(number))
                End If
            ElseIf IsDBNull(defaultVal) Then
                Value.Add(New NothingToken())
            ElseIf defaultVal.GetType.FullName = "System.Reflection.Missing" Then
                Value.Add(New NothingToken())
            Else
                Value.Add(New StringToken(CStr(defaultVal)))
            End If

        End If
        ' One "()" pair is added per rank, so a rank-2 array gets two pairs.
        If pi.ParameterType.IsArray Then
            ArrayDefinition = New ArrayDefinitionTokenCollection()
            For count1 As Integer = 0 To pi.ParameterType.GetArrayRank - 1
                ArrayDefinition.Add(New LeftParenToken())
                ArrayDefinition.Add(New RightParenToken())
            Next
        End If

        Line = Nothing
        StartIndex = 0
        EndIndex = 0
        HasNewBeforeType = False
        Arguments = Nothing
    End Sub
#End Region

#Region "Properties"

    ''' <summary>
    ''' Reading never returns Nothing: an empty collection is created on demand, even after Nothing
    ''' was assigned.
    ''' </summary>
    Property Arguments() As ArgumentCollection
        Get

            If IsNothing(m_Arguments) Then
                m_Arguments = New ArgumentCollection
            End If
            Return m_Arguments
        End Get
        Set(ByVal Value As ArgumentCollection)
            m_Arguments = Value
        End Set
    End Property

    ''' <summary>
    ''' Subclasses return True when a missing initializer is a parse error.
    ''' </summary>
    Protected Overridable ReadOnly Property ValueRequired() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Assigning a name links the token back to this definition. Nothing clears only the field.
    ''' </summary>
    Property Name() As VariableConstantNameToken
        Get
            Return m_Name
        End Get
        Set(ByVal Value As VariableConstantNameToken)
            m_Name = Value
            If IsNothing(Value) = False Then
                m_Name.Definition = Me
            End If
        End Set
    End Property
#End Region

#Region " Methods "

    Public Function HasInitialValue() As Boolean

        If Value Is Nothing Then Return False
        Return True

    End Function

    ''' <summary>
    ''' For and Using lines are never class declarations. Any other line is asked directly, and a
    ''' line that is not a declaration line returns False through the Catch.
    ''' </summary>
    Function IsClassDeclaration() As Boolean
        'return: if the definition is global to a class.
        ' static function variable returns false

        'Private Shared SortByColumn As ColumnHeader

        Try

            With Line

                If .IsForLineAbstract() Then Return False
                If .IsUsingLine() Then Return False

                'Hmm. What about local declarations? They don't have a modifier to set
                ' to static.
                Return CType(Line, VariableConstantDeclarationLine).IsClassDeclaration()

            End With

        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region

#Region " Utility "

    Function Project() As VBProjectFile

        ' Returns CurrentProject, whatever the definition's line.
        Return CurrentProject

    End Function

    Function IsUntyped() As Boolean

        ' A name "Of" belongs to a generic clause and never counts as untyped.
        If Me.Name.Value.ToUpper = "OF" Then
            'Generic type 'of ' cannot be untyped
            Return False
        End If

        If Me.Type Is Nothing Then Return True

        Return False


    End Function
#End Region

End Class
