''' <summary>
''' "Nothing", the null reference (or a type's default value).
''' </summary>
Public NotInheritable Class NothingToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsNothingToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Nothing"
        End Get
    End Property

    ''' <summary>
    ''' Nothing stands for the default value of the type it is assigned to, compared with or
    ''' returned as: null for reference types, default(T) for value types ("Dim i As Integer =
    ''' Nothing" is "int i = default(int)").
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Try
            Dim p As Token = PrevLogicalToken()
            If p IsNot Nothing AndAlso p.IsComparisonOperatorToken AndAlso CType(p, ComparisonOperatorToken).IsStringNothingTest() Then Return ""
            Dim tp As String = ValueTypeOfTarget()
            If tp <> "" Then Return "default(" & tp & ")"
        Catch ex As Exception
        End Try
        Return "null"
    End Function

    ''' <summary>
    ''' The C# name of the value type Nothing stands in for; "" when it is a reference, nullable
    ''' or unknown type.
    ''' </summary>
    Private Function ValueTypeOfTarget() As String
        Dim p As Token = PrevLogicalToken()
        If p Is Nothing Then Return ""
        If p.IsReturnToken Then
            Dim ll As LogicalLine = LogicalLine()
            If ll Is Nothing Then Return ""
            Dim r As LogicalLine = ll.ContainingRoutineLine
            If r Is Nothing OrElse Not r.IsNamedAggregateLogicalLine Then Return ""
            ' The whole return type (an array or generic type is a reference type).
            Dim full As String = ""
            If r.IsRoutineLineAbstract Then full = CType(r, RoutineLineAbstract).ReturnTypeString()
            Return ValueTypeName(CType(r, NamedAggregrateLogicalLine).Type, If(full = "", Nothing, full))
        End If
        If Not (p.IsEqualsToken OrElse p.IsNotEqualsToken) Then Return ""
        Dim q As Token = p.PrevLogicalToken
        If q Is Nothing Then Return ""
        If q.IsVBVariableTypeToken Then Return ValueTypeName(CType(q, VBVariableTypeToken).Type(), q.ToTargetLanguage(""))
        If q.IsTypeToken Then Return ValueTypeName(CType(q, TypeToken))
        If q.IsIdentifierReferenceToken Then
            Dim def As IIdentifierDefinition = CType(q, IdentifierReferenceToken).Definition
            If def Is Nothing OrElse def.IsMethod Then Return ""
            If TypeOf def Is VariableConstantNameToken Then
                Dim vcd As VariableConstantDefinition = CType(def, VariableConstantNameToken).Definition
                If vcd IsNot Nothing AndAlso vcd.ArrayDefinition IsNot Nothing Then Return ""
            End If
            Return ValueTypeName(def.Type)
        End If
        Return ""
    End Function

    Private Shared Function ValueTypeName(ByVal tp As IIdentifierDefinition, Optional ByVal text As String = Nothing) As String
        If tp Is Nothing Then Return ""
        If text Is Nothing Then text = tp.ToTargetLanguage("")
        If text Is Nothing OrElse text = "" OrElse text.EndsWith("?") OrElse text.EndsWith("]") OrElse text.EndsWith(">") Then Return ""
        If tp.IsStruct OrElse tp.IsEnum Then Return text
        Dim st As System.Type = tp.SystemType()
        If st IsNot Nothing AndAlso st.IsValueType Then Return text
        Return ""
    End Function

End Class
