''' <summary>
''' A line that closes a block (End ..., Next, Loop, Wend). It is a sibling of the line that opened
''' the block, so the lines after it are outside the block.
''' </summary>
Public MustInherit Class AggregateClosureLine
    Inherits NonAggregateLogicalLine

    Private m_StartingLine As AggregateLogicalLine

    Protected Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The undefined line's Parent is the innermost open block, which this line closes; the
    ''' closing line then takes that block's parent.
    ''' </summary>
    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        m_StartingLine = FindStartingLine()
        If m_StartingLine IsNot Nothing Then
            Parent = m_StartingLine.Parent
            m_StartingLine.IsClosed = True
        End If
    End Sub

    ''' <summary>
    ''' The block this line closes, found from Parent while the constructor runs.
    ''' </summary>
    Protected Overridable Function FindStartingLine() As AggregateLogicalLine
        Return Parent
    End Function

    Public Property StartingLine() As AggregateLogicalLine
        Get
            Return m_StartingLine
        End Get
        Set(ByVal value As AggregateLogicalLine)
            m_StartingLine = value
        End Set
    End Property

    Public Overrides Function IsAggregateClosureLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Dead blocks are closed with their dead opening line.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            If m_StartingLine IsNot Nothing AndAlso Not m_StartingLine.ShouldConvertToTargetLanguage Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The closing brace of the block's C# body.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If m_StartingLine IsNot Nothing AndAlso Not m_StartingLine.ShouldHaveBraceAfterLine AndAlso Not m_StartingLine.IsClassLine Then Return ""
        Return "}"
    End Function

End Class
