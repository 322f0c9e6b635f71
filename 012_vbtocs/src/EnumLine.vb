''' <summary>
''' Enum declaration: "[modifiers] enum Name [: underlyingType]"; its members are EnumMemberLines.
''' </summary>
Public Class EnumLine
    Inherits TypeLine

    ''' <summary>
    ''' Stays Nothing unless Parse finds a token after As; ToTargetLanguage then writes no " : type"
    ''' suffix.
    ''' </summary>
    Public UnderlyingType As TypeNameToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEnumLine() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            ' Tells the base class which keyword token marks this kind of declaration.
            Return GetType(EnumToken)
        End Get
    End Property

    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        ' Names made by an Enum line are EnumNameTokens, so they answer IsEnumNameToken with True.
        Return New EnumNameToken(t)
    End Function

    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        Return New ModifierTokenCollection(tokens, startIndex, endIndex)
    End Function

    Protected Overrides ReadOnly Property TypeKeyword() As String
        Get
            Return "Enum"
        End Get
    End Property

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Leading modifiers do not stop the match: the keyword after them is what is compared
            ' with ENUM.
            Return u.KeywordAfterModifiers() = "ENUM"
        End Get
    End Property

    ''' <summary>
    ''' "Enum Color As Byte": the underlying type follows As.
    ''' </summary>
    Protected Overrides Function Parse() As Boolean
        ' The name and modifiers come from the base parse first; if that parse fails, no
        ' underlying type is looked for.
        If Not MyBase.Parse() Then Return False
        Dim asIndex As Integer = AsTokenIndex()
        ' Only the single token right after As is kept: in "Enum Color As Byte", asIndex points at
        ' As and Token(asIndex + 1) is Byte. With no As, or with As last on the line,
        ' UnderlyingType stays Nothing.
        If asIndex <> -1 AndAlso Token(asIndex + 1) IsNot Nothing Then UnderlyingType = New TypeNameToken(Token(asIndex + 1))
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim s As String = MyBase.ToTargetLanguage(qualifier) & TypeHeaderToTargetLanguage("enum")
        ' For "Enum Color As Byte" the header is followed by " : " and Byte's target text.
        If UnderlyingType IsNot Nothing Then s &= " : " & UnderlyingType.ToTargetLanguage("")
        Return s
    End Function

End Class
