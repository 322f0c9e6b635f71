''' <summary>
''' A line holding only attributes. An assembly or module attribute ("&lt;Assembly: ...&gt;")
''' stands alone; any other attribute belongs to the declaration on the next line.
''' </summary>
Public Class AttributeLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsAttributeLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.LogicalTokenCount > 0 AndAlso u.FirstStatementTokenIndex() = -1
        End Get
    End Property

    Public Overrides Function IsStandAloneAttributeLine() As Boolean
        Dim i As Integer = NextLogicalTokenIndex(-1)
        Dim j As Integer = NextLogicalTokenIndex(i)
        Dim w As String = WordAt(j)
        Return w = "ASSEMBLY" OrElse w = "MODULE" OrElse w.StartsWith("ASSEMBLY:") OrElse w.StartsWith("MODULE:")
    End Function

    ''' <summary>
    ''' Attributes only describe what follows them.
    ''' </summary>
    Public Overrides ReadOnly Property IsSignificant() As Boolean
        Get
            Return IsStandAloneAttributeLine()
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim s As String = New AttributeTokenCollection(Tokens, 0, LastLogicalTokenIndex()).ToTargetLanguage("")
        ' "[Assembly: X]" is "[assembly: X]" in C#.
        If IsStandAloneAttributeLine() AndAlso s.Length > 1 Then
            Dim colon As Integer = s.IndexOf(":"c)
            If colon > 0 Then s = "[" & s.Substring(1, colon - 1).Trim.ToLower & s.Substring(colon)
        End If
        Return s
    End Function

End Class
