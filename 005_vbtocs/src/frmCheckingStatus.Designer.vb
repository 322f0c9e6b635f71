Partial Class frmCheckingStatus
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckingStatus))
		Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {CStr(bwCT), bwZu}, 29, System.Drawing.SystemColors.WindowText, System.Drawing.Color.Empty, Nothing)
		Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {CStr(bwCZ), bwZu}, 27)
		Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {CStr(bwDb), bwZu}, 28)
		Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {CStr(bwDj), bwZu}, 33)
		Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {CStr(bwCj), bwZu}, 23, System.Drawing.Color.Empty, System.Drawing.Color.GhostWhite, New System.Drawing.Font(CStr(bwAs), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
		Me.cboAfterChecking = New System.Windows.Forms.ComboBox
		Me.btnConvert = New System.Windows.Forms.Button
		Me.btnViewProblems = New System.Windows.Forms.Button
		Me.pbStatus = New System.Windows.Forms.ProgressBar
		Me.pnlResults = New System.Windows.Forms.Panel
		Me.flpLinks = New System.Windows.Forms.FlowLayoutPanel
		Me.llPrintableReport = New System.Windows.Forms.LinkLabel
		Me.llProjectSeverityOptions = New System.Windows.Forms.LinkLabel
		Me.llRecheck = New System.Windows.Forms.LinkLabel
		Me.lblCheckPicture = New System.Windows.Forms.Label
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.lblWarningPicture = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.lblMessage = New System.Windows.Forms.Label
		Me.pnlChecking = New System.Windows.Forms.Panel
		Me.lblEstimatedTimeLeft = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblLines = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.lvSeverity = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.pnlHeader = New System.Windows.Forms.Panel
		Me.pbHeader = New System.Windows.Forms.PictureBox
		Me.lblHeader = New System.Windows.Forms.Label
		Me.ilBig = New System.Windows.Forms.ImageList(Me.components)
		Me.ilLinks = New System.Windows.Forms.ImageList(Me.components)
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.sbStatus = New System.Windows.Forms.StatusBar
		Me.sbpStatus = New System.Windows.Forms.StatusBarPanel
		Me.sbpTime = New System.Windows.Forms.StatusBarPanel
		Me.tlpHeader = New System.Windows.Forms.TableLayoutPanel
		Me.pnlResults.SuspendLayout()
		Me.flpLinks.SuspendLayout()
		Me.pnlChecking.SuspendLayout()
		Me.FlowLayoutPanel1.SuspendLayout()
		Me.pnlHeader.SuspendLayout()
		CType(Me.pbHeader, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sbpTime, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tlpHeader.SuspendLayout()
		Me.SuspendLayout()
		'
		'cboAfterChecking
		'
		Me.cboAfterChecking.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAfterChecking.Font = New System.Drawing.Font(CStr(bwAs), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboAfterChecking.Items.AddRange(New Object() {CStr(bwBl), bwAW, CStr(bwCf), CStr(bwCL)})
		Me.cboAfterChecking.Location = New System.Drawing.Point(244, 348)
		Me.cboAfterChecking.Name = CStr(bwBs)
		Me.cboAfterChecking.Size = New System.Drawing.Size(301, 21)
		Me.cboAfterChecking.TabIndex = 56
		Me.cboAfterChecking.Visible = False
		'
		'btnConvert
		'
		Me.btnConvert.BackColor = System.Drawing.SystemColors.Control
		Me.btnConvert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnConvert.ImageIndex = 0
		Me.btnConvert.Location = New System.Drawing.Point(244, 231)
		Me.btnConvert.Margin = New System.Windows.Forms.Padding(0, 5, 5, 0)
		Me.btnConvert.Name = CStr(bwDS)
		Me.btnConvert.Size = New System.Drawing.Size(301, 32)
		Me.btnConvert.TabIndex = 9
		Me.btnConvert.Text = CStr(bwDE)
		Me.btnConvert.UseVisualStyleBackColor = False
		'
		'btnViewProblems
		'
		Me.btnViewProblems.BackColor = System.Drawing.SystemColors.Control
		Me.btnViewProblems.Font = New System.Drawing.Font(CStr(bwAs), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnViewProblems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnViewProblems.ImageIndex = 9
		Me.btnViewProblems.Location = New System.Drawing.Point(244, 188)
		Me.btnViewProblems.Margin = New System.Windows.Forms.Padding(0, 5, 5, 5)
		Me.btnViewProblems.Name = CStr(bwDm)
		Me.btnViewProblems.Size = New System.Drawing.Size(301, 32)
		Me.btnViewProblems.TabIndex = 3
		Me.btnViewProblems.Text = CStr(bwEn)
		Me.btnViewProblems.UseVisualStyleBackColor = False
		'
		'pbStatus
		'
		Me.pbStatus.Location = New System.Drawing.Point(244, 278)
		Me.pbStatus.Name = CStr(bwCv)
		Me.pbStatus.Size = New System.Drawing.Size(301, 24)
		Me.pbStatus.TabIndex = 41
		'
		'pnlResults
		'
		Me.pnlResults.BackColor = System.Drawing.Color.GhostWhite
		Me.pnlResults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlResults.Controls.Add(Me.flpLinks)
		Me.pnlResults.Controls.Add(Me.lblCheckPicture)
		Me.pnlResults.Controls.Add(Me.lblWarningPicture)
		Me.pnlResults.Controls.Add(Me.Label16)
		Me.pnlResults.Controls.Add(Me.lblMessage)
		Me.pnlResults.Location = New System.Drawing.Point(762, 221)
		Me.pnlResults.Name = CStr(bwRw)
		Me.pnlResults.Size = New System.Drawing.Size(226, 296)
		Me.pnlResults.TabIndex = 55
		Me.pnlResults.Visible = False
		'
		'flpLinks
		'
		Me.flpLinks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.flpLinks.Controls.Add(Me.llPrintableReport)
		Me.flpLinks.Controls.Add(Me.llProjectSeverityOptions)
		Me.flpLinks.Controls.Add(Me.llRecheck)
		Me.flpLinks.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
		Me.flpLinks.Location = New System.Drawing.Point(12, 163)
		Me.flpLinks.Margin = New System.Windows.Forms.Padding(0)
		Me.flpLinks.Name = CStr(bwEr)
		Me.flpLinks.Size = New System.Drawing.Size(208, 73)
		Me.flpLinks.TabIndex = 62
		'
		'llPrintableReport
		'
		Me.llPrintableReport.AutoSize = True
		Me.llPrintableReport.Location = New System.Drawing.Point(0, 3)
		Me.llPrintableReport.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.llPrintableReport.Name = CStr(bwCK)
		Me.llPrintableReport.Size = New System.Drawing.Size(87, 13)
		Me.llPrintableReport.TabIndex = 57
		Me.llPrintableReport.TabStop = True
		Me.llPrintableReport.Text = CStr(bwEK)
		'
		'llProjectSeverityOptions
		'
		Me.llProjectSeverityOptions.AutoSize = True
		Me.llProjectSeverityOptions.Location = New System.Drawing.Point(0, 22)
		Me.llProjectSeverityOptions.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.llProjectSeverityOptions.Name = CStr(bwCi)
		Me.llProjectSeverityOptions.Size = New System.Drawing.Size(185, 13)
		Me.llProjectSeverityOptions.TabIndex = 58
		Me.llProjectSeverityOptions.TabStop = True
		Me.llProjectSeverityOptions.Text = CStr(bwDq)
		'
		'llRecheck
		'
		Me.llRecheck.AutoSize = True
		Me.llRecheck.Location = New System.Drawing.Point(0, 41)
		Me.llRecheck.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.llRecheck.Name = CStr(bwEt)
		Me.llRecheck.Size = New System.Drawing.Size(120, 13)
		Me.llRecheck.TabIndex = 59
		Me.llRecheck.TabStop = True
		Me.llRecheck.Text = CStr(bwEj)
		'
		'lblCheckPicture
		'
		Me.lblCheckPicture.ImageIndex = 5
		Me.lblCheckPicture.ImageList = Me.ImageList1
		Me.lblCheckPicture.Location = New System.Drawing.Point(3, 46)
		Me.lblCheckPicture.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblCheckPicture.Name = CStr(bwCn)
		Me.lblCheckPicture.Size = New System.Drawing.Size(36, 26)
		Me.lblCheckPicture.TabIndex = 61
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject(CStr(bwwo)), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1.Images.SetKeyName(0, String.Empty)
		Me.ImageList1.Images.SetKeyName(1, String.Empty)
		Me.ImageList1.Images.SetKeyName(2, String.Empty)
		Me.ImageList1.Images.SetKeyName(3, String.Empty)
		Me.ImageList1.Images.SetKeyName(4, String.Empty)
		Me.ImageList1.Images.SetKeyName(5, String.Empty)
		'
		'lblWarningPicture
		'
		Me.lblWarningPicture.Image = CType(ImageResources.GetWarningImage(), System.Drawing.Image)
		Me.lblWarningPicture.Location = New System.Drawing.Point(5, 14)
		Me.lblWarningPicture.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblWarningPicture.Name = CStr(bwFa)
		Me.lblWarningPicture.Size = New System.Drawing.Size(36, 26)
		Me.lblWarningPicture.TabIndex = 60
		'
		'Label16
		'
		Me.Label16.Location = New System.Drawing.Point(13, 80)
		Me.Label16.Name = CStr(bwFb)
		Me.Label16.Size = New System.Drawing.Size(16, 16)
		Me.Label16.TabIndex = 7
		'
		'lblMessage
		'
		Me.lblMessage.Font = New System.Drawing.Font(CStr(bwAs), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMessage.Location = New System.Drawing.Point(40, 14)
		Me.lblMessage.Name = CStr(bwFc)
		Me.lblMessage.Size = New System.Drawing.Size(150, 115)
		Me.lblMessage.TabIndex = 0
		Me.lblMessage.Text = CStr(bwFd)
		'
		'pnlChecking
		'
		Me.pnlChecking.BackColor = System.Drawing.Color.GhostWhite
		Me.pnlChecking.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlChecking.Controls.Add(Me.lblEstimatedTimeLeft)
		Me.pnlChecking.Controls.Add(Me.Label9)
		Me.pnlChecking.Controls.Add(Me.Label4)
		Me.pnlChecking.Controls.Add(Me.FlowLayoutPanel1)
		Me.pnlChecking.Controls.Add(Me.Label5)
		Me.pnlChecking.Location = New System.Drawing.Point(0, 43)
		Me.pnlChecking.Name = CStr(bwFe)
		Me.pnlChecking.Size = New System.Drawing.Size(227, 269)
		Me.pnlChecking.TabIndex = 47
		'
		'lblEstimatedTimeLeft
		'
		Me.lblEstimatedTimeLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblEstimatedTimeLeft.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblEstimatedTimeLeft.Location = New System.Drawing.Point(38, 237)
		Me.lblEstimatedTimeLeft.Name = CStr(bwDI)
		Me.lblEstimatedTimeLeft.Size = New System.Drawing.Size(112, 16)
		Me.lblEstimatedTimeLeft.TabIndex = 48
		Me.lblEstimatedTimeLeft.Text = CStr(bwEE)
		'
		'Label9
		'
		Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label9.Location = New System.Drawing.Point(38, 222)
		Me.Label9.Name = CStr(bwDy)
		Me.Label9.Size = New System.Drawing.Size(112, 23)
		Me.Label9.TabIndex = 47
		Me.Label9.Text = CStr(bwDV)
		'
		'Label4
		'
		Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label4.Image = CType(resources.GetObject(CStr(bwCX)), System.Drawing.Image)
		Me.Label4.Location = New System.Drawing.Point(7, 223)
		Me.Label4.Name = CStr(bwDP)
		Me.Label4.Size = New System.Drawing.Size(24, 25)
		Me.Label4.TabIndex = 46
		'
		'FlowLayoutPanel1
		'
		Me.FlowLayoutPanel1.Controls.Add(Me.Label2)
		Me.FlowLayoutPanel1.Controls.Add(Me.lblLines)
		Me.FlowLayoutPanel1.Location = New System.Drawing.Point(7, 62)
		Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
		Me.FlowLayoutPanel1.Name = CStr(bwCq)
		Me.FlowLayoutPanel1.Size = New System.Drawing.Size(181, 30)
		Me.FlowLayoutPanel1.TabIndex = 45
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(0, 0)
		Me.Label2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
		Me.Label2.Name = CStr(bwKO)
		Me.Label2.Size = New System.Drawing.Size(75, 13)
		Me.Label2.TabIndex = 43
		Me.Label2.Text = CStr(bwDF)
		'
		'lblLines
		'
		Me.lblLines.AutoSize = True
		Me.lblLines.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblLines.Location = New System.Drawing.Point(81, 0)
		Me.lblLines.Name = CStr(bwFf)
		Me.lblLines.Size = New System.Drawing.Size(13, 13)
		Me.lblLines.TabIndex = 44
		Me.lblLines.Text = bwZu
		'
		'Label5
		'
		Me.Label5.ImageAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label5.Location = New System.Drawing.Point(7, 11)
		Me.Label5.Name = CStr(bwKN)
		Me.Label5.Size = New System.Drawing.Size(181, 43)
		Me.Label5.TabIndex = 0
		Me.Label5.Text = CStr(bwzk)
		'
		'lvSeverity
		'
		Me.lvSeverity.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
		Me.lvSeverity.GridLines = True
		Me.lvSeverity.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5})
		Me.lvSeverity.Location = New System.Drawing.Point(227, 43)
		Me.lvSeverity.Name = CStr(bwFv)
		Me.lvSeverity.Size = New System.Drawing.Size(334, 123)
		Me.lvSeverity.TabIndex = 39
		Me.lvSeverity.UseCompatibleStateImageBehavior = False
		Me.lvSeverity.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = CStr(bwCs)
		Me.ColumnHeader1.Width = 309
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = CStr(bwIG)
		'
		'pnlHeader
		'
		Me.pnlHeader.BackColor = System.Drawing.Color.White
		Me.pnlHeader.Controls.Add(Me.tlpHeader)
		Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
		Me.pnlHeader.Name = CStr(bwCM)
		Me.pnlHeader.Size = New System.Drawing.Size(1043, 42)
		Me.pnlHeader.TabIndex = 0
		'
		'pbHeader
		'
		Me.pbHeader.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pbHeader.Image = CType(resources.GetObject(CStr(bwHX)), System.Drawing.Image)
		Me.pbHeader.Location = New System.Drawing.Point(3, 3)
		Me.pbHeader.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
		Me.pbHeader.Name = CStr(bwHI)
		Me.pbHeader.Size = New System.Drawing.Size(31, 29)
		Me.pbHeader.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
		Me.pbHeader.TabIndex = 1
		Me.pbHeader.TabStop = False
		'
		'lblHeader
		'
		Me.lblHeader.AutoSize = True
		Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Left
		Me.lblHeader.Font = New System.Drawing.Font(CStr(bwAs), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHeader.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblHeader.Location = New System.Drawing.Point(34, 0)
		Me.lblHeader.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
		Me.lblHeader.Name = CStr(bwzD)
		Me.lblHeader.Size = New System.Drawing.Size(255, 35)
		Me.lblHeader.TabIndex = 0
		Me.lblHeader.Text = CStr(bwBp)
		Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ilBig
		'
		Me.ilBig.ImageStream = CType(resources.GetObject(CStr(bwwp)), System.Windows.Forms.ImageListStreamer)
		Me.ilBig.TransparentColor = System.Drawing.Color.Transparent
		Me.ilBig.Images.SetKeyName(0, String.Empty)
		Me.ilBig.Images.SetKeyName(1, String.Empty)
		Me.ilBig.Images.SetKeyName(2, String.Empty)
		Me.ilBig.Images.SetKeyName(3, String.Empty)
		Me.ilBig.Images.SetKeyName(4, String.Empty)
		Me.ilBig.Images.SetKeyName(5, String.Empty)
		Me.ilBig.Images.SetKeyName(6, String.Empty)
		Me.ilBig.Images.SetKeyName(7, String.Empty)
		Me.ilBig.Images.SetKeyName(8, String.Empty)
		Me.ilBig.Images.SetKeyName(9, String.Empty)
		Me.ilBig.Images.SetKeyName(10, String.Empty)
		Me.ilBig.Images.SetKeyName(11, String.Empty)
		Me.ilBig.Images.SetKeyName(12, String.Empty)
		Me.ilBig.Images.SetKeyName(13, String.Empty)
		Me.ilBig.Images.SetKeyName(14, String.Empty)
		Me.ilBig.Images.SetKeyName(15, String.Empty)
		Me.ilBig.Images.SetKeyName(16, String.Empty)
		Me.ilBig.Images.SetKeyName(17, String.Empty)
		Me.ilBig.Images.SetKeyName(18, String.Empty)
		Me.ilBig.Images.SetKeyName(19, String.Empty)
		Me.ilBig.Images.SetKeyName(20, String.Empty)
		Me.ilBig.Images.SetKeyName(21, String.Empty)
		Me.ilBig.Images.SetKeyName(22, String.Empty)
		Me.ilBig.Images.SetKeyName(23, String.Empty)
		Me.ilBig.Images.SetKeyName(24, String.Empty)
		Me.ilBig.Images.SetKeyName(25, String.Empty)
		Me.ilBig.Images.SetKeyName(26, String.Empty)
		Me.ilBig.Images.SetKeyName(27, String.Empty)
		Me.ilBig.Images.SetKeyName(28, String.Empty)
		Me.ilBig.Images.SetKeyName(29, String.Empty)
		Me.ilBig.Images.SetKeyName(30, String.Empty)
		Me.ilBig.Images.SetKeyName(31, String.Empty)
		Me.ilBig.Images.SetKeyName(32, String.Empty)
		'
		'ilLinks
		'
		Me.ilLinks.ImageStream = CType(resources.GetObject(CStr(bwwH)), System.Windows.Forms.ImageListStreamer)
		Me.ilLinks.TransparentColor = System.Drawing.Color.Transparent
		Me.ilLinks.Images.SetKeyName(0, String.Empty)
		Me.ilLinks.Images.SetKeyName(1, String.Empty)
		Me.ilLinks.Images.SetKeyName(2, String.Empty)
		Me.ilLinks.Images.SetKeyName(3, String.Empty)
		Me.ilLinks.Images.SetKeyName(4, String.Empty)
		Me.ilLinks.Images.SetKeyName(5, String.Empty)
		Me.ilLinks.Images.SetKeyName(6, String.Empty)
		Me.ilLinks.Images.SetKeyName(7, String.Empty)
		Me.ilLinks.Images.SetKeyName(8, String.Empty)
		Me.ilLinks.Images.SetKeyName(9, String.Empty)
		Me.ilLinks.Images.SetKeyName(10, String.Empty)
		Me.ilLinks.Images.SetKeyName(11, String.Empty)
		Me.ilLinks.Images.SetKeyName(12, String.Empty)
		Me.ilLinks.Images.SetKeyName(13, String.Empty)
		Me.ilLinks.Images.SetKeyName(14, String.Empty)
		Me.ilLinks.Images.SetKeyName(15, String.Empty)
		Me.ilLinks.Images.SetKeyName(16, String.Empty)
		Me.ilLinks.Images.SetKeyName(17, String.Empty)
		Me.ilLinks.Images.SetKeyName(18, String.Empty)
		Me.ilLinks.Images.SetKeyName(19, String.Empty)
		Me.ilLinks.Images.SetKeyName(20, String.Empty)
		Me.ilLinks.Images.SetKeyName(21, String.Empty)
		Me.ilLinks.Images.SetKeyName(22, String.Empty)
		Me.ilLinks.Images.SetKeyName(23, String.Empty)
		Me.ilLinks.Images.SetKeyName(24, String.Empty)
		Me.ilLinks.Images.SetKeyName(25, String.Empty)
		Me.ilLinks.Images.SetKeyName(26, String.Empty)
		Me.ilLinks.Images.SetKeyName(27, String.Empty)
		Me.ilLinks.Images.SetKeyName(28, String.Empty)
		Me.ilLinks.Images.SetKeyName(29, String.Empty)
		Me.ilLinks.Images.SetKeyName(30, String.Empty)
		Me.ilLinks.Images.SetKeyName(31, String.Empty)
		Me.ilLinks.Images.SetKeyName(32, String.Empty)
		Me.ilLinks.Images.SetKeyName(33, String.Empty)
		'
		'sbStatus
		'
		Me.sbStatus.Location = New System.Drawing.Point(0, 678)
		Me.sbStatus.Name = CStr(bwzE)
		Me.sbStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpStatus, Me.sbpTime})
		Me.sbStatus.ShowPanels = True
		Me.sbStatus.Size = New System.Drawing.Size(1043, 24)
		Me.sbStatus.TabIndex = 42
		Me.sbStatus.Text = CStr(bwAq)
		'
		'sbpStatus
		'
		Me.sbpStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.sbpStatus.Name = CStr(bwFg)
		Me.sbpStatus.Width = 926
		'
		'sbpTime
		'
		Me.sbpTime.Icon = CType(resources.GetObject(CStr(bwCC)), System.Drawing.Icon)
		Me.sbpTime.Name = CStr(bwCd)
		Me.sbpTime.Text = CStr(bwCP)
		'
		'tlpHeader
		'
		Me.tlpHeader.ColumnCount = 2
		Me.tlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.tlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.tlpHeader.Controls.Add(Me.pbHeader, 0, 0)
		Me.tlpHeader.Controls.Add(Me.lblHeader, 1, 0)
		Me.tlpHeader.Location = New System.Drawing.Point(10, 4)
		Me.tlpHeader.Name = CStr(bwIo)
		Me.tlpHeader.RowCount = 1
		Me.tlpHeader.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.tlpHeader.Size = New System.Drawing.Size(576, 35)
		Me.tlpHeader.TabIndex = 2
		'
		'frmCheckingStatus
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(1043, 702)
		Me.ControlBox = False
		Me.Controls.Add(Me.pbStatus)
		Me.Controls.Add(Me.cboAfterChecking)
		Me.Controls.Add(Me.btnConvert)
		Me.Controls.Add(Me.btnViewProblems)
		Me.Controls.Add(Me.lvSeverity)
		Me.Controls.Add(Me.pnlResults)
		Me.Controls.Add(Me.pnlChecking)
		Me.Controls.Add(Me.pnlHeader)
		Me.Controls.Add(Me.sbStatus)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = CStr(bwZZ)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = bwEd
		Me.pnlResults.ResumeLayout(False)
		Me.flpLinks.ResumeLayout(False)
		Me.flpLinks.PerformLayout()
		Me.pnlChecking.ResumeLayout(False)
		Me.FlowLayoutPanel1.ResumeLayout(False)
		Me.FlowLayoutPanel1.PerformLayout()
		Me.pnlHeader.ResumeLayout(False)
		CType(Me.pbHeader, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sbpTime, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tlpHeader.ResumeLayout(False)
		Me.tlpHeader.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents ilLinks As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvSeverity As System.Windows.Forms.ListView
    Friend WithEvents pbStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblLines As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents ilBig As System.Windows.Forms.ImageList
    Friend WithEvents btnViewProblems As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pnlResults As System.Windows.Forms.Panel
    Friend WithEvents pnlChecking As System.Windows.Forms.Panel
    Friend WithEvents llProjectSeverityOptions As System.Windows.Forms.LinkLabel
    Friend WithEvents llPrintableReport As System.Windows.Forms.LinkLabel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents llRecheck As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWarningPicture As System.Windows.Forms.Label
    Friend WithEvents lblCheckPicture As System.Windows.Forms.Label
    Friend WithEvents flpLinks As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblEstimatedTimeLeft As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pbHeader As System.Windows.Forms.PictureBox
    Friend WithEvents cboAfterChecking As System.Windows.Forms.ComboBox
    Friend WithEvents sbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents sbpStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpTime As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tlpHeader As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnConvert As System.Windows.Forms.Button
End Class
