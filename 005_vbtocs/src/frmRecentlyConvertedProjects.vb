''' <summary>
''' Lists previously converted projects from a query and lets the user open any one of them in a
''' results window. The first Activated event fills the list once, guarded by the initializing flag.
''' Both a double-click and the context menu item call OpenValidation. It reads the project id
''' stored in the selected item's Tag and shows the conversion results form with its Notes view.
''' </summary>
Public Class frmRecentlyConvertedProjects
    Dim initializing As Boolean = True
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus, so this flag limits the list load to
        ' the first activation.
        If Not initializing Then Return
        initializing = False
        Try
            Application.DoEvents()

            'Initialization code goes here
            ProjectHelpers.ShowWaitCursor()

            ProjectList.Items.Clear()
            Dim i As Integer = 0

            ' Each row is read by position: id, path, last conversion date, then last version.
            For Each dr As System.Data.DataRow In SqlQueries.GetRowsByOptionalParent(-1)
                Dim projid As Integer = dr(0)
                Dim path As String = dr(1)

                ' A null date becomes Date.MaxValue as a marker, which the check below turns back
                ' into an empty date column.
                Dim dtmLastconverted As Date = IIf(IsDBNull(dr(2)), Date.MaxValue, dr(2))
                Dim strLastconvertedVersion As String = IIf(IsDBNull(dr(3)), String.Empty, dr(3))

                Dim lvi As New ListViewItem(path)
                lvi.SubItems.Add(strLastconvertedVersion)
                If dtmLastconverted = Date.MaxValue Then
                    lvi.SubItems.Add(String.Empty)
                Else
                    lvi.SubItems.Add(dtmLastconverted.ToString)
                End If

                ' The project id is kept in Tag so OpenValidation can read it back from the
                ' selected item.
                lvi.Tag = projid
                ProjectList.Items.Add(lvi)
                i += 1
            Next

            StatusLabel.Text = i & " vb6 projects convertd and presented in Conversion results window"
            ProjectList.SetColors()
            ProjectList.EnableColumnSorting()
            ProjectHelpers.ShowDefaultCursor()
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub

    Private Sub frmRecentlyConvertedProjects_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectList.DoubleClick
        OpenValidation()
    End Sub

    'Click event from the context menu.
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenMenuItem.Click
        OpenValidation()
    End Sub

    Private Sub OpenValidation()
        Try
            Dim item As ListViewItem = ProjectList.SelectedItem()
            If item Is Nothing Then Return
            Dim prjkey As Integer = item.Tag
            ' An id of zero opens nothing; an unset Tag also converts to zero here.
            If prjkey = 0 Then Return
            Dim f As New frmProjectConversionResults(prjkey, VsToolHelpers.VisualStudioVersionEnum.Undetermined, InitialView.Notes)
            f.Show()
            ProjectHelpers.ShowDefaultCursor()
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub

End Class
