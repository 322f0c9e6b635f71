<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjectGroupStats
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProjectGroupStats))
        Me.StatsListView = New System.Windows.Forms.ListView()
        Me.NameColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.SecondColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.SeventhColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ThirdColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.FourthColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.FifthColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ButtonPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatsListView
        '
        Me.StatsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumnHeader, Me.SecondColumnHeader, Me.SeventhColumnHeader, Me.ThirdColumnHeader, Me.FourthColumnHeader, Me.FifthColumnHeader})
        Me.StatsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatsListView.FullRowSelect = True
        Me.StatsListView.Location = New System.Drawing.Point(0, 0)
        Me.StatsListView.Name = "lvStats"
        Me.StatsListView.Size = New System.Drawing.Size(552, 400)
        Me.StatsListView.TabIndex = 1
        Me.StatsListView.UseCompatibleStateImageBehavior = False
        Me.StatsListView.View = System.Windows.Forms.View.Details
        '
        'NameColumnHeader
        '
        Me.NameColumnHeader.Text = "Descrizione"
        Me.NameColumnHeader.Width = 161
        '
        'SecondColumnHeader
        '
        Me.SecondColumnHeader.Text = "Tipo"
        Me.SecondColumnHeader.Width = 82
        '
        'SeventhColumnHeader
        '
        Me.SeventhColumnHeader.Text = "Proc senza resp"
        Me.SeventhColumnHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ThirdColumnHeader
        '
        Me.ThirdColumnHeader.Text = "Dichiaraz"
        Me.ThirdColumnHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ThirdColumnHeader.Width = 67
        '
        'FourthColumnHeader
        '
        Me.FourthColumnHeader.Text = "Assegnaz"
        Me.FourthColumnHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FourthColumnHeader.Width = 67
        '
        'FifthColumnHeader
        '
        Me.FifthColumnHeader.Text = "Var. Locali"
        Me.FifthColumnHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FifthColumnHeader.Width = 95
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.CloseButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 364)
        Me.ButtonPanel.Name = "FlowLayoutPanel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(552, 36)
        Me.ButtonPanel.TabIndex = 1
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(3, 3)
        Me.CloseButton.Name = "btnClose"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'frmProjectGroupStats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 400)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.StatsListView)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmProjectGroupStats"
        Me.Text = "Statistiche Vbtocs"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StatsListView As System.Windows.Forms.ListView
    Friend WithEvents ButtonPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents NameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SecondColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ThirdColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FourthColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FifthColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SeventhColumnHeader As System.Windows.Forms.ColumnHeader
End Class
