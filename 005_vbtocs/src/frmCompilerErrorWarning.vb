''' <summary>
''' Asks before opening a converted project that still has compiler errors in Visual Studio.
''' </summary>
Public Class frmCompilerErrorWarning

    ''' <summary>
    ''' True when the user chose to go on; read by the caller after ShowDialog.
    ''' </summary>
    Public Shared ShouldOpen As Boolean = False

    Private Sub frmCompilerErrorWarning_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ShouldOpen = False
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        ShouldOpen = True
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        ShouldOpen = False
        Me.Close()
    End Sub

End Class
