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
        Add(tl)
        If logicalLine IsNot Nothing Then
            Dim own As TargetLineCollection = logicalLine.TargetLines
            If own IsNot Nothing AndAlso own IsNot Me Then own.Add(tl)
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
