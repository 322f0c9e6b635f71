''' <summary>
''' End Sub: closes the method body.
''' </summary>
Public Class EndSubLine
    Inherits EndRoutineLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndSubLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Requires the line to begin with the words END and then SUB, compared in the
            ' upper-case form given here.
            Return u.StartsWithWords("END", "SUB")
        End Get
    End Property

    ''' <summary>
    ''' InitializeComponent ends by attaching the class's Handles subs to their events.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The base closing text comes first, and any wiring is only put in front of it, so the
        ' base output always ends the result.
        Dim s As String = MyBase.ToTargetLanguage(qualifier)
        If StartingLine IsNot Nothing AndAlso StartingLine.IsSubLine Then
            Dim sl As SubLine = CType(StartingLine, SubLine)
            ' The ToUpper comparison lets InitializeComponent match in any letter case, and a Sub
            ' without a name never gets wiring.
            If sl.Name IsNot Nothing AndAlso sl.Name.Value.ToUpper = "INITIALIZECOMPONENT" Then
                Dim wiring As String = SubLine.HandlesWiringToTargetLanguage(sl.ContainingClassLine())
                ' An empty wiring string adds nothing; otherwise the wiring and a CRLF go before
                ' the closing text.
                If wiring <> "" Then s = wiring & vbCrLf & s
            End If
        End If
        Return s
    End Function

End Class
