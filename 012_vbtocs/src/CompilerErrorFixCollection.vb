''' <summary>
''' The fixes applied to one target line, oldest first (TargetLine.Fixes).
''' </summary>
Public Class CompilerErrorFixCollection
    Inherits VBConverterObject

    Private m_Contents As New ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    Public ReadOnly Property Contents() As ArrayList
        Get
            Return m_Contents
        End Get
    End Property

    Public Sub Add(ByVal f As CompilerErrorFix)
        If f Is Nothing Then Return
        m_Contents.Add(f)
    End Sub

    Public Function ContentsCount() As Integer
        Return m_Contents.Count
    End Function

    ''' <summary>
    ''' The most recent fix; Nothing when there is none.
    ''' </summary>
    Public Function Last() As CompilerErrorFix
        If m_Contents.Count = 0 Then Return Nothing
        Return CType(m_Contents(m_Contents.Count - 1), CompilerErrorFix)
    End Function

End Class
