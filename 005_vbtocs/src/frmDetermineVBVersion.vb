'namespace vbtocs
''' <summary>
''' Callers fill ProjectGroupIds and the Old counts before showing the form, then read
''' ScanPerformed and the New counts afterwards.
''' </summary>
Public Class frmDetermineVBVersion
    ''' <summary>
    ''' Set to True once a scan started by the Scan button returns, and set to False by the Cancel
    ''' button.
    ''' </summary>
    Public ScanPerformed As Boolean
    Public ProjectGroupIds As New List(Of Integer)

    ''' <summary>
    ''' Loaded into column 1 of the list on load. Rows 0 to 4 hold 2003 to 2012, row 5 holds
    ''' Undetermined and row 6 holds 2013, so 2013 comes after Undetermined.
    ''' </summary>
    Public Old2003 As Integer = 0
    Public Old2005 As Integer = 0
    Public Old2008 As Integer = 0
    Public Old2010 As Integer = 0
    Public Old2012 As Integer = 0
    Public Old2013 As Integer = 0
    Public OldUndetermined As Integer = 0
    ''' <summary>
    ''' Cleared at the start of every scan, so a second scan replaces the tallies instead of adding
    ''' to them.
    ''' </summary>
    Public New2003 As Integer = 0
    Public New2005 As Integer = 0
    Public New2008 As Integer = 0
    Public New2010 As Integer = 0
    Public New2012 As Integer = 0
    Public New2013 As Integer = 0
    Public NewUndetermined As Integer = 0
    ''' <summary>
    ''' Set by the Cancel button and read once per project, after DoEvents has let that click run.
    ''' </summary>
    Private Cancelled As Boolean

    Private Sub frmDetermineVBVersion_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Assigning an Integer to Text relies on VB's implicit conversion to a string.
        Me.LvVersions.Items(0).SubItems(1).Text = Old2003
        Me.LvVersions.Items(1).SubItems(1).Text = Old2005
        Me.LvVersions.Items(2).SubItems(1).Text = Old2008
        Me.LvVersions.Items(3).SubItems(1).Text = Old2010
        Me.LvVersions.Items(4).SubItems(1).Text = Old2012
        Me.LvVersions.Items(5).SubItems(1).Text = OldUndetermined
        Me.LvVersions.Items(6).SubItems(1).Text = Old2013
    End Sub

    Private Sub Scan()
        Me.New2003 = 0
        Me.New2005 = 0
        Me.New2008 = 0
        Me.New2010 = 0
        Me.New2012 = 0
        Me.New2013 = 0
        Me.NewUndetermined = 0
        Me.LvVersions.Items(0).SubItems(2).Text = Me.New2003
        Me.LvVersions.Items(1).SubItems(2).Text = Me.New2005
        Me.LvVersions.Items(2).SubItems(2).Text = Me.New2008
        Me.LvVersions.Items(3).SubItems(2).Text = Me.New2010
        Me.LvVersions.Items(4).SubItems(2).Text = Me.New2012
        Me.LvVersions.Items(5).SubItems(2).Text = Me.NewUndetermined
        Me.LvVersions.Items(6).SubItems(2).Text = Me.New2013
        Me.ProgressBar1.Minimum = 0
        ' One progress step per project. With an empty list the loop never runs and every New
        ' count stays zero.
        Me.ProgressBar1.Maximum = Me.ProjectGroupIds.Count
        Me.ProgressBar1.Value = 0

        'Cycle through the list of projects and change the 
        For Each projectGroupId As Integer In Me.ProjectGroupIds
            ' The stored VSVersion value is compared with the version detected from the project's
            ' Name, and the row is written back only when the two differ.
            Dim data As Hashtable = ModOleDb.GetRow("Project", projectGroupId)
            Dim version As String = data("Name")
            Dim oldEnum As VisualStudioVersionEnum = VisualStudioVersionFromString(data("VSVersion"))
            Dim newEnum As VisualStudioVersionEnum = ProjectFileVersion(version)
            If oldEnum <> newEnum Then
                UpdateProjectVisualStudioVersion(projectGroupId, newEnum)
            End If

            ' Each project adds to exactly one counter if its detected value matches one of these
            ' seven cases. For example, if two of three projects are detected as VS2010, row 3,
            ' column 2 ends at 2.
            Select Case newEnum
                Case VisualStudioVersionEnum.VS2003
                    Me.New2003 += 1
                    Me.LvVersions.Items(0).SubItems(2).Text = Me.New2003
                Case VisualStudioVersionEnum.VS2005
                    Me.New2005 += 1
                    Me.LvVersions.Items(1).SubItems(2).Text = Me.New2005
                Case VisualStudioVersionEnum.VS2008
                    Me.New2008 += 1
                    Me.LvVersions.Items(2).SubItems(2).Text = Me.New2008
                Case VisualStudioVersionEnum.VS2010
                    Me.New2010 += 1
                    Me.LvVersions.Items(3).SubItems(2).Text = Me.New2010
                Case VisualStudioVersionEnum.VS2012
                    Me.New2012 += 1
                    Me.LvVersions.Items(4).SubItems(2).Text = Me.New2012
                Case VisualStudioVersionEnum.VS2013
                    Me.New2013 += 1
                    Me.LvVersions.Items(6).SubItems(2).Text = Me.New2013
                Case VisualStudioVersionEnum.Undetermined
                    Me.NewUndetermined += 1
                    Me.LvVersions.Items(5).SubItems(2).Text = Me.NewUndetermined
            End Select
            ' Processes pending UI events so the list repaints and a Cancel click can take effect
            ' before the next project.
            Application.DoEvents()
            ' Cancel, clicked in between, ends the scan here.
            If Me.Cancelled Then Exit Sub
            ' This comes after the cancel check, so a project tallied just before cancelling does
            ' not advance the bar.
            Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
        Next
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Cancelled = True
        Me.ScanPerformed = False
        Me.Close()
    End Sub

    Private Sub btnScan_Click(sender As Object, e As EventArgs) Handles btnScan.Click
        ' Disabled because DoEvents inside Scan could otherwise let a second click start a nested
        ' scan.
        Me.btnScan.Enabled = False
        Try
            Me.Scan()
        Finally
            Me.btnScan.Enabled = True
        End Try
        Me.ScanPerformed = True
    End Sub

    Private Sub lvVersions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LvVersions.SelectedIndexChanged

    End Sub
End Class
