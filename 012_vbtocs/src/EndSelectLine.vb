''' <summary>
''' End Select: closes the switch (or the if statements a Select became).
''' </summary>
Public Class EndSelectLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndSelectLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("END", "SELECT")
        End Get
    End Property

    ''' <summary>
    ''' The last Case block belongs to the Select, which this line closes.
    ''' </summary>
    Protected Overrides Function FindStartingLine() As AggregateLogicalLine
        Dim p As AggregateLogicalLine = Parent
        If p IsNot Nothing AndAlso p.IsCaseLine Then p = p.Parent
        Return p
    End Function

    ''' <summary>
    ''' A switch closes with the break of its last case; a Select written as if statements closes
    ''' its last if block.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim s As String = ""
        If StartingLine IsNot Nothing AndAlso StartingLine.IsSelectLine Then
            Dim sl As SelectLine = CType(StartingLine, SelectLine)
            If sl.ChangeToIfStatements Then
                If sl.HasCaseLines Then Return "}"
                Return ""
            End If
            ' The last case block closes before the switch.
            If sl.HasCaseLines Then
                Dim b As String = CaseLine.BreakBefore(Me)
                If b <> "" Then s = b & vbCrLf
                s &= "}" & vbCrLf
            End If
        End If
        Return s & "}"
    End Function

End Class
