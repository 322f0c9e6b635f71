''' <summary>
''' "Structure" of a Structure statement.
''' </summary>
Public NotInheritable Class StructureToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsStructureToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Structure"
        End Get
    End Property

    ''' <summary>
    ''' Structure becomes struct, although StructureLine writes struct itself through
    ''' TypeHeaderToTargetLanguage and does not ask this token.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "struct"
    End Function

End Class
