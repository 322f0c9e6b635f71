''' <summary>
''' "For i [As T] = a To b [Step s]": "for (T i = a; i &lt;= b; i += s)"; a negative literal step
''' counts down.
''' </summary>
Public Class ForLine
    Inherits ForLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsForLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' A For Each line also starts with For, so it is excluded here and left to the For
            ' Each match.
            Return u.StartsWithWords("FOR") AndAlso Not u.StartsWithWords("FOR", "EACH")
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim forIndex As Integer = FirstStatementTokenIndex()
        Dim nameIndex As Integer = NextLogicalTokenIndex(forIndex)
        Dim eqIndex As Integer = -1
        ' Scans from the loop variable for the first equals sign, whether an equals token or a
        ' token whose text is "=", so "For i As Integer = 1" finds the one after the type.
        For i As Integer = nameIndex To LastLogicalTokenIndex()
            If Token(i).IsEqualsToken OrElse Token(i).Value = "=" Then
                eqIndex = i
                Exit For
            End If
        Next
        Dim toIndex As Integer = IndexOfWord("TO", nameIndex)
        ' Without both "=" and To, the loop shape is not recognised and the base conversion is
        ' used.
        If eqIndex = -1 OrElse toIndex = -1 Then Return MyBase.ToTargetLanguage(qualifier)
        Dim stepIndex As Integer = IndexOfWord("STEP", toIndex)
        ' The bare name is used in the condition and increment; variable may also carry a type.
        Dim name As String = Token(nameIndex).ToTargetLanguage("")
        Dim variable As String = LoopVariableToTargetLanguage(nameIndex, eqIndex - 1, False)
        ' "For i = 1 To n" with i declared nowhere: Option Infer makes it a variable of the loop,
        ' typed by the start value.
        If IsUndeclaredName(nameIndex, eqIndex) Then
            Dim t As String = ModExpressionTypes.ExpressionTypeToTargetLanguage(Me, eqIndex + 1, toIndex - 1)
            ' An unknown or object start type gives var, leaving C# to infer the type from the
            ' start value.
            If t = "" OrElse t = "object" Then t = "var"
            variable = t & " " & variable
        End If
        Dim startValue As String = TokensToTargetLanguage(eqIndex + 1, toIndex - 1)
        Dim endValue As String
        Dim stepValue As String = ""
        If stepIndex = -1 Then
            endValue = TokensToTargetLanguage(toIndex + 1, LastLogicalTokenIndex())
        Else
            endValue = TokensToTargetLanguage(toIndex + 1, stepIndex - 1)
            stepValue = TokensToTargetLanguage(stepIndex + 1, LastLogicalTokenIndex())
        End If
        ' The direction is read from the converted step text: "-2" counts down, while a step held
        ' in a variable is handled by the next test.
        Dim down As Boolean = stepValue.StartsWith("-")
        Dim condition As String
        ' The minus is trimmed before the literal test, so "Step -k" also takes this branch: it
        ' gives "(-k >= 0 ? i <= b : i >= b)".
        If stepValue <> "" AndAlso Not IsNumericLiteral(stepValue.TrimStart("-"c).Trim) Then
            ' A step whose sign is known only when the loop runs: VB tests the end by that sign.
            condition = "(" & stepValue & " >= 0 ? " & name & " <= " & endValue & " : " & name & " >= " & endValue & ")"
        ElseIf down Then
            condition = name & " >= " & endValue
        Else
            condition = name & " <= " & endValue
        End If
        Dim increment As String
        ' Step 1 or no step gives "i++", and -1 gives "i--"; "-2" gives "i -= 2" and "3" gives "i
        ' += 3".
        If stepValue = "" OrElse stepValue = "1" Then
            increment = name & "++"
        ElseIf stepValue = "-1" Then
            increment = name & "--"
        ElseIf down Then
            increment = name & " -= " & stepValue.Substring(1).Trim
        Else
            increment = name & " += " & stepValue
        End If
        Return "for (" & variable & " = " & startValue & "; " & condition & "; " & increment & ")"
    End Function

    Private Function IsUndeclaredName(ByVal nameIndex As Integer, ByVal eqIndex As Integer) As Boolean
        ' Only a bare name directly followed by "=" can be undeclared; "i As Integer" is declared
        ' by the line itself.
        If NextLogicalTokenIndex(nameIndex) <> eqIndex Then Return False
        Dim t As Token = Token(nameIndex)
        If t Is Nothing OrElse Not t.IsIdentifierReferenceToken Then Return False
        ' With Option Infer off, an undeclared name gets no declaration.
        If File IsNot Nothing AndAlso Not File.OptionInfer Then Return False
        ' A dotted name is never made a new local of the loop.
        Return CType(t, IdentifierReferenceToken).Definition Is Nothing AndAlso Not t.Value.Contains(".")
    End Function

    Private Shared Function IsNumericLiteral(ByVal s As String) As Boolean
        If s = "" Then Return False
        ' Type suffixes are dropped before parsing, so "2L" and "1.5F" both count as literals.
        Dim digits As String = s.TrimEnd("F"c, "f"c, "D"c, "d"c, "M"c, "m"c, "L"c, "l"c, "U"c, "u"c)
        Dim d As Double
        Return Double.TryParse(digits, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d)
    End Function

End Class
