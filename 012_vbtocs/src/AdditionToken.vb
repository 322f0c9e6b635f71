''' <summary>
''' "+", addition (or unary plus).
''' </summary>
Public NotInheritable Class AdditionToken
    Inherits MathematicalOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsAdditionToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "+"
        End Get
    End Property

    ''' <summary>
    ''' A plus with no operand before it is a unary plus, which binds tighter.
    ''' </summary>
    Public Overrides Function OperatorPrecedence() As Integer
        Dim p As Token = PrevLogicalToken()
        If p Is Nothing OrElse p.OperatorPrecedence > 0 OrElse p.IsLeftParenToken OrElse p.IsCommaToken OrElse p.IsEqualsToken Then Return 2
        Return 6
    End Function

    ''' <summary>
    ''' How Visual Basic (Option Strict Off) adds the two operands where C# + would not do the
    ''' same: "string" when a String operand meets a numeric one (VB converts the String to
    ''' Double and adds: "5" + 1 is 6, where C# would join "51"), with the side in leftIsString;
    ''' "object" when an Object operand meets a numeric or Object one (VB adds late-bound,
    ''' Operators.AddObject; C# has no + for object and int); "" otherwise.
    ''' </summary>
    Public Function VBAdditionKind(Optional ByRef leftIsString As Boolean = False) As String
        leftIsString = False
        If OperatorPrecedence() <> 6 Then Return ""
        Dim g As Boolean
        Dim l As String = RangeType(BoundLeftOperandFirst(), PrevLogicalToken())
        If l = "" Then Return ""
        Dim r As String = RangeType(NextLogicalToken(), BoundRightOperandLast(g))
        If r = "" Then Return ""
        If l = TargetStringType AndAlso IsNumeric(r) Then
            leftIsString = True
            Return TargetStringType
        End If
        If r = TargetStringType AndAlso IsNumeric(l) Then Return TargetStringType
        If (l = TargetObjectClass AndAlso (IsNumeric(r) OrElse r = TargetObjectClass)) OrElse (r = TargetObjectClass AndAlso IsNumeric(l)) Then Return TargetObjectClass
        Return ""
    End Function

    ''' <summary>
    ''' What is written in front of the operand that starts at t for this addition; endsAt is
    ''' the last token it encloses (enclosing prefixes go first).
    ''' </summary>
    Public Function OperandPrefix(ByVal t As Token, ByRef endsAt As Token) As String
        Dim leftIsString As Boolean
        Dim g As Boolean
        Select Case VBAdditionKind(leftIsString)
            Case TargetStringType
                If leftIsString AndAlso BoundLeftOperandFirst() Is t Then
                    endsAt = PrevLogicalToken()
                    Return "Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble("
                End If
                If Not leftIsString AndAlso NextLogicalToken() Is t Then
                    endsAt = BoundRightOperandLast(g)
                    Return "Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble("
                End If
            Case TargetObjectClass
                If BoundLeftOperandFirst() Is t Then
                    endsAt = BoundRightOperandLast(g)
                    Return "Microsoft.VisualBasic.CompilerServices.Operators.AddObject("
                End If
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' What is written after the operand that ends at t for this addition.
    ''' </summary>
    Public Function OperandSuffix(ByVal t As Token) As String
        Dim leftIsString As Boolean
        Dim g As Boolean
        Select Case VBAdditionKind(leftIsString)
            Case TargetStringType
                If (leftIsString AndAlso PrevLogicalToken() Is t) OrElse (Not leftIsString AndAlso BoundRightOperandLast(g) Is t) Then Return ")"
            Case TargetObjectClass
                If BoundRightOperandLast(g) Is t Then Return ")"
        End Select
        Return ""
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        If VBAdditionKind() = TargetObjectClass Then Return ","
        Return MyBase.ToTargetLanguage(qualifier)
    End Function

End Class
