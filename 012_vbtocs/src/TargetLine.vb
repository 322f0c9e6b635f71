''' <summary>
''' One line of generated C# together with the VB logical line it came from and the compiler-error
''' fixes applied to it.
''' </summary>
Public Class TargetLine
    Inherits BasicTargetLine

    Public LogicalLine As LogicalLine
    ' The collection of the whole file that made this line.
    Friend Owner As TargetLineCollection
    Private m_Fixes As CompilerErrorFixCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal text As String)
        MyBase.New(text)
    End Sub

    Public Sub New(ByVal text As String, ByVal logicalLine As LogicalLine)
        MyBase.New(text)
        Me.LogicalLine = logicalLine
    End Sub

    Public Property Fixes() As CompilerErrorFixCollection
        Get
            If m_Fixes Is Nothing Then m_Fixes = New CompilerErrorFixCollection
            Return m_Fixes
        End Get
        Set(ByVal Value As CompilerErrorFixCollection)
            m_Fixes = Value
        End Set
    End Property

    ''' <summary>
    ''' A line of dead VB code (commented out in the C#).
    ''' </summary>
    Public Overrides Function IsDead() As Boolean
        If LogicalLine Is Nothing Then Return False
        Return LogicalLine.IsDead
    End Function

    Public Overrides Function VbHasLineContinuation() As Boolean
        If LogicalLine Is Nothing Then Return False
        Return LogicalLine.HasLineContinuation
    End Function

    Public Overrides Function ToString() As String
        Return LineNumber & ": " & Text
    End Function

End Class
