' Declares the controls of the frmMain window as Friend WithEvents fields in one part of the form
' class, so event handlers elsewhere in the class can bind to them with Handles clauses. The
' fields cover the status bar, the menus, a split container with its navigation and header panels,
' labels, link labels and an image list.
Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' WithEvents means that assigning a new control to one of these fields moves any
    ''' Handles-clause handlers onto the new control, while a field left as Nothing raises no
    ''' events.
    ''' </summary>
    Friend WithEvents statusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents statusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Friend access makes each control reachable from any code in the same assembly, not just from
    ''' this form.
    ''' </summary>
    Friend WithEvents menuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents fileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents convertMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents helpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents convertProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents convertMultipleProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conversionOptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents helpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents onlineHelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators have no behaviour of their own but are declared the same way, so code in the
    ''' class can reach them by name.
    ''' </summary>
    Friend WithEvents separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents unlockMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents aboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mainSplitContainer As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' The navigation and header panels use the BlendPanel type instead of a standard Windows Forms
    ''' panel.
    ''' </summary>
    Friend WithEvents mainNavPanel As VbPowerPack.BlendPanel
    ''' <summary>
    ''' All five HighlightPanel fields get their behaviour from that type; nothing about it is set
    ''' here.
    ''' </summary>
    Friend WithEvents buyProgramPanel As HighlightPanel.HighlightPanel
    Friend WithEvents helpPanel As HighlightPanel.HighlightPanel
    Friend WithEvents optionsPanel As HighlightPanel.HighlightPanel
    Friend WithEvents convertMultipleProjectsPanel As HighlightPanel.HighlightPanel
    Friend WithEvents convertProjectPanel As HighlightPanel.HighlightPanel
    ''' <summary>
    ''' An ImageList stores images that other controls can refer to by index or key.
    ''' </summary>
    Friend WithEvents imageList As System.Windows.Forms.ImageList
    Friend WithEvents separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents homePageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mainHeaderPanel As VbPowerPack.BlendPanel
    Friend WithEvents versionLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel raises LinkClicked when its link is clicked, and WithEvents lets handlers attach
    ''' to that event.
    ''' </summary>
    Friend WithEvents registerLink As System.Windows.Forms.LinkLabel
    Friend WithEvents companyLabel As System.Windows.Forms.Label
    Friend WithEvents companyPromptLabel As System.Windows.Forms.Label
    Friend WithEvents registeredToLabel As System.Windows.Forms.Label
    Friend WithEvents registeredToPromptLabel As System.Windows.Forms.Label
    Friend WithEvents conversionsHeaderLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Container panels and the controls inside them are all declared at class level, so nesting
    ''' cannot be seen from these fields.
    ''' </summary>
    Friend WithEvents buyPanel As System.Windows.Forms.Panel
    Friend WithEvents picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents unlockLink As System.Windows.Forms.LinkLabel
    Friend WithEvents buyNowLink As System.Windows.Forms.LinkLabel
    Friend WithEvents convertPanel As System.Windows.Forms.Panel
    Friend WithEvents changeConversionOptionsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents pickProjectLink As System.Windows.Forms.LinkLabel
#End Region

End Class
