''' <summary>
''' Gates continued use after a subscription expires: closing either ends the program or just this
''' form, depending on registration, and the other buttons lead to registering or purchasing.
''' </summary>
Public Class frmExpiredSubscription

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Without registration, dismissing this form exits the whole application.
        If Not ApplicationSettings.Registered Then
            EndProgram()
        Else
            Me.Close()
        End If

    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click

        Dim frmReg As New frmEnterRegistrationCode
        frmReg.ShowDialog()
        ' ShowDialog blocks, so Registered is checked only after the registration form closes.
        If ApplicationSettings.Registered = True Then
            Me.Close()
        End If

    End Sub

    Private Sub btnPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchase.Click

        BuyProgram()

    End Sub

End Class
