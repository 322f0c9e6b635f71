''' <summary>
''' "label:" alone on its line: "label: ;" (a number label gets a leading underscore).
''' </summary>
Public Class LabelLine
    Inherits NonAggregateLogicalLine

    Public Name As LabelNameToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        If f IsNot Nothing Then f.HasLabelLines = True
    End Sub

    Public Overrides Function IsLabelLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A name or a line number followed by a colon and nothing else.
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            If u.LogicalTokenCount <> 2 Then Return False
            Dim i As Integer = u.FirstStatementTokenIndex()
            Dim j As Integer = u.NextLogicalTokenIndex(i)
            Return j <> -1 AndAlso u.Token(j).Value = ":"
        End Get
    End Property

    Protected Overrides Function Parse() As Boolean
        Dim i As Integer = FirstStatementTokenIndex()
        If i = -1 Then Return False
        Name = New LabelNameToken(Token(i))
        Return True
    End Function

    ''' <summary>
    ''' The On Error range whose handler starts at this label, if any.
    ''' </summary>
    Public Function ErrorHandlerLineRange() As OnErrorLineRange
        For Each r As OnErrorLineRange In OnErrorLineRange.RangesOf(Me)
            If r.HandlerLabel Is Me Then Return r
        Next
        Return Nothing
    End Function

    Public Function TargetLabelName() As String
        Dim lbl As String = Name.Value
        Dim r As RoutineLineAbstract = ContainingRoutineLine()
        If r IsNot Nothing Then lbl = r.ConvertNumberedLabel(lbl)
        Return lbl
    End Function

    ''' <summary>
    ''' The label of an error handler moved into a catch block is not written.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim r As OnErrorLineRange = ErrorHandlerLineRange()
        If r IsNot Nothing AndAlso r.CanBeInlined Then Return ""
        Return TargetLabelName() & ": ;"
    End Function

End Class
