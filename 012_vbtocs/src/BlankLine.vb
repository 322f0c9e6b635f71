''' <summary>
''' An empty line; kept as an empty C# line.
''' </summary>
Public Class BlankLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsBlankLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' This counts every token, not only logical ones, so only a wholly empty line matches
            ' here.
            Return u.TokenCount = 0
        End Get
    End Property

    ''' <summary>
    ''' Like an attribute line that is not stand-alone, a blank line reports that it holds no
    ''' statement of its own.
    ''' </summary>
    Public Overrides ReadOnly Property IsSignificant() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
