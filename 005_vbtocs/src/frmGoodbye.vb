''' <summary>
''' Closing screen: pressing its close button, or closing the window any other way, disposes it and
''' ends the whole program.
''' </summary>
Public Class frmGoodbye

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose()
        ModVbtocs.EndProgram()

    End Sub

    Private Sub frmGoodbye_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        ModVbtocs.EndProgram()

    End Sub

End Class
