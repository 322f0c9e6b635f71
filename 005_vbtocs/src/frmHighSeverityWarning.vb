''' <summary>
''' Asks before converting a project whose check found problems of critical or high severity.
''' </summary>
Public Class frmHighSeverityWarning

    ''' <summary>
    ''' True when the user chose to go on; read by the caller after ShowDialog.
    ''' </summary>
    Public Shared ShouldConvert As Boolean = False

    Private Sub frmHighSeverityWarning_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ShouldConvert = False
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        ShouldConvert = True
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        ShouldConvert = False
        Me.Close()
    End Sub

End Class
