''' <summary>
''' One dotted part of an identifier, e.g. "Forms" in "System.Windows.Forms.Form", with what it
''' resolved to. The term's text is kept in Text (renaming a variable renames its references
''' through it); Identifier reads and writes the same text.
''' </summary>
Public Class Term
    Inherits VBConverterObject

    Private m_Text As String = ""
    Private m_AltName As String
    Private m_Token As IdentifierToken
    Private m_Index As Integer
    Private m_Definition As IIdentifierDefinition
    Private m_ResolutionType As ModResolutionTypes.ResolutionType = ModResolutionTypes.ResolutionType.UNRESOLVED

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' index is the term's position in token's name, 0 for the first.
    ''' </summary>
    Public Sub New(ByVal token As IdentifierToken, ByVal identifier As String, ByVal index As Integer)
        Me.New()
        m_Token = token
        m_Text = identifier
        m_Index = index
    End Sub

    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal Value As String)
            If Value Is Nothing Then Value = ""
            m_Text = Value
        End Set
    End Property

    Public Property Identifier() As String
        Get
            Return Text
        End Get
        Set(ByVal Value As String)
            Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The name without the brackets that escape a keyword ("[Stop]" gives "Stop").
    ''' </summary>
    Public Function IdentifierText() As String
        Dim s As String = Text
        If s.Length > 1 AndAlso s.StartsWith("[") AndAlso s.EndsWith("]") Then s = s.Substring(1, s.Length - 2)
        Return s
    End Function

    ''' <summary>
    ''' A name to write instead of the term's own text (another spelling of the same member).
    ''' </summary>
    Public Property AltName() As String
        Get
            Return m_AltName
        End Get
        Set(ByVal Value As String)
            m_AltName = Value
        End Set
    End Property

    Public ReadOnly Property Token() As IdentifierToken
        Get
            Return m_Token
        End Get
    End Property

    Public ReadOnly Property Index() As Integer
        Get
            Return m_Index
        End Get
    End Property

    Public ReadOnly Property LogicalLine() As LogicalLine
        Get
            If m_Token Is Nothing Then Return Nothing
            Return m_Token.LogicalLine
        End Get
    End Property

    Public Property Definition() As IIdentifierDefinition
        Get
            Return m_Definition
        End Get
        Set(ByVal Value As IIdentifierDefinition)
            m_Definition = Value
        End Set
    End Property

    Public Property ResolutionType() As ModResolutionTypes.ResolutionType
        Get
            Return m_ResolutionType
        End Get
        Set(ByVal Value As ModResolutionTypes.ResolutionType)
            m_ResolutionType = Value
        End Set
    End Property

    Public Function IsResolved() As Boolean
        Return m_Definition IsNot Nothing OrElse m_ResolutionType <> ModResolutionTypes.ResolutionType.UNRESOLVED
    End Function

    ''' <summary>
    ''' True when this reference reads the variable of vd before any value was put in it: the
    ''' variable has no initializer, this reference is not an assignment to it, and no earlier
    ''' assignment that always runs (one directly in the declaration's block) precedes it.
    ''' References in another routine are not judged (False).
    ''' </summary>
    Public Function IsUsedBeforeInitialized(ByVal vd As VariableConstantDefinition) As Boolean
        Try
            If vd Is Nothing OrElse vd.HasInitialValue() OrElse vd.Name Is Nothing Then Return False
            Dim myLine As LogicalLine = LogicalLine
            If myLine Is Nothing OrElse vd.Line Is Nothing Then Return False
            If IsAssignmentTarget() Then Return False
            Dim routine As LogicalLine = myLine.ContainingRoutineLine
            If routine Is Nothing OrElse routine IsNot vd.Line.ContainingRoutineLine Then Return False
            Dim myNbr As Integer = myLine.LineNumber
            For Each other As Term In vd.Name.References.Contents
                If other Is Me OrElse other.LogicalLine Is Nothing Then Continue For
                ' Only an assignment that always runs counts: one directly in the declaration's
                ' block, not inside an If, Select, loop or Try below it (C# definite assignment).
                If other.LogicalLine.LineNumber <= myNbr AndAlso other.IsAssignmentTarget() AndAlso
                    other.LogicalLine.Parent Is vd.Line.Parent Then Return False
            Next
            Return True
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the term's token starts its line and "=" follows it, as in "x = 5". A compound
    ''' assignment ("x += 1") reads the variable first, so it does not count.
    ''' </summary>
    Public Function IsAssignmentTarget() As Boolean
        If m_Token Is Nothing Then Return False
        Dim l As LogicalLine = m_Token.LogicalLine
        If l Is Nothing OrElse l.FirstLogicalToken() IsNot m_Token Then Return False
        Dim n As Token = m_Token.NextLogicalToken()
        Return n IsNot Nothing AndAlso n.IsEqualsToken()
    End Function

    ''' <summary>
    ''' The term as C#: the alternate name when one is set, a keyword escaped with @ instead of
    ''' brackets. useDefinitionName takes the spelling of the definition the term resolved to, as C#
    ''' names are case-sensitive.
    ''' </summary>
    Public Overloads Function ToTargetLanguage(ByVal useDefinitionName As Boolean) As String
        If m_AltName IsNot Nothing AndAlso m_AltName <> "" Then Return m_AltName
        Dim s As String = IdentifierText()
        If useDefinitionName AndAlso m_Definition IsNot Nothing AndAlso m_Definition.IsTokenDefinition() Then
            Dim dv As String = CType(m_Definition, Token).Value
            If dv IsNot Nothing Then
                Dim parts() As String = Split(dv, ".")
                Dim last As String = parts(UBound(parts))
                If last.StartsWith("[") AndAlso last.EndsWith("]") AndAlso last.Length > 1 Then last = last.Substring(1, last.Length - 2)
                If String.Compare(last, s, True) = 0 Then s = last
            End If
        End If
        If Text.StartsWith("[") AndAlso Text.EndsWith("]") Then s = TargetSpecialChar & s
        Return s
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ToTargetLanguage(True)
    End Function

    Public Overrides Function ToString() As String
        Return Text
    End Function

End Class
