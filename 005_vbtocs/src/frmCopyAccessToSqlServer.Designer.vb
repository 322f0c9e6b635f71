<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyAccessToSqlServer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblSqlServerConnection = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lvTables = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.rbCopyAccessToSqlServer = New System.Windows.Forms.RadioButton()
        Me.rbCopySqlServerToAccess = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 12)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Connection String:"
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.ForeColor = System.Drawing.Color.Navy
        Me.lblFileName.Location = New System.Drawing.Point(229, 12)
        Me.lblFileName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(65, 17)
        Me.lblFileName.TabIndex = 1
        Me.lblFileName.Text = "Label2"
        '
        'lblSqlServerConnection
        '
        Me.lblSqlServerConnection.AutoSize = True
        Me.lblSqlServerConnection.ForeColor = System.Drawing.Color.Navy
        Me.lblSqlServerConnection.Location = New System.Drawing.Point(229, 37)
        Me.lblSqlServerConnection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSqlServerConnection.Name = "lblSqlServerConnection"
        Me.lblSqlServerConnection.Size = New System.Drawing.Size(116, 17)
        Me.lblSqlServerConnection.TabIndex = 3
        Me.lblSqlServerConnection.Text = "SqlServerConn"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 37)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(198, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "SqlServer Connection String:"
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.Location = New System.Drawing.Point(16, 581)
        Me.btnCopy.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(100, 28)
        Me.btnCopy.TabIndex = 9
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(124, 581)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.lblStatus.ForeColor = System.Drawing.Color.Maroon
        Me.lblStatus.Location = New System.Drawing.Point(15, 551)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(328, 17)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.Text = "Copy Access To SqlServer (Destroys SqlServer Tables)"
        '
        'lvTables
        '
        Me.lvTables.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvTables.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvTables.FullRowSelect = True
        Me.lvTables.GridLines = True
        Me.lvTables.Location = New System.Drawing.Point(15, 125)
        Me.lvTables.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lvTables.Name = "lvTables"
        Me.lvTables.Size = New System.Drawing.Size(705, 412)
        Me.lvTables.TabIndex = 12
        Me.lvTables.UseCompatibleStateImageBehavior = False
        Me.lvTables.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Table Name"
        Me.ColumnHeader1.Width = 276
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Num Rows"
        Me.ColumnHeader2.Width = 102
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Creation"
        Me.ColumnHeader3.Width = 137
        '
        'rbCopyAccessToSqlServer
        '
        Me.rbCopyAccessToSqlServer.AutoSize = True
        Me.rbCopyAccessToSqlServer.Checked = True
        Me.rbCopyAccessToSqlServer.Location = New System.Drawing.Point(15, 62)
        Me.rbCopyAccessToSqlServer.Name = "rbCopyAccessToSqlServer"
        Me.rbCopyAccessToSqlServer.Size = New System.Drawing.Size(238, 21)
        Me.rbCopyAccessToSqlServer.TabIndex = 13
        Me.rbCopyAccessToSqlServer.TabStop = True
        Me.rbCopyAccessToSqlServer.Text = "Copy Access To SqlServer"
        Me.rbCopyAccessToSqlServer.UseVisualStyleBackColor = True
        '
        'rbCopySqlServerToAccess
        '
        Me.rbCopySqlServerToAccess.AutoSize = True
        Me.rbCopySqlServerToAccess.Location = New System.Drawing.Point(15, 91)
        Me.rbCopySqlServerToAccess.Name = "rbCopySqlServerToAccess"
        Me.rbCopySqlServerToAccess.Size = New System.Drawing.Size(238, 21)
        Me.rbCopySqlServerToAccess.TabIndex = 14
        Me.rbCopySqlServerToAccess.Text = "Copy SqlServer To Access"
        Me.rbCopySqlServerToAccess.UseVisualStyleBackColor = True
        '
        'frmCopyAccessToSqlServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(743, 624)
        Me.Controls.Add(Me.rbCopySqlServerToAccess)
        Me.Controls.Add(Me.rbCopyAccessToSqlServer)
        Me.Controls.Add(Me.lvTables)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.lblSqlServerConnection)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmCopyAccessToSqlServer"
        Me.Text = "Copy-Access-To-SqlServer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblSqlServerConnection As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lvTables As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents rbCopyAccessToSqlServer As System.Windows.Forms.RadioButton
    Friend WithEvents rbCopySqlServerToAccess As System.Windows.Forms.RadioButton
End Class
