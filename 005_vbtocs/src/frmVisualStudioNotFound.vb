''' <summary>
''' Shown when a project is to be opened in Visual Studio and the version it needs is not
''' installed (modVbtocs.OpenVsProject). The caller sets Version and ProjectFileName. The project
''' can still be opened with the program the system associates with its file; the message can be
''' turned off (ApplicationSettings.PromptIfVisualStudioNotFound), after which that program is
''' used without asking.
''' </summary>
Public Class frmVisualStudioNotFound

    Public Version As VisualStudioVersionEnum = VisualStudioVersionEnum.Undetermined
    Public ProjectFileName As String = ""

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmVisualStudioNotFound_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim versionName As String = ModCommon.VisualStudioVersionToString(Version)
            If versionName = "" Then
                lblMessage.Text = "The version of Visual Studio this project needs is not installed, so the project cannot be opened in Visual Studio."
            Else
                lblMessage.Text = "Visual Studio " & versionName & " is not installed, so the project cannot be opened in Visual Studio " & versionName & "."
            End If
            lblProject.Text = ProjectFileName
            chkDontShowAgain.Checked = Not ApplicationSettings.PromptIfVisualStudioNotFound
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Try
            SaveDontShowAgain()
            Me.Close()
            Process.Start(ProjectFileName)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            SaveDontShowAgain()
            Me.Close()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub SaveDontShowAgain()
        If ApplicationSettings.PromptIfVisualStudioNotFound = chkDontShowAgain.Checked Then
            ApplicationSettings.PromptIfVisualStudioNotFound = Not chkDontShowAgain.Checked
            ApplicationSettings.SaveSettings()
        End If
    End Sub

End Class
