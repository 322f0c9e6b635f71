' Shows an about dialog whose labels are refilled from ModCommon and ApplicationSettings on
' activation, with buttons to close it or open a license form.
Partial Public Class frmAbout

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicense.Click
        ' Each click creates a new frmLicense, and ViewMode is called before Show.
        Dim f As New frmLicense
        f.ViewMode()
        f.Show()
    End Sub    


    ''' <summary>
    ''' Activated fires whenever the form regains focus, so every label is recomputed each time.
    ''' </summary>
    Private Sub frmAbout_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Text = "About: " & ModCommon.Program
    
        lblVersion.Text = ModCommon.Program & " Version: " & ModCommon.ProgramVersion
        lblVersion.Refresh()

        lblVsVersions.Text = ModCommon.InstalledVersionNames()

        lblDotNetFrameworks.Text = ModCommon.NetFrameworkList()

        If ApplicationSettings.Registered Then
            ' vbCrLf puts the name and email on separate lines.
            lblRegistration.Text = ApplicationSettings.RegistrationName & vbCrLf & ApplicationSettings.EmailAddress
        Else
            lblRegistration.Text = "Unregistered Trial Version"
        End If
    End Sub
End Class
