Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Control Declarations "

    ''' <summary>
    ''' Every control here is a Friend WithEvents field, so a method with a Handles clause on it is
    ''' attached to whatever instance the field holds. Assigning a new control to the field moves
    ''' those handlers to the new control and leaves the old one unwired.
    ''' </summary>
    Friend WithEvents _picture15 As System.Windows.Forms.PictureBox
    Friend WithEvents _label13 As System.Windows.Forms.Label
    Friend WithEvents _label22 As System.Windows.Forms.Label
    Friend WithEvents _label23 As System.Windows.Forms.Label
    Friend WithEvents _label50 As System.Windows.Forms.Label
    Friend WithEvents _label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' A FlowLayoutPanel lays out its children in the order they sit in its Controls collection.
    ''' Anything added to it therefore appears in the order it was added, not the order of the
    ''' fields declared here.
    ''' </summary>
    Friend WithEvents _flowPanel11 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label53 As System.Windows.Forms.Label
    Friend WithEvents _label54 As System.Windows.Forms.Label
    Friend WithEvents _label52 As System.Windows.Forms.Label
    Friend WithEvents _flowPanel12 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label55 As System.Windows.Forms.Label
    Friend WithEvents _label56 As System.Windows.Forms.Label
    Friend WithEvents _label57 As System.Windows.Forms.Label
    Friend WithEvents _label58 As System.Windows.Forms.Label
    Friend WithEvents _label59 As System.Windows.Forms.Label
    Friend WithEvents _label60 As System.Windows.Forms.Label
    Friend WithEvents _label61 As System.Windows.Forms.Label
    Friend WithEvents _label62 As System.Windows.Forms.Label
    Friend WithEvents _label63 As System.Windows.Forms.Label
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _openRecentMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The recent-projects menu has five fixed slots, one item each. Listing more projects would
    ''' need more declared items.
    ''' </summary>
    Friend WithEvents _project1MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _project2MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _project3MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _project4MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _project5MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The recent-project slot items are separate fields, so a handler that should serve all of
    ''' them must name each one in its Handles clause.
    ''' </summary>
    Friend WithEvents _allProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This panel's type comes from the HighlightPanel namespace, not Windows Forms. Its members
    ''' and events are those of that type, so changing it to a standard Panel can break handlers
    ''' bound to it.
    ''' </summary>
    Friend WithEvents _convertSnippetPanel As HighlightPanel.HighlightPanel
    ''' <summary>
    ''' This is a standard Windows Forms Panel, unlike the snippet panel above, so only the standard
    ''' Panel events can be bound to it.
    ''' </summary>
    Friend WithEvents _convertSnippetDetailsPanel As System.Windows.Forms.Panel
    Friend WithEvents _flowPanel13 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents _label19 As System.Windows.Forms.Label
    Friend WithEvents _label20 As System.Windows.Forms.Label
    Friend WithEvents _label21 As System.Windows.Forms.Label
    Friend WithEvents _label44 As System.Windows.Forms.Label
    Friend WithEvents _label64 As System.Windows.Forms.Label
    Friend WithEvents _label65 As System.Windows.Forms.Label
    Friend WithEvents _label70 As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel raises LinkClicked when its link text is clicked. A handler for that event needs
    ''' this field to keep the LinkLabel type.
    ''' </summary>
    Friend WithEvents _convertSnippetLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _label71 As System.Windows.Forms.Label
    Friend WithEvents _changeSnippetOptionsLink As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' This menu item and the links above are distinct controls. A handler meant to serve both must
    ''' list each one in its Handles clause, and removing either field breaks any clause that names
    ''' it.
    ''' </summary>
    Friend WithEvents _convertSnippetMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _separator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _picture2 As System.Windows.Forms.PictureBox
    Friend WithEvents _utilityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _editNoteTypesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _editProblemTypesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _editCompilerErrorTypesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Click handlers for these items bind by field name through WithEvents, so renaming a field
    ''' means renaming it in every Handles clause that uses it.
    ''' </summary>
    Friend WithEvents _compactDatabaseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _moveDatabaseMenuItem As System.Windows.Forms.ToolStripMenuItem

#End Region

End Class
