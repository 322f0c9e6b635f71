''' <summary>
''' End Namespace: closes the namespace block.
''' </summary>
Public Class EndNamespaceLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndNamespaceLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("END", "NAMESPACE")
        End Get
    End Property

    ''' <summary>
    ''' A VS2003 namespace "A.B" opened one block per part, so it closes as many.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If StartingLine IsNot Nothing AndAlso StartingLine.IsNamespaceLine AndAlso Not StartingLine.ShouldHaveBraceAfterLine Then
            Dim ns As NamespaceLine = CType(StartingLine, NamespaceLine)
            Dim s As String = "}"
            For i As Integer = 2 To ns.Name.Terms.ContentsCount
                s &= vbCrLf & "}"
            Next
            Return s
        End If
        Return "}"
    End Function

End Class
