' Copies selected projects from a source project group into a named target group by testing each
' project against a user-entered Like pattern. The caller fills SourceProjectGroupName and
' ProjectNames before the form loads. Load shows those values and sizes the progress bar. Extract
' then walks every project path and matches the pattern against either the whole project file or
' each line of its source files. Each match is recorded through ModDatabaseCommon, and the
' on-screen labels act as running counters.
Imports System.IO

Public Class frmExtractIntoNewProjectGroup

    ''' <summary>
    ''' Chooses what text the pattern is tested against: the project file itself or the lines of its
    ''' source files.
    ''' </summary>
    Private Enum ApplyCriteriaTo
        ExtractProjectsWhereProjectNameMeetsCriteria
        ExtractProjectsWhereCodeMeetsCriteria
    End Enum

    Public SourceProjectGroupName As String
    ''' <summary>
    ''' Paths of project files: each is read as text and handed to ProjectFileReader and
    ''' FindProject.
    ''' </summary>
    Public ProjectNames As New List(Of String)

    Private opcions As ApplyCriteriaTo

    Private Sub frmExtractIntoNewProjectGroup_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        lblSourceProjectGroup.Text = SourceProjectGroupName
        ' Maximum equals the project count, so one increment per project fills the bar exactly.
        lblNbrSourceProjects.Text = ProjectNames.Count

        With ProgressBar1
            .Minimum = 0
            .Maximum = ProjectNames.Count
            .Value = 0
        End With
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnExtract_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnExtract.Click
        Try
            Dim tStr As String = txtTargetProjectGroup.Text.Trim
            If tStr.Length = 0 Then
                MsgBox("You need to input a target project group name", , Nothing)
                Exit Sub
            End If

            ' Both the pattern and the tested text are uppercased, so matching ignores case. Like
            ' must match the whole string, so a pattern such as "*FOO*" is needed to find FOO
            ' anywhere.
            Dim criteria As String = txtCriteria.Text.Trim.ToUpper
            If criteria.Length = 0 Then
                MsgBox("You need to input criteria to extract the projects", , Nothing)
                Exit Sub
            End If

            ' Only these two literal combo texts are accepted; anything else aborts before any
            ' insert.
            Dim txt As String = cboApplyCriteriaTo.Text.Trim
            If txt = "Project name" Then
                opcions = ApplyCriteriaTo.ExtractProjectsWhereProjectNameMeetsCriteria
            ElseIf txt = "Source code" Then
                opcions = ApplyCriteriaTo.ExtractProjectsWhereCodeMeetsCriteria
            Else
                MsgBox("Unrecognized option: " & cboApplyCriteriaTo.Text, MsgBoxStyle.Critical, "Extract Into New Project Group")
                Exit Sub
            End If


            ' The labels double as counters, read back with CInt and incremented, so they are
            ' reset to "0" on every run.
            lblNbrTargetProjects.Text = "0"
            lblNbrSourceVbFiles.Text = "0"
            lblNbrSourceVbLines.Text = "0"
            ProgressBar1.Value = 0
            Dim idxProject As Integer = 0
            For Each vbprjPath As String In ProjectNames
                idxProject += 1
                ToolStripStatusLabel1.Text = "Processing project " & idxProject & " of " & lblNbrSourceProjects.Text & ": " & vbprjPath
                ProgressBar1.Value += 1

                If opcions = ApplyCriteriaTo.ExtractProjectsWhereProjectNameMeetsCriteria Then
                    Dim prjContents As String = ReadFileToString(vbprjPath)
                    ' In this mode the whole uppercased project file contents are tested in one
                    ' Like comparison.
                    If prjContents.ToUpper Like criteria Then
                        ModDatabaseCommon.InsertProjectGroupProject(tStr, ModDatabaseCommon.FindProject(vbprjPath))
                        lblNbrTargetProjects.Text = CInt(lblNbrTargetProjects.Text) + 1
                    End If
                Else
                    Dim tvbprj As New ProjectFileReader(vbprjPath)
                    ' PopulateStructure must run before SourceVbClass is read; its keys are paths
                    ' relative to the project file's directory.
                    tvbprj.PopulateStructure()

                    Dim vbprjfullname As String = Path.GetDirectoryName(vbprjPath) & Path.DirectorySeparatorChar

                    For Each key As String In tvbprj.SourceVbClass.Keys
                        lblNbrSourceVbFiles.Text = CInt(lblNbrSourceVbFiles.Text) + 1
                        Dim vbfullname As String = vbprjfullname & key
                        Dim code As String = ReadFileToString(vbfullname)

                        ' Splitting on Cr leaves any Lf at the start of the next piece;
                        ' FilterCode's Trim removes it.
                        Dim ary As String() = code.Split(ControlChars.Cr)
                        For Each txt In ary
                            If FilterCode(txt, criteria) Then
                                ModDatabaseCommon.InsertProjectGroupProject(tStr, ModDatabaseCommon.FindProject(vbprjPath))

                                lblNbrTargetProjects.Text = CInt(lblNbrTargetProjects.Text) + 1
                                lblNbrSourceVbLines.Text = CInt(lblNbrSourceVbLines.Text) + ary.Length
                                ' Jumping out stops scanning the remaining lines and files, so a
                                ' project is inserted at most once per run. The matching file
                                ' still adds its full line count.
                                GoTo LoopProject
                            End If
                        Next 'all lines
                        lblNbrSourceVbLines.Text = CInt(lblNbrSourceVbLines.Text) + ary.Length
                    Next 'all vb classes
                End If
LoopProject:
                Application.DoEvents()
            Next 'all vb projects

            ToolStripStatusLabel1.Text = "Done extracting the projects"
        Catch ex As Exception
            ' Any failure ends the whole run; inserts already made stay in place.
            HandleException(ex)
            Exit Sub
        End Try
    End Sub

    Private Function FilterCode(ByVal code As String, ByVal criteria As String) As Boolean
        If code Is Nothing Then Return False
        If code.Trim.Length = 0 Then Return False

        Dim tCode As String = Replace(code.Trim, vbTab, " ")
        tCode = Replace(tCode, vbNewLine, " ")
        tCode = Replace(tCode, vbCr, " ")
        tCode = Replace(tCode, vbCr, " ")
        tCode = Replace(tCode, vbCr, " ")
        tCode = tCode.ToUpper
        If tCode Like criteria Then Return True

        Return False
    End Function

    Private Sub cboApplyCriteriaTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cboApplyCriteriaTo.SelectedIndexChanged

    End Sub


End Class
