''' <summary>
''' The C# lines of a file (or of one logical line), in output order. SetPrevNext links them and
''' numbers them from 1; a line whose text holds line breaks still counts as one.
''' </summary>
Public Class TargetLineCollection
    Inherits VBConverterObject

    Private m_Contents As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property Contents() As ArrayList
        Get
            If m_Contents Is Nothing Then m_Contents = New ArrayList
            Return m_Contents
        End Get
        Set(ByVal Value As ArrayList)
            m_Contents = Value
        End Set
    End Property

    Public Function Add(ByVal text As String) As TargetLine
        Return Add(text, Nothing)
    End Function

    ''' <summary>
    ''' Appends a line made from logicalLine; the line is also recorded in logicalLine.TargetLines,
    ''' which maps VB lines to C# lines.
    ''' </summary>
    Public Function Add(ByVal text As String, ByVal logicalLine As LogicalLine) As TargetLine
        If text Is Nothing Then text = ""
        Dim tl As New TargetLine(text, logicalLine)
        tl.Owner = Me
        Add(tl)
        If logicalLine IsNot Nothing Then
            Dim own As TargetLineCollection = logicalLine.TargetLines
            If own IsNot Nothing AndAlso own IsNot Me Then
                ' Lines left there by an earlier conversion of the file are dropped first.
                If own.ContentsCount > 0 AndAlso own(0).Owner IsNot Me Then own.Contents.Clear()
                own.Add(tl)
            End If
        End If
        Return tl
    End Function

    Public Sub Add(ByVal tl As TargetLine)
        If tl Is Nothing Then Return
        Contents.Add(tl)
    End Sub

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As TargetLine
        Get
            If i < 0 OrElse i >= Contents.Count Then Return Nothing
            Return CType(Contents(i), TargetLine)
        End Get
    End Property

    Public Function First() As TargetLine
        Return Item(0)
    End Function

    Public Function Last() As TargetLine
        Return Item(Contents.Count - 1)
    End Function

    ''' <summary>
    ''' Links each line to its neighbours in collection order and numbers the lines from 1.
    ''' </summary>
    Public Sub SetPrevNext()
        ModFormatCSharpLines.SetPrevNext(Contents)
    End Sub

    ''' <summary>
    ''' Gives each C# line its own TargetLine: a Text holding several lines (a block header with
    ''' its "{", an event with its accessors) is cut at its line breaks, and the pieces follow the
    ''' first one, with the same logical line, here and in that logical line's TargetLines. The
    ''' indenter and brace placement (ModFormatCSharpLines) work one line at a time, so this runs
    ''' before them. Links, renumbers and classifies the lines again.
    ''' </summary>
    Public Sub SeparateLines()
        Dim result As New ArrayList
        For Each tl As TargetLine In Contents
            If tl.Text Is Nothing OrElse (InStr(tl.Text, vbCr) = 0 AndAlso InStr(tl.Text, vbLf) = 0) Then
                result.Add(tl)
                Continue For
            End If
            Dim parts() As String = Split(tl.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), vbLf)
            ' The first piece stays in the original object, which keeps its fixes.
            tl.Text = parts(0)
            result.Add(tl)
            Dim pieces As New ArrayList
            For i As Integer = 1 To UBound(parts)
                Dim p As New TargetLine(parts(i), tl.LogicalLine)
                p.Owner = tl.Owner
                pieces.Add(p)
            Next
            result.AddRange(pieces)
            If tl.LogicalLine IsNot Nothing Then
                Dim own As TargetLineCollection = tl.LogicalLine.TargetLines
                If own IsNot Nothing AndAlso own IsNot Me Then
                    Dim k As Integer = own.Contents.IndexOf(tl)
                    If k >= 0 Then own.Contents.InsertRange(k + 1, pieces)
                End If
            End If
        Next
        Contents = result
        SetPrevNext()
        ModFormatCSharpLines.ClassifyTargetLines(Contents)
    End Sub

    ''' <summary>
    ''' Drops the lines taken out of the chain (BasicTargetLine.Delete) and renumbers the rest, so
    ''' that the collection again matches what WriteTargetLinesTo writes.
    ''' </summary>
    Public Sub PackLines()
        Dim tl As TargetLine = First()
        ' The first line is never taken out of the chain, so the chain starts there.
        Dim packed As New ArrayList
        Do While tl IsNot Nothing
            packed.Add(tl)
            tl = CType(tl.NextTargetLine, TargetLine)
        Loop
        Contents = packed
        SetPrevNext()
    End Sub

End Class
