''' <summary>
''' #End Region: "#endregion".
''' </summary>
Public Class EndRegionLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndRegionLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' The first word must be "#END" as a single word, followed by REGION.
            Return u.StartsWithWords("#END", "REGION")
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' C# ends a region with a preprocessor directive rather than a brace, so the output is
        ' always this fixed text.
        Return "#endregion"
    End Function

End Class
