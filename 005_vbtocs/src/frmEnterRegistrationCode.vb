Public NotInheritable Class frmEnterRegistrationCode
    Private _intPageStatus As Integer = 1
    Private _bvalue As Boolean = True

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub PollTimer_Tick(ByVal sender As Object, _
                               ByVal e As EventArgs) Handles PollTimer.Tick
    End Sub

    Private Sub frmEnterRegistrationCode_Load(ByVal sender As Object, _
                                              ByVal e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, _
                            ByVal e As EventArgs) Handles OkButton.Click
        Try
            If (NameTextBox.Text.Trim() = String.Empty) Then
                MsgBox("Registered Name is missing!", MsgBoxStyle.OkOnly, "Warning asdsfasdf")
                NameTextBox.Focus()
                Return
            End If
            If (OrganizationTextBox.Text.Trim() = String.Empty) Then
                MsgBox("Organization name is missing!", MsgBoxStyle.OkOnly, "Warning")
                OrganizationTextBox.Focus()
                Return
            End If
            If (EmailTextBox.Text.Trim() = String.Empty) Then
                MsgBox("Email address missing!", MsgBoxStyle.OkOnly, "Warning aaa1")
                EmailTextBox.Focus()
                Return
            End If
            Dim code As String = Trim(CodeTextBox.Text)
            If code.Length = 0 Then
                MsgBox("Invalid Code!", MsgBoxStyle.OkOnly, "Warning")
                Return
            End If

            ProjectHelpers.ShowWaitCursor()
            Dim str1 As List(Of String)
            Dim blnFound As Boolean = False
            str1 = ProjectHelpers.ReadLinesFromUrl("select * from tblLicense where LicenseName='" & Me.CodeTextBox.Text())
            ProjectHelpers.ShowDefaultCursor()

            If (str1.Count = 0) Then

                MsgBox("Incorrect Serial Code", MsgBoxStyle.Critical, "Serial Code Error")
                Exit Sub
            End If

            For Each cc As String In str1
                If (cc.Trim() = "-1") Then
                    blnFound = True
                    Exit For
                End If
            Next
            If (blnFound) Then
                ProjectHelpers.ShowWaitCursor()
                AppSettings.blnIsRegistered = True
                AppSettings.strRegisteredCode = Me.CodeTextBox.Text.Trim
                AppSettings.strRegisteredName = NameTextBox.Text.Trim
                AppSettings.strOrganizationName = OrganizationTextBox.Text.Trim
                AppSettings.strOrganizationEmail = EmailTextBox.Text.Trim
                AppSettings.dtRegisteredDate = Now
                AppSettings.WriteRegistryInformation()
                Try
                    ContentValidator.SendAppUserTracer(RequestKind.Registered, Nothing)
                Catch ex As Exception
                End Try
                ProjectHelpers.ShowDefaultCursor()
                MsgBox("Software is registered with your serial code", MsgBoxStyle.OkOnly, "Registered")
                VsToolHelpers.IsReleaseBuild = False
                PollTimer.Enabled = False
                Me.Close()
            Else
                AppSettings.strRegisteredCode = Me.CodeTextBox.Text.Trim
                Try
                    ContentValidator.SendAppUserTracer(RequestKind.TryRegister, Nothing)
                Catch ex As Exception

                End Try
                ProjectHelpers.ShowDefaultCursor()
                MsgBox("Invalid Serial Code", MsgBoxStyle.Exclamation, "Serial Code Error")
            End If

        Catch ex As Exception
            ProjectHelpers.ShowDefaultCursor()
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, _
                                ByVal e As EventArgs) Handles CancelButton.Click
        Try
            ProjectHelpers.ShowDefaultCursor()
            PollTimer.Enabled = False
            Me.Close()
        Catch
            Me.Close()
        End Try
    End Sub

    Private Sub llGetRegistrationCode_LinkClicked(ByVal sender As Object, _
                                                  ByVal e As LinkLabelLinkClickedEventArgs) Handles GetCodeLink.LinkClicked
        ProjectHelpers.OpenHelpPage()
    End Sub

    Private Sub btnLicense_Click(ByVal sender As Object, _
                                 ByVal e As EventArgs) Handles LicenseButton.Click

        Try

            Dim oLicense As New vbtocs.frmLicense
            oLicense.ViewMode()
            oLicense.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As Object, _
                                    ByVal e As EventArgs) Handles CodeTextBox.TextChanged
        Dim registrationCode As String = Me.CodeTextBox.Text.Trim
        registrationCode = registrationCode.Replace("-", String.Empty)
        If (registrationCode.Length = 25) Then
            Me.OkButton.Enabled = True
        Else
            Me.OkButton.Enabled = False
        End If
    End Sub

    Private Sub frmEnterRegistrationCode_Activated(ByVal sender As Object, _
                                                   ByVal e As EventArgs) Handles Me.Activated
        If (_bvalue) Then
            _bvalue = False
            OkButton.Enabled = False
            If (AppSettings.blnIsRegistered) Then
                OkButton.Enabled = False

                NameTextBox.Text = AppSettings.strRegisteredName
                OrganizationTextBox.Text = AppSettings.strOrganizationName
                EmailTextBox.Text = AppSettings.strOrganizationEmail
                CodeTextBox.Text = "[Registered]"
                CodeTextBox.Enabled = False
            End If
        End If
    End Sub
End Class
