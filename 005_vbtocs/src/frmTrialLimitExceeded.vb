''' <summary>
''' Tells the user of the trial version that the project has more lines of VB code than the trial
''' converts (ModCommon.TrialLines); the checking window closes after it.
''' </summary>
Public Class frmTrialLimitExceeded

    Private Sub frmTrialLimitExceeded_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            lblMessage.Text = "The trial version converts projects of up to " & ModCommon.TrialLines & " lines of VB code. This project has more lines, so it cannot be converted until the program is registered."
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
