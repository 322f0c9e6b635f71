''' <summary>
''' The statements an "On Error GoTo handler" protects, and its handler. The protected statements
''' run from the line after On Error GoTo to the line before the handler's label; the handler
''' runs from the label to the end of the routine. When the handler can be inlined (both lie
''' directly in the routine and the handler only resumes at labels, if at all), the protected
''' statements become a try block and the handler its catch block.
''' </summary>
Public Class OnErrorLineRange
    Inherits VBConverterObject

    Public OnErrorLine As OnErrorGotoLabelLine
    Public HandlerLabel As LabelLine
    ''' <summary>
    ''' The first protected line, before which the try block opens.
    ''' </summary>
    Public StartingLine As LogicalLine
    ''' <summary>
    ''' The last protected line, after which the catch block follows.
    ''' </summary>
    Public LastProtectedLine As LogicalLine
    ''' <summary>
    ''' The last line of the handler.
    ''' </summary>
    Public EndingLine As LogicalLine
    Private m_HandlerLines As New ArrayList
    Private m_CanBeInlined As Boolean

    Public Sub New()
        MyBase.New()
    End Sub

    Private Sub New(ByVal onErrorLine As OnErrorGotoLabelLine, ByVal handlerLabel As LabelLine)
        MyBase.New()
        Me.OnErrorLine = onErrorLine
        Me.HandlerLabel = handlerLabel
        StartingLine = onErrorLine.NextLogicalLine
        LastProtectedLine = handlerLabel.PreviousLogicalLine
        Dim l As LogicalLine = handlerLabel
        Dim routine As AggregateLogicalLine = handlerLabel.Parent
        m_CanBeInlined = onErrorLine.Parent Is routine AndAlso StartingLine IsNot handlerLabel
        While l IsNot Nothing
            If l.IsAggregateClosureLine AndAlso CType(l, AggregateClosureLine).StartingLine Is routine Then Exit While
            m_HandlerLines.Add(l)
            EndingLine = l
            If l.IsResumeLine AndAlso CType(l, ResumeLine).LabelName() = "" Then m_CanBeInlined = False
            If l.IsOnErrorGotoLabelLine Then m_CanBeInlined = False
            l = l.NextLogicalLine
        End While
    End Sub

    Public ReadOnly Property CanBeInlined() As Boolean
        Get
            Return m_CanBeInlined
        End Get
    End Property

    ''' <summary>
    ''' True for the lines of the handler (its label included).
    ''' </summary>
    Public Function IsHandlerLine(ByVal l As LogicalLine) As Boolean
        Return m_HandlerLines.Contains(l)
    End Function

    ''' <summary>
    ''' The On Error ranges of the routine that holds l. They are worked out once the routine is
    ''' closed and kept with it.
    ''' </summary>
    Public Shared Function RangesOf(ByVal l As LogicalLine) As ArrayList
        Dim r As RoutineLineAbstract
        If l.IsRoutineLineAbstract Then
            r = CType(l, RoutineLineAbstract)
        Else
            r = l.ContainingRoutineLine()
        End If
        If r Is Nothing Then Return New ArrayList
        If r.OnErrorRanges IsNot Nothing Then Return r.OnErrorRanges
        Dim ranges As New ArrayList
        Dim labels As New Hashtable
        For Each ll As LogicalLine In r.AllLogicalLines.Contents
            If ll.IsLabelLine AndAlso ll.Parent Is r Then
                Dim key As String = CType(ll, LabelLine).Name.Value.ToUpper
                If Not labels.ContainsKey(key) Then labels.Add(key, ll)
            End If
        Next
        For Each ll As LogicalLine In r.AllLogicalLines.Contents
            If ll.IsOnErrorGotoLabelLine Then
                Dim g As OnErrorGotoLabelLine = CType(ll, OnErrorGotoLabelLine)
                Dim key As String = g.LabelName().ToUpper
                If labels.ContainsKey(key) Then ranges.Add(New OnErrorLineRange(g, CType(labels(key), LabelLine)))
            End If
        Next
        ' Only a complete routine gives final ranges.
        If r.IsClosed Then r.OnErrorRanges = ranges
        Return ranges
    End Function

    Private Function TargetLines() As TargetLineCollection
        Return OnErrorLine.File.TargetLines
    End Function

    Public Sub AddStartOfTryBlockToTargetLines()
        If Not CanBeInlined Then Return
        TargetLines.Add("try", StartingLine)
        TargetLines.Add("{", StartingLine)
    End Sub

    ''' <summary>
    ''' Closes the try block and writes the handler's lines in a catch block.
    ''' </summary>
    Public Sub AddCatchBlockToTargetLines()
        If Not CanBeInlined Then Return
        TargetLines.Add("}", LastProtectedLine)
        TargetLines.Add("catch (System.Exception ex)", HandlerLabel)
        TargetLines.Add("{", HandlerLabel)
        For Each l As LogicalLine In m_HandlerLines
            If l Is HandlerLabel Then Continue For
            Dim s As String = l.ToTargetLanguageComplete()
            If s.Trim <> "" Then TargetLines.Add(s, l)
        Next
        TargetLines.Add("}", EndingLine)
    End Sub

End Class
