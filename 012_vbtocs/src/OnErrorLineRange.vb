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
        ' A handler that ends with Resume Next is written into a catch block after each protected
        ' statement instead.
        m_ResumesNext = onErrorLine.Parent Is routine AndAlso StartingLine IsNot handlerLabel AndAlso HandlerEndsWithResumeNext()
        If m_ResumesNext Then m_CanBeInlined = False
    End Sub

    Private m_ResumesNext As Boolean
    Private m_WritingHandler As Boolean

    ''' <summary>
    ''' True when the handler's only Resume is a Resume Next as its last statement, and it sets
    ''' no other On Error.
    ''' </summary>
    Private Function HandlerEndsWithResumeNext() As Boolean
        Dim lastSignificant As LogicalLine = Nothing
        For Each l As LogicalLine In m_HandlerLines
            If l.IsOnErrorGotoLabelLine OrElse l.IsOnErrorResumeNextLine Then Return False
            If l Is HandlerLabel Then Continue For
            If l.IsSignificant Then lastSignificant = l
        Next
        If lastSignificant Is Nothing OrElse Not lastSignificant.IsResumeLine OrElse Not CType(lastSignificant, ResumeLine).IsResumeNext() Then Return False
        For Each l As LogicalLine In m_HandlerLines
            If l.IsResumeLine AndAlso l IsNot lastSignificant Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' True when the handler ends with Resume Next: an error in a protected statement runs the
    ''' handler and goes on with the next statement.
    ''' </summary>
    Public ReadOnly Property ResumesNext() As Boolean
        Get
            Return m_ResumesNext
        End Get
    End Property

    ''' <summary>
    ''' True for a line of the statements this Resume Next range protects.
    ''' </summary>
    Public Function ProtectsResumingNext(ByVal l As LogicalLine) As Boolean
        If Not m_ResumesNext OrElse StartingLine Is Nothing OrElse LastProtectedLine Is Nothing Then Return False
        If m_HandlerLines.Contains(l) OrElse l Is OnErrorLine Then Return False
        Return l.LineNumber >= StartingLine.LineNumber AndAlso l.LineNumber <= LastProtectedLine.LineNumber
    End Function

    ''' <summary>
    ''' True while the handler's lines are being written into a catch block.
    ''' </summary>
    Public ReadOnly Property IsWritingHandler() As Boolean
        Get
            Return m_WritingHandler
        End Get
    End Property

    ''' <summary>
    ''' The C# of the handler's statements, without its label and its final Resume Next.
    ''' </summary>
    Public Function HandlerToTargetLanguage() As String
        Dim sb As New System.Text.StringBuilder
        m_WritingHandler = True
        Try
            For Each l As LogicalLine In m_HandlerLines
                If l Is HandlerLabel OrElse l.IsResumeLine Then Continue For
                Dim s As String = l.ToTargetLanguageComplete()
                If s.Trim <> "" Then
                    If sb.Length > 0 Then sb.Append(vbCrLf)
                    sb.Append(s)
                End If
            Next
        Finally
            m_WritingHandler = False
        End Try
        Return sb.ToString()
    End Function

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
        ' On Error resets the Err object the handler reads.
        If HandlerUsesErr() Then TargetLines.Add("Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();", StartingLine)
        TargetLines.Add("try", StartingLine)
        TargetLines.Add("{", StartingLine)
    End Sub

    Private Function HandlerUsesErr() As Boolean
        For Each l As LogicalLine In m_HandlerLines
            For Each t As IdentifierReferenceToken In l.IdentifierReferenceTokens.Contents
                If t.Value IsNot Nothing AndAlso (t.Value.ToUpper = "ERR" OrElse t.Value.ToUpper.StartsWith("ERR.")) Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Closes the try block and writes the handler's lines in a catch block.
    ''' </summary>
    Public Sub AddCatchBlockToTargetLines()
        If Not CanBeInlined Then Return
        TargetLines.Add("}", LastProtectedLine)
        TargetLines.Add("catch (System.Exception ex)", HandlerLabel)
        TargetLines.Add("{", HandlerLabel)
        ' A handler reading Err (Err.Number, Err.Description) sees the caught exception there, as
        ' in VB.
        If HandlerUsesErr() Then TargetLines.Add("Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);", HandlerLabel)
        For Each l As LogicalLine In m_HandlerLines
            If l Is HandlerLabel Then Continue For
            Dim s As String = l.ToTargetLanguageComplete()
            If s.Trim <> "" Then TargetLines.Add(s, l)
        Next
        TargetLines.Add("}", EndingLine)
    End Sub

End Class
