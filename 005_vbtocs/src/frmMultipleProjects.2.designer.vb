Partial Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

    Friend WithEvents _menuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _openCSharpProjectInstantCSharpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
End Class
