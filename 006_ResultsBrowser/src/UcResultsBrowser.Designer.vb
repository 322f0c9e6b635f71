<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcResultsBrowser
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chCsLinesInError As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvCategory As ReportListView.ReportListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblSmallChart1 As System.Windows.Forms.Label
    Friend WithEvents lblSmallChart2 As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBigChart As System.Windows.Forms.Panel
    Friend WithEvents pnlSmallCharts As System.Windows.Forms.Panel
    Friend WithEvents pnlSmallChart2 As System.Windows.Forms.Panel
    Friend WithEvents splSmallCharts As System.Windows.Forms.Splitter
    Friend WithEvents pnlSmallChart1 As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents splMainHorizontal As System.Windows.Forms.Splitter
    Friend WithEvents lblBigChart As System.Windows.Forms.Label
    Friend WithEvents lvDetails As ReportListView.ReportListView
    Friend WithEvents splDetails As System.Windows.Forms.Splitter
    Friend WithEvents splSmallBigCharts As System.Windows.Forms.Splitter

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.pnlBigChart = New System.Windows.Forms.Panel
        Me.lblBigChart = New System.Windows.Forms.Label
        Me.splSmallBigCharts = New System.Windows.Forms.Splitter
        Me.pnlSmallCharts = New System.Windows.Forms.Panel
        Me.pnlSmallChart2 = New System.Windows.Forms.Panel
        Me.lblSmallChart2 = New System.Windows.Forms.Label
        Me.splSmallCharts = New System.Windows.Forms.Splitter
        Me.pnlSmallChart1 = New System.Windows.Forms.Panel
        Me.lblSmallChart1 = New System.Windows.Forms.Label
        Me.splMainHorizontal = New System.Windows.Forms.Splitter
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.lvDetails = New ReportListView.ReportListView
        Me.splDetails = New System.Windows.Forms.Splitter
        Me.lvCategory = New ReportListView.ReportListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.chCsLinesInError = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.pnlTop.SuspendLayout()
        Me.pnlBigChart.SuspendLayout()
        Me.pnlSmallCharts.SuspendLayout()
        Me.pnlSmallChart2.SuspendLayout()
        Me.pnlSmallChart1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.pnlBigChart)
        Me.pnlTop.Controls.Add(Me.splSmallBigCharts)
        Me.pnlTop.Controls.Add(Me.pnlSmallCharts)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(608, 204)
        Me.pnlTop.TabIndex = 0
        '
        'pnlBigChart
        '
        Me.pnlBigChart.Controls.Add(Me.lblBigChart)
        Me.pnlBigChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBigChart.Location = New System.Drawing.Point(197, 0)
        Me.pnlBigChart.Name = "pnlBigChart"
        Me.pnlBigChart.Size = New System.Drawing.Size(411, 204)
        Me.pnlBigChart.TabIndex = 2
        '
        'lblBigChart
        '
        Me.lblBigChart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBigChart.BackColor = System.Drawing.Color.GhostWhite
        Me.lblBigChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBigChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBigChart.Location = New System.Drawing.Point(0, 0)
        Me.lblBigChart.Name = "lblBigChart"
        Me.lblBigChart.Size = New System.Drawing.Size(411, 20)
        Me.lblBigChart.TabIndex = 3
        Me.lblBigChart.Text = "Big Chart"
        Me.lblBigChart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'splSmallBigCharts
        '
        Me.splSmallBigCharts.Location = New System.Drawing.Point(192, 0)
        Me.splSmallBigCharts.Name = "splSmallBigCharts"
        Me.splSmallBigCharts.Size = New System.Drawing.Size(5, 204)
        Me.splSmallBigCharts.TabIndex = 1
        Me.splSmallBigCharts.TabStop = False
        '
        'pnlSmallCharts
        '
        Me.pnlSmallCharts.Controls.Add(Me.pnlSmallChart2)
        Me.pnlSmallCharts.Controls.Add(Me.splSmallCharts)
        Me.pnlSmallCharts.Controls.Add(Me.pnlSmallChart1)
        Me.pnlSmallCharts.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSmallCharts.Location = New System.Drawing.Point(0, 0)
        Me.pnlSmallCharts.Name = "pnlSmallCharts"
        Me.pnlSmallCharts.Size = New System.Drawing.Size(192, 204)
        Me.pnlSmallCharts.TabIndex = 0
        '
        'pnlSmallChart2
        '
        Me.pnlSmallChart2.BackColor = System.Drawing.Color.Transparent
        Me.pnlSmallChart2.Controls.Add(Me.lblSmallChart2)
        Me.pnlSmallChart2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSmallChart2.Location = New System.Drawing.Point(0, 109)
        Me.pnlSmallChart2.Name = "pnlSmallChart2"
        Me.pnlSmallChart2.Size = New System.Drawing.Size(192, 95)
        Me.pnlSmallChart2.TabIndex = 2
        '
        'lblSmallChart2
        '
        Me.lblSmallChart2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSmallChart2.BackColor = System.Drawing.Color.Transparent
        Me.lblSmallChart2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSmallChart2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSmallChart2.Location = New System.Drawing.Point(0, 0)
        Me.lblSmallChart2.Name = "lblSmallChart2"
        Me.lblSmallChart2.Size = New System.Drawing.Size(192, 16)
        Me.lblSmallChart2.TabIndex = 4
        Me.lblSmallChart2.Text = "Small Chart 2"
        Me.lblSmallChart2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'splSmallCharts
        '
        Me.splSmallCharts.Dock = System.Windows.Forms.DockStyle.Top
        Me.splSmallCharts.Location = New System.Drawing.Point(0, 104)
        Me.splSmallCharts.Name = "splSmallCharts"
        Me.splSmallCharts.Size = New System.Drawing.Size(192, 5)
        Me.splSmallCharts.TabIndex = 1
        Me.splSmallCharts.TabStop = False
        '
        'pnlSmallChart1
        '
        Me.pnlSmallChart1.BackColor = System.Drawing.Color.Transparent
        Me.pnlSmallChart1.Controls.Add(Me.lblSmallChart1)
        Me.pnlSmallChart1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSmallChart1.Location = New System.Drawing.Point(0, 0)
        Me.pnlSmallChart1.Name = "pnlSmallChart1"
        Me.pnlSmallChart1.Size = New System.Drawing.Size(192, 104)
        Me.pnlSmallChart1.TabIndex = 0
        '
        'lblSmallChart1
        '
        Me.lblSmallChart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSmallChart1.BackColor = System.Drawing.Color.Transparent
        Me.lblSmallChart1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSmallChart1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSmallChart1.Location = New System.Drawing.Point(0, 0)
        Me.lblSmallChart1.Name = "lblSmallChart1"
        Me.lblSmallChart1.Size = New System.Drawing.Size(192, 16)
        Me.lblSmallChart1.TabIndex = 2
        Me.lblSmallChart1.Text = "Small Chart 1"
        Me.lblSmallChart1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'splMainHorizontal
        '
        Me.splMainHorizontal.Dock = System.Windows.Forms.DockStyle.Top
        Me.splMainHorizontal.Location = New System.Drawing.Point(0, 204)
        Me.splMainHorizontal.Name = "splMainHorizontal"
        Me.splMainHorizontal.Size = New System.Drawing.Size(608, 5)
        Me.splMainHorizontal.TabIndex = 1
        Me.splMainHorizontal.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.lvDetails)
        Me.pnlBottom.Controls.Add(Me.splDetails)
        Me.pnlBottom.Controls.Add(Me.lvCategory)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 209)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(608, 171)
        Me.pnlBottom.TabIndex = 2
        '
        'lvDetails
        '
        Me.lvDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvDetails.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvDetails.FullRowSelect = True
        Me.lvDetails.GridLines = True
        Me.lvDetails.HideSelection = False
        Me.lvDetails.Location = New System.Drawing.Point(181, 0)
        Me.lvDetails.MultiSelect = False
        Me.lvDetails.Name = "lvDetails"
        Me.lvDetails.OddColor = System.Drawing.Color.White
        Me.lvDetails.Size = New System.Drawing.Size(427, 171)
        Me.lvDetails.TabIndex = 71
        Me.lvDetails.UseCompatibleStateImageBehavior = False
        Me.lvDetails.View = System.Windows.Forms.View.Details
        '
        'splDetails
        '
        Me.splDetails.Location = New System.Drawing.Point(176, 0)
        Me.splDetails.Name = "splDetails"
        Me.splDetails.Size = New System.Drawing.Size(5, 171)
        Me.splDetails.TabIndex = 70
        Me.splDetails.TabStop = False
        '
        'lvCategory
        '
        Me.lvCategory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvCategory.Dock = System.Windows.Forms.DockStyle.Left
        Me.lvCategory.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvCategory.FullRowSelect = True
        Me.lvCategory.GridLines = True
        Me.lvCategory.HideSelection = False
        Me.lvCategory.Location = New System.Drawing.Point(0, 0)
        Me.lvCategory.MultiSelect = False
        Me.lvCategory.Name = "lvCategory"
        Me.lvCategory.OddColor = System.Drawing.Color.White
        Me.lvCategory.Size = New System.Drawing.Size(176, 171)
        Me.lvCategory.TabIndex = 69
        Me.lvCategory.UseCompatibleStateImageBehavior = False
        Me.lvCategory.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Severity"
        Me.ColumnHeader1.Width = 75
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Problems"
        Me.ColumnHeader2.Width = 74
        '
        'chCsLinesInError
        '
        Me.chCsLinesInError.Text = "Severity"
        Me.chCsLinesInError.Width = 93
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Problems"
        Me.ColumnHeader6.Width = 74
        '
        'UcResultsBrowser
        '
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.splMainHorizontal)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "UcResultsBrowser"
        Me.Size = New System.Drawing.Size(608, 380)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBigChart.ResumeLayout(False)
        Me.pnlSmallCharts.ResumeLayout(False)
        Me.pnlSmallChart2.ResumeLayout(False)
        Me.pnlSmallChart1.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
