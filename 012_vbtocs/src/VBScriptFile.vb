''' <summary>
''' The single file of a script project: VB text handed over as lines, not read from disk and
''' not registered in the database.
''' </summary>
Public Class VBScriptFile
    Inherits VBFile

    Public Sub New(ByVal lines() As String, ByVal project As VBProjectFile)
        MyBase.New()
        Me.Project = project
        If lines IsNot Nothing Then
            For Each l As String In lines
                m_Lines.Add(l)
            Next
        End If
    End Sub

    Public Overrides Function IsVBScriptFile() As Boolean
        Return True
    End Function

End Class
