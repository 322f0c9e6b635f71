''' <summary>
''' An error of the converted C# code, kept in its VB file's CompilerErrors for the file's counts.
''' </summary>
Public Class CSharpCompilerError
    Inherits CompilerErrorAbstract

    Private m_TargetLine As TargetLine

    Public Sub New()
    End Sub

    Public Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
        MyBase.New(ce, project)
        If VBFile IsNot Nothing AndAlso ce.Line > 0 Then
            m_TargetLine = VBFile.TargetLine(ce.Line)
            If m_TargetLine IsNot Nothing Then m_LineText = m_TargetLine.Text
        End If
    End Sub

    Public ReadOnly Property TargetLine() As TargetLine
        Get
            Return m_TargetLine
        End Get
    End Property

    Public Overrides Function LogicalLine() As LogicalLine
        If m_TargetLine Is Nothing Then Return Nothing
        Return m_TargetLine.LogicalLine
    End Function

End Class
