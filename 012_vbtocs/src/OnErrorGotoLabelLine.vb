''' <summary>
''' "On Error GoTo handler". When the handler can move into a catch block (see OnErrorLineRange),
''' the statements after this line become a try block and the line itself writes nothing.
''' </summary>
Public Class OnErrorGotoLabelLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        If f IsNot Nothing Then f.HasOnErrorLines = True
    End Sub

    Public Overrides Function IsOnErrorGotoLabelLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            If Not u.StartsWithWords("ON", "ERROR", "GOTO") Then Return False
            Dim i As Integer = u.NextLogicalTokenIndex(u.NextLogicalTokenIndex(u.NextLogicalTokenIndex(u.FirstStatementTokenIndex())))
            Return i <> -1 AndAlso u.WordAt(i) <> "0" AndAlso u.WordAt(i) <> "-1"
        End Get
    End Property

    Public Function LabelName() As String
        Return Token(LastLogicalTokenIndex()).Value
    End Function

    Public Function Range() As OnErrorLineRange
        For Each r As OnErrorLineRange In OnErrorLineRange.RangesOf(Me)
            If r.OnErrorLine Is Me Then Return r
        Next
        Return Nothing
    End Function

    Public Function CanConvertToTargetLanguage() As Boolean
        Dim r As OnErrorLineRange = Range()
        Return r IsNot Nothing AndAlso r.CanBeInlined
    End Function

    ''' <summary>
    ''' Converted to a try block, the line itself has nothing to write.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            Return MyBase.ShouldConvertToTargetLanguage AndAlso Not CanConvertToTargetLanguage()
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If CanConvertToTargetLanguage() Then Return ""
        Dim r As OnErrorLineRange = Range()
        If r IsNot Nothing AndAlso r.ResumesNext Then
            ' Each protected statement gets its own try block with the handler (then goes on).
            Return "// " & Text.Trim & ": each following statement runs the handler on an error, then goes on" & vbCrLf &
                "Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();"
        End If
        Return "// LorneRex Note: " & Text.Trim & " could not be converted to a try/catch block."
    End Function

End Class
