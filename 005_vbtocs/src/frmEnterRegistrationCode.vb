''' <summary>
''' Collects a user's name, organization, email and registration code, and registers the software
''' when ValidateKey accepts the code. On success the details go into ApplicationSettings,
''' SaveSettings persists them, and the trial flag is cleared. The OK button is enabled only while
''' the trimmed code, with its dashes removed, is exactly 25 characters long. On the first
''' activation, an already registered install has its fields filled from settings and the code box
''' locked. Tracker failures are swallowed, so they never change the outcome the user sees.
''' </summary>
Public NotInheritable Class frmEnterRegistrationCode
    Private _intPageStatus As Integer = 1
    ''' <summary>
    ''' Makes the Activated setup run only once, because Activated fires every time the form regains
    ''' focus.
    ''' </summary>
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
            ' Fields are checked in order, and the first blank one ends the click with a warning
            ' and focus on that box. A value of only spaces counts as blank.
            If (NameTextBox.Text.Trim() = String.Empty) Then
                MsgBox("Registered Name is missing!", MsgBoxStyle.OkOnly, "Warning")
                NameTextBox.Focus()
                Return
            End If
            If (OrganizationTextBox.Text.Trim() = String.Empty) Then
                MsgBox("Organization name is missing!", MsgBoxStyle.OkOnly, "Warning")
                OrganizationTextBox.Focus()
                Return
            End If
            If (EmailTextBox.Text.Trim() = String.Empty) Then
                MsgBox("Email address missing!", MsgBoxStyle.OkOnly, "Warning")
                EmailTextBox.Focus()
                Return
            End If
            ' Only leading and trailing spaces are removed, so any dashes are passed to
            ' ValidateKey as typed.
            Dim code As String = Trim(CodeTextBox.Text)
            If code.Length = 0 Then
                MsgBox("Invalid Code!", MsgBoxStyle.OkOnly, "Warning")
                Return
            End If

            MouseBusy()
            ' The style, type and date values go to ValidateKey and are not read again in this
            ' method.
            Dim style As String = "", type As String = "", dt As DateTime
            Dim blnFound As Boolean = False
            ' The code is checked online, then by the program's own check.
            blnFound = ValidateKey(code, style, type, dt)
            MouseNormal()
            If (blnFound) Then
                MouseBusy()
                ' All values are set before SaveSettings writes them. The stored code is the
                ' trimmed text, dashes included.
                ApplicationSettings.Registered = True
                ApplicationSettings.RegistrationCode = Me.CodeTextBox.Text.Trim
                ApplicationSettings.RegistrationName = NameTextBox.Text.Trim
                ApplicationSettings.OrganizationName = OrganizationTextBox.Text.Trim
                ApplicationSettings.EmailAddress = EmailTextBox.Text.Trim
                ApplicationSettings.SaveSettings()
                Try
                    ' An error here would otherwise reach the outer catch after the settings were
                    ' already saved, leaving a busy cursor and showing an error for a registration
                    ' that worked.
                    Tracker.Track(TrackerMode.Register)
                Catch ex As Exception
                End Try
                MouseNormal()
                MsgBox("Software is registered with your serial code", MsgBoxStyle.OkOnly, "Registered")
                ModCommon.IsTrialVersion = False
                PollTimer.Enabled = False
                Me.Close()
            Else
                ' The rejected code is kept in settings, but SaveSettings is not called on this
                ' path.
                ApplicationSettings.RegistrationCode = Me.CodeTextBox.Text.Trim
                Try
                    Tracker.Track(TrackerMode.InvalidRegistrationAttempt)
                Catch ex As Exception

                End Try
                MouseNormal()
                MsgBox("Invalid Serial Code", MsgBoxStyle.Exclamation, "Serial Code Error")
            End If

        Catch ex As Exception
            ' Restores the cursor, which MouseBusy may have left busy when the exception was
            ' thrown.
            MouseNormal()
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, _
                                ByVal e As EventArgs) Handles CancelButton.Click
        Try
            MouseNormal()
            ' If anything here throws, the catch still closes the form.
            PollTimer.Enabled = False
            Me.Close()
        Catch
            Me.Close()
        End Try
    End Sub

    Private Sub llGetRegistrationCode_LinkClicked(ByVal sender As Object, _
                                                  ByVal e As LinkLabelLinkClickedEventArgs) Handles GetCodeLink.LinkClicked
        BuyProgram()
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
        ' For example, five 5-character groups joined by four dashes make 29 characters, which
        ' become 25 once the dashes are removed, so OK is enabled.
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
            If (ApplicationSettings.Registered) Then
                OkButton.Enabled = False

                NameTextBox.Text = ApplicationSettings.RegistrationName
                OrganizationTextBox.Text = ApplicationSettings.OrganizationName
                EmailTextBox.Text = ApplicationSettings.EmailAddress
                ' This placeholder is 12 characters long, so the TextChanged check also keeps OK
                ' disabled.
                CodeTextBox.Text = "[Registered]"
                CodeTextBox.Enabled = False
            End If
        End If
    End Sub
End Class
