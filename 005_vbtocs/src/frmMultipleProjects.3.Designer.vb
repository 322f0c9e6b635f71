Partial Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuConvertAllInstantCSharp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOpenCSharpProjectInstantCSharp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
