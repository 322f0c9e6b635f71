''' <summary>
''' The tokens after "=" (or With/From) in a variable, constant or parameter declaration. A
''' LiteralValue set by the converter (a default value it supplies) replaces the tokens' text.
''' </summary>
Public Class VariableConstantInitializerTokenCollection
    Inherits TokenCollection

    Private m_Definition As VariableConstantDefinition
    Private m_LiteralValue As String

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal definition As VariableConstantDefinition)
        Me.New()
        m_Definition = definition
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer, ByVal definition As VariableConstantDefinition)
        MyBase.New(tokenCollection, startIndex, endIndex)
        m_Definition = definition
    End Sub

    Public Property Definition() As VariableConstantDefinition
        Get
            Return m_Definition
        End Get
        Set(ByVal Value As VariableConstantDefinition)
            m_Definition = Value
        End Set
    End Property

    Public Property LiteralValue() As String
        Get
            Return m_LiteralValue
        End Get
        Set(ByVal Value As String)
            m_LiteralValue = Value
        End Set
    End Property

    ''' <summary>
    ''' The VB type name of a literal, "" for anything else.
    ''' </summary>
    Private Shared Function LiteralTypeName(ByVal t As Token) As String
        If t Is Nothing Then Return ""
        If t.IsSubtractionToken() AndAlso t.NextLogicalToken() IsNot Nothing Then t = t.NextLogicalToken()
        If t.IsStringToken() Then Return "String"
        If t.IsCharacterToken() Then Return "Char"
        If t.IsIntegerToken() Then Return "Integer"
        If t.IsDecimalToken() Then Return "Decimal"
        If t.IsFloatingPointToken() Then Return "Double"
        If t.IsDateToken() Then Return "Date"
        If t.IsBooleanValueToken() Then Return "Boolean"
        Return ""
    End Function

    ''' <summary>
    ''' The type of the initializer: the type named after New, a literal's type, or the definition
    ''' an identifier resolves to. Nothing when it cannot be told.
    ''' </summary>
    Public Function Type() As IIdentifierDefinition
        Try
            Dim first As Token = FirstLogicalToken()
            If first Is Nothing Then Return Nothing
            If first.IsNewToken() Then
                Dim n As Token = first.NextLogicalToken()
                If n Is Nothing Then Return Nothing
                Return New TypeNameToken(n)
            End If
            Dim s As String = LiteralTypeName(first)
            If s <> "" Then
                Return New TypeNameToken(first.LogicalLineTokenCollection, first.LogicalLineIndex, s, first.IsInAttribute, first.PhysicalLinePos)
            End If
            If first.IsIdentifierReferenceToken() Then
                Dim idr As IdentifierReferenceToken = CType(first, IdentifierReferenceToken)
                If idr.Definition Is Nothing Then idr.ResolveIdentifier(True)
                Return idr.Definition
            End If
            Return Nothing
        Catch ex As Exception
            HandleException(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' For an array literal {a, b, ...}: the VB type name of its first element, "Object" when
    ''' that is not a literal.
    ''' </summary>
    Public Function ArrayInferredType() As String
        Dim first As Token = FirstLogicalToken()
        Do While first IsNot Nothing AndAlso (first.IsArrayStartToken() OrElse first.IsLeftParenToken())
            first = first.NextLogicalToken()
        Loop
        Dim s As String = LiteralTypeName(first)
        If s = "" Then s = "Object"
        Return s
    End Function

    ''' <summary>
    ''' True for a single Short literal (type character S, e.g. 5S).
    ''' </summary>
    Public Function IsShortLiteral() As Boolean
        If LogicalTokenCount() <> 1 Then Return False
        Dim t As Token = FirstLogicalToken()
        If Not t.IsIntegerToken() OrElse t.Value Is Nothing Then Return False
        Return t.Value.ToUpper().EndsWith("S")
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If m_LiteralValue IsNot Nothing Then Return m_LiteralValue
        Return MyBase.ToTargetLanguage(qualifier).Trim()
    End Function

End Class
