Partial Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

    Friend WithEvents explorerHereContextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents determineVbVersionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents removeProjectsContainingTextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents findMissingPathsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents extraMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents setVersion2003MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents setVersion2005MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents setVersion2008MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents setVersion2010MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents extraMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents version2003MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents version2005MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents version2008MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents version2010MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addProjectsWithCompilerErrorsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents syntaxLanguage As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    Friend WithEvents addAllProjectsFromDatabaseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents utilityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents extractToNewGroupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents optionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conversionOptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents convertOnMultipleComputersButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents addSelectedToTestSuiteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compilerErrorCodesListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compilerErrorsListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compilerErrorTextsListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compileExecutablesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents version2013MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addCommentContextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addCommentMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
