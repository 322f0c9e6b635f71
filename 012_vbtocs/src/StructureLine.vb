''' <summary>
''' Structure declaration: "[modifiers] struct Name".
''' </summary>
Public Class StructureLine
    Inherits TypeLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsStructureLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Names StructureToken as the keyword token type that identifies this kind of type line.
    ''' </summary>
    Protected Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            Return GetType(StructureToken)
        End Get
    End Property

    ''' <summary>
    ''' Wraps the name token t in a StructureNameToken, which answers True to IsStructureNameToken.
    ''' </summary>
    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        Return New StructureNameToken(t)
    End Function

    ''' <summary>
    ''' The modifiers between startIndex and endIndex go into a plain ModifierTokenCollection, with
    ''' no structure-specific handling.
    ''' </summary>
    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        Return New ModifierTokenCollection(tokens, startIndex, endIndex)
    End Function

    Protected Overrides ReadOnly Property TypeKeyword() As String
        Get
            Return "Structure"
        End Get
    End Property

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches on the first keyword after any modifiers, compared in upper case, so "Public
            ' Structure Point" and "Partial Friend Structure Point" both match.
            Return u.KeywordAfterModifiers() = "STRUCTURE"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Whatever TypeLine writes comes first, followed by the header TypeHeaderToTargetLanguage
        ' builds around the C# keyword struct.
        Return MyBase.ToTargetLanguage(qualifier) & TypeHeaderToTargetLanguage("struct")
    End Function

End Class
