''' <summary>
''' "For Each x [As T] In items": "foreach (T x in items)"; without a type the variable is
''' declared var.
''' </summary>
Public Class ForEachLine
    Inherits ForLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        If f IsNot Nothing Then f.ForEachLines.Add(Me)
    End Sub

    Public Overrides Function IsForEachLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("FOR", "EACH")
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim eachIndex As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim nameIndex As Integer = NextLogicalTokenIndex(eachIndex)
        Dim inIndex As Integer = IndexOfWord("IN", nameIndex)
        If nameIndex = -1 OrElse inIndex = -1 Then Return MyBase.ToTargetLanguage(qualifier)
        Dim variable As String = LoopVariableToTargetLanguage(nameIndex, inIndex - 1, True)
        ' A variable declared before the loop cannot be the foreach variable in C#: the loop
        ' gets its own, assigned to the variable at the top of the body.
        If IsOuterVariable(nameIndex, inIndex) Then variable = "var " & OuterVariableLoopName(nameIndex)
        Return "foreach (" & variable & " in " & TokensToTargetLanguage(inIndex + 1, LastLogicalTokenIndex()) & ")"
    End Function

    ''' <summary>
    ''' True when the loop variable (without As) names a variable declared elsewhere.
    ''' </summary>
    Private Function IsOuterVariable(ByVal nameIndex As Integer, ByVal inIndex As Integer) As Boolean
        Dim asIndex As Integer = IndexOfWord("AS", nameIndex)
        If asIndex <> -1 AndAlso asIndex < inIndex Then Return False
        Dim t As Token = Token(nameIndex)
        If t Is Nothing OrElse Not t.IsIdentifierReferenceToken Then Return False
        Dim def As IIdentifierDefinition = CType(t, IdentifierReferenceToken).Definition
        If def Is Nothing Then Return False
        Return def.IsVariableNameToken OrElse def.IsArgumentNameToken OrElse TypeOf def Is VariableConstantNameToken
    End Function

    Private Function OuterVariableLoopName(ByVal nameIndex As Integer) As String
        Dim n As String = Token(nameIndex).ToTargetLanguage("")
        If n.StartsWith("@") Then n = n.Substring(1)
        n = n.Replace(".", "_")
        Return "loop" & UCase(Left(n, 1)) & Mid(n, 2)
    End Function

    ''' <summary>
    ''' The loop's own variable as the variable declared before the loop takes it: converted as
    ''' VB converts an item of a collection of Objects (ArrayList, Collection) to the variable's type.
    ''' </summary>
    Private Function OuterVariableValue(ByVal nameIndex As Integer, ByVal inIndex As Integer) As String
        Dim st As System.Type = Nothing
        ModExpressionTypes.ExpressionTypeToTargetLanguage(Me, inIndex + 1, LastLogicalTokenIndex(), st)
        If st Is Nothing OrElse st.IsArray OrElse st.GetInterface("IEnumerable`1") IsNot Nothing Then Return OuterVariableLoopName(nameIndex)
        Return ModExpressionTypes.ConvertFromObject(OuterVariableLoopName(nameIndex), ModExpressionTypes.ExpressionTypeToTargetLanguage(Me, nameIndex, nameIndex))
    End Function

    ''' <summary>
    ''' After the opening brace, a variable declared before the loop takes the loop's value.
    ''' </summary>
    Public Overrides Function ToTargetLanguageComplete() As String
        Dim s As String = MyBase.ToTargetLanguageComplete()
        Try
            Dim eachIndex As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
            Dim nameIndex As Integer = NextLogicalTokenIndex(eachIndex)
            Dim inIndex As Integer = IndexOfWord("IN", nameIndex)
            If nameIndex = -1 OrElse inIndex = -1 OrElse IsDead Then Return s
            If s.EndsWith("{") AndAlso IsOuterVariable(nameIndex, inIndex) Then
                s &= vbCrLf & Token(nameIndex).ToTargetLanguage("") & " = " & OuterVariableValue(nameIndex, inIndex) & ";"
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
        Return s
    End Function

End Class
