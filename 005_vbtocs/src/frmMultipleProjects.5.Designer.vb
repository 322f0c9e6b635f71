Partial Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

    Friend WithEvents addFolderTreeProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addSolutionProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents convertAllProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectDetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openConvertedCProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openOriginalVbProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents removeProjectsFromListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents convertSelectedProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents findReplaceInPathMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByStatusMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByNameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByLinesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByProblemCountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByNoteCountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByConversionTimeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents problemsByProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents problemsBySeverityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents problemsByTypeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents notesBySeverityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents notesByTypeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents notesByProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compilerErrorsByProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compilerErrorsByCodeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectDetailsContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents openConvertedCProjectContextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openOriginalVbProjectContextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents removeSelectedContextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents convertSelectedContextItem As System.Windows.Forms.ToolStripMenuItem
End Class
