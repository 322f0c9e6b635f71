''' <summary>
''' The licence agreement. Shown at start until it is accepted (ApplicationSettings.LicenseAgreed);
''' declining ends the program. ViewMode shows it for reading only, from About and registration.
''' The text is read from License.txt in the program's folder.
''' </summary>
Public Class frmLicense

    Private Const LICENSE_FILE_NAME As String = "License.txt"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ' Read only: Close instead of I Agree / I Do Not Agree
    Public Sub ViewMode()
        btnAgree.Visible = False
        btnDisagree.Visible = False
        btnClose.Visible = True
        Me.AcceptButton = btnClose
        Me.CancelButton = btnClose
    End Sub

    Private Sub frmLicense_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtLicense.Text = ModCommon.ReadFileToString(ModCommon.ApplicationStartupPath() & LICENSE_FILE_NAME)
            txtLicense.SelectionLength = 0
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub btnAgree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgree.Click
        Try
            ApplicationSettings.LicenseAgreed = True
            ApplicationSettings.SaveSettings()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub btnDisagree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDisagree.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
        EndProgram()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
