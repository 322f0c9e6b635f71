''' <summary>
''' Shows the VB compiler errors recorded for one project in a list view. The constructor stores the
''' project id and name, which the Load handler uses for the window title before calling LoadErrors.
''' LoadErrors queries that project's error rows and adds one item per row: error number, text, file
''' name, line number and line text as columns, with the row's Id kept in the item's Tag. It then
''' applies colors and column sorting and shows the loaded count through Status, which calls
''' DoEvents so the label repaints at once; any exception goes to HandleException.
''' </summary>
Public Class frmVBErrorsForProject

    Private projectId As Integer
    Private projectName As String

    Public Sub New(ByVal projectId As Integer, ByVal projectName As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.projectId = projectId
        Me.projectName = projectName

    End Sub

    Private Sub frmVBErrorsForProject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "VB Compiler Errors for Project Id " & projectId & " - " & projectName
        LoadErrors()
    End Sub

    Private Sub LoadErrors()
        Try
            Dim sql As String = "select errornumber, errortext, filename, linenbr, linetext, Id " & _
                "from vbcompilererror c with (nolock) where projectid = " & projectId

            Me.lvErrors.Items.Clear()
            Dim cnt As Integer = 0
            For Each dr As DataRow In ModDatabaseCommon.ExecSqlReturnDataRows(sql)
                Dim item As ListViewItem = New ListViewItem(CStr(dr(0)))
                item.SubItems.Add(CStr(dr(1)))
                item.SubItems.Add(CStr(dr(2)))
                item.SubItems.Add(CStr(dr(3)))
                item.SubItems.Add(CStr(dr(4)))
                item.Tag = CInt(dr(5))
                Me.lvErrors.Items.Add(item)
                cnt += 1
            Next

            Me.lvErrors.SetColors()
            Me.lvErrors.EnableColumnSorting()
            Status(CStr(Me.lvErrors.Items.Count) & " VB Compiler Errors Loaded. ")
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub Status(ByVal msg As String)
        lblStatus.Text = msg
        Application.DoEvents()
    End Sub

End Class
