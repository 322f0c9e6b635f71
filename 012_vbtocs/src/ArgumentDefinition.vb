''' <summary>
''' One parameter of a Sub, Function, Property, Event or Delegate declaration, e.g. "ByRef x As
''' Integer" or "Optional n As Integer = 5". Built by ArgumentDefinitionCollection.
''' </summary>
Public Class ArgumentDefinition
    Inherits VariableConstantDefinition

    Public ArgNbr As Integer
    Private m_IsByRef As Boolean
    Private m_IsOptional As Boolean
    Private m_IsParamArray As Boolean

    Public Sub New(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer, ByVal argNbr As Integer)
        MyBase.New(line, startIndex, endIndex)
        Me.ArgNbr = argNbr
        ' The passing modifiers stand in front of the name.
        Dim nameIndex As Integer = endIndex
        If Name IsNot Nothing Then nameIndex = Name.LogicalLineIndex - 1
        For i As Integer = startIndex To nameIndex
            Dim t As Token = line.Tokens.Token(i)
            If t Is Nothing Then Exit For
            If t.IsByRefToken() Then m_IsByRef = True
            If t.IsOptionalToken() Then m_IsOptional = True
            If t.IsParamArrayToken() Then m_IsParamArray = True
        Next
        ' C# has no optional ref parameter; an Optional ByRef one is passed by value.
        If m_IsOptional Then m_IsByRef = False
    End Sub

    ''' <summary>
    ''' A parameter of a method of a referenced assembly.
    ''' </summary>
    Public Sub New(ByVal pi As ParameterInfo)
        MyBase.New(pi)
        ArgNbr = pi.Position
        m_IsByRef = pi.ParameterType.IsByRef
        m_IsOptional = pi.IsOptional
        m_IsParamArray = pi.IsDefined(GetType(ParamArrayAttribute), False)
    End Sub

    Public Overrides Function IsArgumentDefinition() As Boolean
        Return True
    End Function

    Public Function IsByRef() As Boolean
        Return m_IsByRef
    End Function

    Public Function IsOptional() As Boolean
        Return m_IsOptional
    End Function

    Public Function IsParamArray() As Boolean
        Return m_IsParamArray
    End Function

    Protected Overrides Function CreateNameToken(ByVal t As Token) As VariableConstantNameToken
        Return New ArgumentNameToken(t)
    End Function

    Protected Overrides Function CreateValue(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As VariableConstantInitializerTokenCollection
        Return New VariableConstantInitializerTokenCollection(tokens, startIndex, endIndex, Me)
    End Function

    Protected Overrides Function CreateValue() As VariableConstantInitializerTokenCollection
        Return New VariableConstantInitializerTokenCollection(Me)
    End Function

    ''' <summary>
    ''' The C# parameter: attributes, ref or params, type, name and an optional default value.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sb As New StringBuilder
        If Attributes IsNot Nothing Then
            Dim a As String = Attributes.ToTargetLanguage("")
            If a <> "" Then sb.Append(a & " ")
        End If
        If m_IsParamArray Then
            sb.Append(TargetParamArrayKeyword & " ")
        ElseIf m_IsByRef Then
            sb.Append(TargetByRef & " ")
        End If
        Dim typeText As String = TypeToTargetLanguage()
        If typeText = "" Then typeText = TargetObjectClass
        If m_IsParamArray AndAlso ArrayDefinition Is Nothing Then typeText &= "[]"
        sb.Append(typeText)
        sb.Append(" ")
        sb.Append(Name.ToTargetLanguage(""))
        If m_IsOptional AndAlso Value IsNot Nothing Then
            Dim v As String = Value.ToTargetLanguage("").Trim()
            If v <> "" Then sb.Append(" = " & v)
        End If
        Return sb.ToString()
    End Function

End Class
