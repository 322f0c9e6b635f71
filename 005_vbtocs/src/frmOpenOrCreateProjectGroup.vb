' Lets the user either pick an existing project group from a list or type a name for a new one,
' and resolves that choice to an id held in ProjectGroupId. On the first activation it suggests a
' free name, loads the list, sets the radio buttons and may run one queued command. The OK button,
' a double-click and the Open menu item all go through the parameterless DoOpenProjectGroup into
' the string overload, which either hides the form or opens frmMultipleProjects and closes. Cancel
' sets ProjectGroupId to 0, and Delete removes the selected groups and then reloads the list.
Imports System.Windows.Forms
Imports System.Data

Public Class frmOpenOrCreateProjectGroup

    ''' <summary>
    ''' Activated fires each time the form regains focus, so this flag keeps the setup from running
    ''' more than once.
    ''' </summary>
    Private first As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' defaultToCreate forces Create mode on the first activation. hideWhenDone makes finishing or
    ''' cancelling hide the form instead of closing it, so the caller can still read ProjectGroupId.
    ''' </summary>
    Public Sub New(ByVal defaultToCreate As Boolean, Optional ByVal hideWhenDone As Boolean = False)
        MyClass.New()
        Localize(Me)
        mDefaultToCreate = defaultToCreate
        mHideWhenDone = hideWhenDone
    End Sub

    ''' <summary>
    ''' Holds the rows from the last RefreshE2. The Activated handler reads its Count, so RefreshE2
    ''' must run before that check.
    ''' </summary>
    Private sDataTable As DataRowCollection
    Private mDefaultToCreate As Boolean
    Private mHideWhenDone As Boolean

    ''' <summary>
    ''' Holds the result. A value of 0 means that nothing was opened or that the user cancelled.
    ''' </summary>
    Public ProjectGroupId As Integer

    Private Sub SuggestDefaultName()
        Dim i As Integer = 1
        Dim NewName As String

        ' Try some numbers first
        While True
            NewName = "Default " & i
            If GetProjectGroupNamed(NewName) = 0 Then
                txtName.Text = NewName
                Exit Sub
            End If
            i += 1
        End While
    End Sub

    Private Sub frmOpenOrCreateProjectGroup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If first Then
                first = False
                SuggestDefaultName()
                RefreshE2()
                If mDefaultToCreate Then
                    rbCreate.Checked = True
                    txtName.Enabled = True
                    rbOpen.Checked = False
                Else
                    ' With an empty list, Create is chosen even without defaultToCreate, because
                    ' RefreshE2 has disabled rbOpen.
                    If sDataTable.Count = 0 Then
                        rbCreate.Checked = True
                        txtName.Enabled = True
                        rbOpen.Checked = False
                    Else
                        rbCreate.Checked = False
                        txtName.Enabled = False
                        rbOpen.Checked = True
                    End If
                End If
                ' Runs after the radio state is set. It takes at most one queued command off
                ' modVbtocs.Commands per call.
                RefreshE3()
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub RefreshE3()
        If modVbtocs.Commands Is Nothing OrElse modVbtocs.Commands.Count = 0 Then
            Exit Sub
        End If

        Dim w As Command
        w = modVbtocs.Commands.Dequeue

        ' Only this one keyword is acted on. A command with any other keyword is still dequeued
        ' and then dropped.
        Select Case w.Keyword
            Case StringTable.GetString(2089391503)
                Dim PGName As String
                ' The first option is used as the group name and goes straight to the string
                ' overload, bypassing the radio buttons and the text box.
                PGName = w.Options(0)
                DoOpenProjectGroup(PGName)
        End Select
    End Sub

    Private Sub RefreshE2()
        lvProjectLists.Items.Clear()
        sDataTable = GetProjectGroups()
        For Each drow As DataRow In sDataTable
            Dim item As ListViewItem
            ' Each row must supply "Name" and "cnt" columns, shown as the item text and its first
            ' subitem.
            item = New ListViewItem(CStr(drow("Name")))
            item.SubItems.Add(CStr(drow("cnt")))
            lvProjectLists.Items.Add(item)
        Next
        ' Preselecting the first row gives Open a target by default. rbOpen is only enabled when
        ' there is something to open.
        If sDataTable.Count > 0 Then
            lvProjectLists.Items(0).Selected = True
            rbOpen.Enabled = True
        Else
            rbOpen.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two radio buttons exclusive and keeps txtName editable only in Create mode. Both
    ''' CheckedChanged handlers route here.
    ''' </summary>
    Private Sub ShowEnablingPanels()
        If rbOpen.Checked Then
            rbCreate.Checked = False
            txtName.Enabled = False
        End If

        If rbCreate.Checked Then
            rbOpen.Checked = False
            txtName.Enabled = True
        End If
    End Sub

    Private Sub rbOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOpen.CheckedChanged
        ShowEnablingPanels()
    End Sub

    Private Sub rbCreate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCreate.CheckedChanged
        ShowEnablingPanels()
    End Sub

    Private Sub lvProjectLists_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvProjectLists.DoubleClick
        DoOpenProjectGroup()
    End Sub

    Private Function GetOpenProjectId() As Integer
        ' Returns 0 when nothing is selected or the first selected text is empty. Otherwise it
        ' resolves the text through GetOrInsertProjectGroupNamed.
        If lvProjectLists.SelectedItems.Count = 0 Then
            GetOpenProjectId = 0
            Exit Function
        End If
        Dim PGName As String
        PGName = lvProjectLists.SelectedItems(0).Text
        If PGName = String.Empty Then
            GetOpenProjectId = 0
            Exit Function
        End If
        GetOpenProjectId = GetOrInsertProjectGroupNamed(PGName)
    End Function

    Private Function GetOpenProjectIds() As List(Of Integer)
        Dim result As New List(Of Integer)
        Dim projectId As Integer
        Dim lvItem As ListViewItem

        ' Handles multi-selection by resolving every selected item to an id, in SelectedItems
        ' order.
        For Each lvItem In lvProjectLists.SelectedItems
            projectId = GetOrInsertProjectGroupNamed(lvItem.Text)
            result.Add(projectId)
        Next

        Return result

    End Function

    Private Sub DoOpenProjectGroup()
        MouseBusy()
        Dim s As String
        ' Open mode takes the first selected item and Create mode takes the trimmed text. An empty
        ' result restores the cursor and does nothing.
        If rbOpen.Checked Then
            If lvProjectLists.SelectedItems.Count > 0 Then
                s = lvProjectLists.SelectedItems(0).Text
            Else
                s = String.Empty
            End If
        Else
            s = txtName.Text.Trim
        End If
        If s = String.Empty Then
            MouseNormal()
            Exit Sub
        End If
        DoOpenProjectGroup(s)
    End Sub

    Private Sub DoOpenProjectGroup(ByVal s As String)
        ProjectGroupId = GetOrInsertProjectGroupNamed(s)
        ' An id of 0 is treated as failure, so the cursor is restored and the form stays up.
        If ProjectGroupId = 0 Then
            MouseNormal()
            Exit Sub
        End If
        If mHideWhenDone Then
            Me.Hide()
        Else
            Dim f As New frmMultipleProjects(ProjectGroupId)
            f.Show()
            f.BringToFront()
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Resets the value so the caller sees no choice, even if an earlier attempt had set it.
        ProjectGroupId = 0
        If mHideWhenDone Then
            Me.Hide()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        OpenSelectedProjectGroup()
    End Sub

    Private Sub OpenSelectedProjectGroup()
        DoOpenProjectGroup()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        DoOpenProjectGroup()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            MouseBusy()

            Dim lProjIds As List(Of Integer)
            lProjIds = GetOpenProjectIds()
            ' Reports an empty selection and asks for confirmation before deleting anything.
            ' RefreshE2 afterwards rebuilds the list and updates rbOpen.
            If lProjIds.Count = 0 Then
                MouseNormal()
                MsgBox("No Project Group Selected", MsgBoxStyle.Information, "No Project To Delete")
                Exit Sub
            End If
            If MsgBox("Do you really want to DELETE the projectGroup?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
                MouseNormal()
                Exit Sub
            End If
            For Each deletedId As Integer In lProjIds
                DeleteProjectGroup(deletedId)
            Next
            RefreshE2()
            MsgBox(lProjIds.Count & " deleted", MsgBoxStyle.Information, "Delete end")
            MouseNormal()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

End Class
