''' <summary>
''' "target = value" and the compound assignments (+=, -=, &amp;=, ...): "target = value;". Inside a
''' function (or property Get) an assignment to its own name sets the return value.
''' </summary>
Public Class AssignmentLine
    Inherits NonAggregateLogicalLine

    Private m_AssignmentIndex As Integer
    Private m_LeftSideTokens As TokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsAssignmentLine() As Boolean
        Return True
    End Function

    Private Shared ReadOnly m_AssignmentOperators As String() = {"=", "+=", "-=", "*=", "/=", "\=", "^=", "&=", "<<=", ">>="}

    ''' <summary>
    ''' The index of the assignment operator: the first of them outside parentheses after the
    ''' statement's first token; -1 when there is none.
    ''' </summary>
    Public Shared Function IndexOfAssignment(ByVal l As LogicalLine) As Integer
        Dim first As Integer = l.FirstStatementTokenIndex()
        If first = -1 Then Return -1
        Dim depth As Integer = 0
        Dim i As Integer = first
        While i <> -1
            Dim t As Token = l.Token(i)
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                depth -= 1
            ElseIf depth = 0 AndAlso i > first AndAlso Array.IndexOf(m_AssignmentOperators, t.Value) >= 0 Then
                Return i
            End If
            i = l.NextLogicalTokenIndex(i)
        End While
        Return -1
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return IndexOfAssignment(u) <> -1
        End Get
    End Property

    Protected Overrides Function Parse() As Boolean
        m_AssignmentIndex = IndexOfAssignment(Me)
        If m_AssignmentIndex = -1 Then Return False
        Dim first As Integer = FirstStatementTokenIndex()
        ' VB6 style "Let x = 1" / "Set x = y".
        If WordAt(first) = "LET" OrElse WordAt(first) = "SET" Then first = NextLogicalTokenIndex(first)
        m_LeftSideTokens = New TokenCollection(Tokens, first, m_AssignmentIndex - 1)
        Return True
    End Function

    Public ReadOnly Property AssignmentToken() As Token
        Get
            Return Token(m_AssignmentIndex)
        End Get
    End Property

    Public ReadOnly Property LeftSideTokens() As TokenCollection
        Get
            Return m_LeftSideTokens
        End Get
    End Property

    Public Function LeftSideToTargetLanguage() As String
        Dim first As Integer = FirstStatementTokenIndex()
        If WordAt(first) = "LET" OrElse WordAt(first) = "SET" Then first = NextLogicalTokenIndex(first)
        Return TokensToTargetLanguage(first, m_AssignmentIndex - 1)
    End Function

    Public Function RightSideToTargetLanguage() As String
        Return TokensToTargetLanguage(m_AssignmentIndex + 1, LastLogicalTokenIndex())
    End Function

    ''' <summary>
    ''' True when the left side is the name of the enclosing function or of the property whose
    ''' Get holds this line, i.e. the statement sets the return value.
    ''' </summary>
    Private Function AssignsReturnValue(ByRef generated As Boolean) As Boolean
        Dim first As Integer = FirstStatementTokenIndex()
        If first <> m_AssignmentIndex - 1 Then Return False
        Dim leftName As String = Token(first).Value.ToUpper
        For Each l As LogicalLine In ContainingLines()
            If l.IsFunctionLine Then
                Dim fl As FunctionLine = CType(l, FunctionLine)
                generated = fl.GenerateReturnVariable AndAlso fl.GenerationNecessary
                Return fl.Name IsNot Nothing AndAlso fl.Name.Value.ToUpper = leftName
            ElseIf l.IsPropertyGetLine Then
                Dim gl As PropertyGetLine = CType(l, PropertyGetLine)
                Dim pl As PropertyLine = gl.ContainingPropertyLine()
                generated = gl.GenerateReturnVariable AndAlso gl.GenerationNecessary
                Return pl IsNot Nothing AndAlso pl.Name IsNot Nothing AndAlso pl.Name.Value.ToUpper = leftName
            ElseIf l.IsRoutineLineAbstract OrElse l.IsPropertyLine Then
                Return False
            End If
        Next
        Return False
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If m_AssignmentIndex = -1 Then Return MyBase.ToTargetLanguage(qualifier)
        Dim left As String = LeftSideToTargetLanguage()
        Dim right As String = RightSideToTargetLanguage()
        Dim generated As Boolean
        If AssignsReturnValue(generated) Then
            If Not generated Then Return "return " & right & ";"
            left = "returnValue"
        End If
        Dim op As String = AssignmentToken.Value
        Select Case op
            Case "="
                ' An Object value put into a typed variable or property: VB converts it at run time.
                Dim first As Integer = FirstStatementTokenIndex()
                If WordAt(first) = "LET" OrElse WordAt(first) = "SET" Then first = NextLogicalTokenIndex(first)
                Dim leftType As String = ModExpressionTypes.ExpressionTypeToTargetLanguage(Me, first, m_AssignmentIndex - 1)
                Dim rightType As String = ModExpressionTypes.ExpressionTypeToTargetLanguage(Me, m_AssignmentIndex + 1, LastLogicalTokenIndex())
                If rightType = "object" Then
                    right = ModExpressionTypes.ConvertFromObject(right, leftType)
                ElseIf leftType <> "" AndAlso rightType <> "" Then
                    ' The conversions VB makes without being asked (Double to Integer, Integer to
                    ' String, String to Integer), as a Dim with a value gets them.
                    right = ConvertToTypeDontForce(right, leftType, rightType)
                End If
            Case "&="
                op = "+="
            Case "\="
                op = "/="
            Case "^="
                Return left & " = System.Math.Pow(" & left & ", " & right & ");"
            Case Else
                op = AssignmentToken.ToTargetLanguage("")
        End Select
        Return left & " " & op & " " & right & ";"
    End Function

End Class
