''' <summary>
''' Collects per-project conversion settings in a dialog before a conversion starts. On load it
''' finds or creates the project record, shows the project's Visual Studio version, and restores the
''' last target-folder choice from the database. Two radio buttons choose between the computed
''' default folder and a custom one, and their handlers keep them mutually exclusive. Start
''' validates the chosen folder, writes the version, the flag and the folder back to the Projects
''' row, and closes. ProjectFileName must be set before the form is shown because Load reads it, and
''' the shared IsCancelled flag tells the caller whether Start or Cancel closed the form.
''' </summary>
Public Class frmConvertProjectOptions

    Public ProjectFileName As String
    Dim ProjectId As Integer
    ''' <summary>
    ''' Shared, so the caller can read it after the form has closed; Load resets it to False for
    ''' each showing.
    ''' </summary>
    Public Shared IsCancelled As Boolean = False
    Dim LastTargetFolderDefault As String = String.Empty
    Dim LastTargetFolderCustom As String = String.Empty
    Dim LastTargetFolderCoalesced As String = String.Empty
    Dim LastTargetFolderUseDefaultFlag As Boolean = False

    Private Sub frmConvertProjectOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IsCancelled = False
        ' ProjectId is used later by the update in the Start handler, so it must be resolved here
        ' first.
        ProjectId = ModDatabaseCommon.InsertOrFindProject(ProjectFileName)

        Dim version As VisualStudioVersionEnum = ModCommon.ProjectFileVersion(ProjectFileName)
        Me.Text = "Project Options"

        VersionComboBox.Text = ModCommon.VisualStudioVersionToString(version)

        ModDatabaseCommon.GetTargetFolder(ProjectId, LastTargetFolderDefault, LastTargetFolderCustom, LastTargetFolderCoalesced, LastTargetFolderUseDefaultFlag)

        ' A stored flag of True selects the override radio and restores the custom path, matching
        ' the Start handler, which writes the override radio's state into UseDefaultFlag.
        If LastTargetFolderUseDefaultFlag = True Then
            OverrideFolderRadio.Checked = True
            UseDefaultFolderRadio.Checked = False
            OverrideFolderTextBox.Text = LastTargetFolderCustom
        Else
            OverrideFolderRadio.Checked = False
            UseDefaultFolderRadio.Checked = True
        End If

        DefaultFolderTextBox.Text = ModCommon.DefaultTargetDirectory(ProjectFileName)

    End Sub

    Private Sub llChangeDefault_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        modVbtocs.ChangeConversionOptions()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        IsCancelled = True
        Me.Close()
    End Sub

    Private Sub rbUseDefaultTargetFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseDefaultFolderRadio.CheckedChanged
        ' Each radio handler sets the other to the opposite value. This does not loop, because
        ' CheckedChanged fires only when the value actually changes.
        OverrideFolderRadio.Checked = Not UseDefaultFolderRadio.Checked
        If (UseDefaultFolderRadio.Checked) Then
            OverrideFolderTextBox.Enabled = False
        End If
    End Sub


    Private Sub rbOverrideTargetFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverrideFolderRadio.CheckedChanged
        UseDefaultFolderRadio.Checked = Not OverrideFolderRadio.Checked
        If (OverrideFolderRadio.Checked) Then
            OverrideFolderTextBox.Enabled = True
        End If
    End Sub

    Private Sub btnStartConversion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        Try
            ' The opt-out is saved even if validation below then rejects the folder.
            If DontShowScreenCheckBox.Checked Then
                ApplicationSettings.ShowProjectConversionOptionsScreen = False
                ApplicationSettings.SaveSettings()
            End If

            Dim TargetFolder As String
            ' IIf evaluates both text boxes and returns Object, which is converted to String on
            ' assignment.
            TargetFolder = IIf(OverrideFolderRadio.Checked, OverrideFolderTextBox.Text, DefaultFolderTextBox.Text)

            ' The empty check has to come before the separator is added, or an empty box would
            ' become "\" and get past it.
            If TargetFolder = String.Empty Then
                MsgBox("The target folder is missing.", MsgBoxStyle.Critical, "Missing Target Folder")
                Exit Sub
            End If

            ' The saved folder always ends in a path separator, for example "C:\Out" becomes "C:\Out\".
            If Strings.Right(TargetFolder, 1) <> "\" AndAlso Strings.Right(TargetFolder, 1) <> IO.Path.DirectorySeparatorChar Then
                TargetFolder = TargetFolder & IO.Path.DirectorySeparatorChar
            End If

            ' Validation runs on the path with its separator already added, so the string that
            ' passes is exactly the one saved.
            If Not modVbtocs.IsValidPath(TargetFolder) Then
                MsgBox("The target folder is invalid.", MsgBoxStyle.Critical, "Invalid Target Folder")
                Exit Sub
            End If

            Dim SqlString As String = ("update Projects set CsVersion1 = {0}, UseDefaultFlag={1}, CustomTargetFolder={2} where id = {3}")
            SqlString = String.Format(SqlString, ModDatabaseCommon.SqlString(VersionComboBox.Text), ModDatabaseCommon.BoolToSql(OverrideFolderRadio.Checked), ModDatabaseCommon.SqlString(TargetFolder), ProjectId)
            ModOleDb.ExecSql(SqlString)
            ' The folder is stored in two places: in CustomTargetFolder by the SQL above, and
            ' through this call.
            ModDatabaseCommon.UpdateProjectTargetDirectory(ProjectId, TargetFolder)

            IsCancelled = False
            Me.Close()
        Catch ex As System.Exception
            HandleException(ex)
        End Try

    End Sub

    Private Sub llChangeDefault_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ChangeDefaultLink.LinkClicked
        Try
            Dim f As New frmOptions
            f.InitialNode = "Default Target Folder"
            f.ShowDialog()
            ' The default folder is recomputed after the options dialog closes, so a changed
            ' default shows here immediately.
            DefaultFolderTextBox.Text = ModCommon.DefaultTargetDirectory(ProjectFileName)
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub frmConvertProjectOptions_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The panel keeps a fixed 20-pixel margin to the client width, and each nested panel and
        ' text box is 10 pixels narrower than its container.
        OptionsPanel.Width = Me.ClientRectangle.Width - 20
        DefaultFolderTextPanel.Width = OptionsPanel.Width - 10
        DefaultFolderTextBox.Width = DefaultFolderTextPanel.Width - 10
        OverrideTextPanel.Width = OptionsPanel.Width - 10
        OverrideFolderTextBox.Width = OverrideTextPanel.Width - 10
    End Sub
End Class
