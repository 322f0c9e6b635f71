''' <summary>
''' An arithmetic operator: + - * / \ ^ Mod. Most are written the same in C#.
''' </summary>
Public MustInherit Class MathematicalOperatorToken
    Inherits KeywordToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsMathematicalOperatorToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Addition and subtraction rank 6 on the Visual Basic scale (exponentiation 1, multiplication
    ''' and division 3, integer division 4, Mod 5).
    ''' </summary>
    Public Overrides Function OperatorPrecedence() As Integer
        Return 6
    End Function

    Protected Shared Function IsIntegral(ByVal targetType As String) As Boolean
        Select Case targetType
            Case "int", "long", "short", "byte", "sbyte", "uint", "ulong", "ushort"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The C# type of the operand before the operator: a literal, a name, or a parenthesized
    ''' expression; "" when it cannot be told.
    ''' </summary>
    Protected Function LeftOperandType() As String
        Dim p As Token = PrevLogicalToken()
        If p Is Nothing Then Return ""
        If p.IsRightParenToken Then
            Dim lp As LeftParenToken = CType(p, RightParenToken).MatchingLeftParenToken()
            If lp Is Nothing Then Return ""
            ' A call or an index: the type of what is called.
            Dim before As Token = lp.PrevLogicalToken
            If before IsNot Nothing AndAlso (before.IsIdentifierReferenceToken OrElse before.IsConversionFunctionToken) Then Return OperandType(before)
            Return ExpressionType(lp, CType(p, RightParenToken))
        End If
        Return OperandType(p)
    End Function

    Protected Function RightOperandType() As String
        Dim n As Token = NextLogicalToken()
        If n Is Nothing Then Return ""
        If n.IsSubtractionToken OrElse n.IsAdditionToken Then n = n.NextLogicalToken
        If n Is Nothing Then Return ""
        If n.IsLeftParenToken Then
            Dim rp As RightParenToken = CType(n, LeftParenToken).MatchingRightParenToken()
            If rp Is Nothing Then Return ""
            Return ExpressionType(CType(n, LeftParenToken), rp)
        End If
        ' A call's result type is only known for a few cases; an index of an integral array too.
        Dim after As Token = n.NextLogicalToken
        If after IsNot Nothing AndAlso after.IsLeftParenToken AndAlso Not n.IsConversionFunctionToken Then
            If n.IsIdentifierReferenceToken AndAlso CType(after, LeftParenToken).IsIndexer() Then Return ElementType(n)
            Return ""
        End If
        Return OperandType(n)
    End Function

    Protected Shared Function ExpressionType(ByVal lp As LeftParenToken, ByVal rp As RightParenToken) As String
        Dim tc As LogicalLineTokenCollection = lp.LogicalLineTokenCollection
        If tc Is Nothing OrElse rp.LogicalLineIndex - 1 < lp.LogicalLineIndex + 1 Then Return ""
        Return New TokenCollection(tc, lp.LogicalLineIndex + 1, rp.LogicalLineIndex - 1).TypeToTargetType(True)
    End Function

    ''' <summary>
    ''' The C# type of a single operand token.
    ''' </summary>
    Protected Shared Function OperandType(ByVal t As Token) As String
        Try
            If t.IsIntegerToken Then Return "int"
            If t.IsFloatingPointToken Then Return "double"
            If t.IsDecimalToken Then Return "decimal"
            If t.IsConversionFunctionToken Then
                Select Case t.Value.ToUpper
                    Case "CINT" : Return "int"
                    Case "CLNG" : Return "long"
                    Case "CSHORT" : Return "short"
                    Case "CBYTE" : Return "byte"
                End Select
                Return ""
            End If
            If t.IsIdentifierReferenceToken Then
                Dim def As IIdentifierDefinition = CType(t, IdentifierReferenceToken).Definition
                If def Is Nothing Then Return t.LambdaParameterType()
                If def.Type Is Nothing Then Return ""
                If TypeOf def Is VariableConstantNameToken Then
                    Dim vcd As VariableConstantDefinition = CType(def, VariableConstantNameToken).Definition
                    If vcd IsNot Nothing AndAlso vcd.ArrayDefinition IsNot Nothing Then Return ""
                End If
                Return def.Type.ToTargetLanguage("")
            End If
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' The element type of an array variable indexed by a(i).
    ''' </summary>
    Protected Shared Function ElementType(ByVal t As Token) As String
        Try
            Dim def As IIdentifierDefinition = CType(t, IdentifierReferenceToken).Definition
            If TypeOf def Is VariableConstantNameToken Then
                Dim vcd As VariableConstantDefinition = CType(def, VariableConstantNameToken).Definition
                If vcd IsNot Nothing AndAlso vcd.ArrayDefinition IsNot Nothing AndAlso vcd.Type IsNot Nothing Then Return vcd.Type.ToTargetLanguage("")
            End If
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' The last token of the operand after this operator as Visual Basic binds it: operators
    ''' binding tighter than this one belong to it (a \ b * c is a \ (b * c), a Mod b \ c is
    ''' a Mod (b \ c)). needsGrouping tells that the operand holds * / or \, which C# binds as
    ''' tightly as \ and Mod (written / and %), so the operand needs parentheses there.
    ''' </summary>
    Public Function BoundRightOperandLast(ByRef needsGrouping As Boolean) As Token
        needsGrouping = False
        Dim own As Integer = OperatorPrecedence()
        Dim last As Token = OperandEndAfter(Me)
        While last IsNot Nothing
            Dim n As Token = last.NextLogicalToken
            If n Is Nothing OrElse Not n.IsMathematicalOperatorToken Then Exit While
            Dim p As Integer = n.OperatorPrecedence()
            If p >= own Then Exit While
            Dim e As Token = OperandEndAfter(n)
            If e Is Nothing Then Exit While
            If p >= 3 Then needsGrouping = True
            last = e
        End While
        Return last
    End Function

    ''' <summary>
    ''' The first token of the operand before this operator as Visual Basic binds it: operators
    ''' binding as tightly or tighter belong to it (a * b + c: a * b; a - b + c: a - b).
    ''' </summary>
    Public Function BoundLeftOperandFirst() As Token
        Dim own As Integer = OperatorPrecedence()
        Dim first As Token = OperandStartBefore(Me)
        While first IsNot Nothing
            Dim p As Token = first.PrevLogicalToken
            If p Is Nothing OrElse Not p.IsMathematicalOperatorToken Then Exit While
            Dim pp As Integer = p.OperatorPrecedence()
            If pp > own Then Exit While
            ' A sign belongs to its operand.
            If (p.IsSubtractionToken OrElse p.IsAdditionToken) AndAlso pp = 2 Then
                first = p
                Continue While
            End If
            Dim st As Token = OperandStartBefore(p)
            If st Is Nothing Then Exit While
            first = st
        End While
        Return first
    End Function

    ''' <summary>
    ''' The C# type of the operand first..last; "" when it cannot be told.
    ''' </summary>
    Public Shared Function RangeType(ByVal first As Token, ByVal last As Token) As String
        Try
            If first Is Nothing OrElse last Is Nothing Then Return ""
            If first Is last AndAlso first.IsStringToken Then Return TargetStringType
            Dim tc As LogicalLineTokenCollection = first.LogicalLineTokenCollection
            If tc Is Nothing OrElse last.LogicalLineIndex < first.LogicalLineIndex Then Return ""
            Return New TokenCollection(tc, first.LogicalLineIndex, last.LogicalLineIndex).TypeToTargetType(True)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Protected Shared Function IsNumeric(ByVal targetType As String) As Boolean
        Return IsIntegral(targetType) OrElse targetType = "double" OrElse targetType = "float" OrElse targetType = "decimal"
    End Function

    ''' <summary>
    ''' True for \ or Mod whose right operand needs parentheses in C# (see BoundRightOperandLast).
    ''' </summary>
    Public Function RightOperandNeedsGrouping() As Boolean
        If Not (IsBackslashToken() OrElse IsModulusToken()) Then Return False
        Dim g As Boolean
        BoundRightOperandLast(g)
        Return g
    End Function

    ''' <summary>
    ''' True when an operand is a Double, Single or Decimal (integer division then converts both
    ''' operands to Long first).
    ''' </summary>
    Public Function HasNonIntegralOperand() As Boolean
        Dim g As Boolean
        Select Case LeftOperandType()
            Case "double", "float", "decimal" : Return True
        End Select
        Select Case RightOperandType()
            Case "double", "float", "decimal" : Return True
        End Select
        ' Operands of several tokens as Visual Basic binds them: a * 1.5 \ b, a \ b ^ 2.
        Select Case RangeType(BoundLeftOperandFirst(), PrevLogicalToken())
            Case "double", "float", "decimal" : Return True
        End Select
        Select Case RangeType(NextLogicalToken(), BoundRightOperandLast(g))
            Case "double", "float", "decimal" : Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' How Visual Basic (Option Strict Off) works the two operands where C# would not do the
    ''' same: "string" when a String operand meets a numeric one (VB converts the String to
    ''' Double, to Long for \: "5" + 1 is 6, where C# would join "51"; "5" - 1 C# does not
    ''' take; two Strings but for +, a sign on a String), with the sides in leftIsString and
    ''' rightIsString; "object" when an Object operand meets a numeric,
    ''' String or Object one (VB works late-bound, Operators.AddObject, MultiplyObject ...; C# has no + for
    ''' object and int; Operators.ExponentObject for ^); "" otherwise (&amp;, shifts).
    ''' </summary>
    Public Function VBOperationKind(Optional ByRef leftIsString As Boolean = False, Optional ByRef rightIsString As Boolean = False) As String
        leftIsString = False
        rightIsString = False
        If OperatorPrecedence() > 6 Then Return ""
        Dim g As Boolean
        Dim r As String = RangeType(NextLogicalToken(), BoundRightOperandLast(g))
        If OperatorPrecedence() = 2 Then
            rightIsString = r = TargetStringType
            Return If(rightIsString, TargetStringType, If(r = TargetObjectClass, r, ""))
        End If
        If r = "" Then Return ""
        Dim l As String = RangeType(BoundLeftOperandFirst(), PrevLogicalToken())
        If l = "" Then Return ""
        leftIsString = l = TargetStringType AndAlso (IsNumeric(r) OrElse (r = TargetStringType AndAlso Not IsAdditionToken()))
        rightIsString = r = TargetStringType AndAlso (IsNumeric(l) OrElse (l = TargetStringType AndAlso Not IsAdditionToken()))
        If leftIsString OrElse rightIsString Then Return TargetStringType
        If (l = TargetObjectClass AndAlso (IsNumeric(r) OrElse r = TargetObjectClass OrElse r = TargetStringType)) OrElse (r = TargetObjectClass AndAlso (IsNumeric(l) OrElse l = TargetStringType)) Then Return TargetObjectClass
        Return ""
    End Function

    ''' <summary>
    ''' What is written in front of the operand that starts at t for this operation; endsAt is
    ''' the last token it encloses (enclosing prefixes go first).
    ''' </summary>
    Public Function OperandPrefix(ByVal t As Token, ByRef endsAt As Token) As String
        Dim leftIsString, rightIsString As Boolean
        Dim g As Boolean
        Dim f As String = "Microsoft.VisualBasic.CompilerServices.Conversions." & If(IsBackslashToken(), "ToLong(", "ToDouble(")
        Select Case VBOperationKind(leftIsString, rightIsString)
            Case TargetStringType
                If leftIsString AndAlso BoundLeftOperandFirst() Is t Then
                    endsAt = PrevLogicalToken()
                    Return f
                End If
                If rightIsString AndAlso NextLogicalToken() Is t Then
                    endsAt = BoundRightOperandLast(g)
                    Return f
                End If
            Case TargetObjectClass
                ' A sign: Operators.NegateObject(o), PlusObject(o).
                If OperatorPrecedence() = 2 AndAlso NextLogicalToken() Is t Then
                    endsAt = BoundRightOperandLast(g)
                    Return "Microsoft.VisualBasic.CompilerServices.Operators." & If(IsSubtractionToken(), "Negate", "Plus") & "Object("
                End If
                If OperatorPrecedence() <> 2 AndAlso BoundLeftOperandFirst() Is t Then
                    endsAt = BoundRightOperandLast(g)
                    Return "Microsoft.VisualBasic.CompilerServices.Operators." & LateBoundOperationName() & "Object("
                End If
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' The name of the Operators method that works this operation late-bound (AddObject ...).
    ''' </summary>
    Private Function LateBoundOperationName() As String
        Select Case True
            Case IsAdditionToken() : Return "Add"
            Case IsSubtractionToken() : Return "Subtract"
            Case IsMultiplicationToken() : Return "Multiply"
            Case IsDivisionToken() : Return "Divide"
            Case IsBackslashToken() : Return "IntDivide"
            Case IsModulusToken() : Return "Mod"
            Case Else : Return "Exponent"
        End Select
    End Function

    ''' <summary>
    ''' What is written after the operand that ends at t for this operation.
    ''' </summary>
    Public Function OperandSuffix(ByVal t As Token) As String
        Dim leftIsString, rightIsString As Boolean
        Dim g As Boolean
        Select Case VBOperationKind(leftIsString, rightIsString)
            Case TargetStringType
                If (leftIsString AndAlso PrevLogicalToken() Is t) OrElse (rightIsString AndAlso BoundRightOperandLast(g) Is t) Then Return ")"
            Case TargetObjectClass
                If BoundRightOperandLast(g) Is t Then Return ")"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' An operation made late-bound writes its operator as the "," between the call's arguments.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If VBOperationKind() = TargetObjectClass Then Return If(OperatorPrecedence() = 2, "", ",")
        Return MyBase.ToTargetLanguage(qualifier)
    End Function

End Class
