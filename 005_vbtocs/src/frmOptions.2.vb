Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these fields. Assigning a new object to a field
    ''' moves its handlers to that object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents optionsTabControl As TabControl
    Friend WithEvents imageList As System.Windows.Forms.ImageList
    Friend WithEvents isNothingCheckBox As CheckBox
    Friend WithEvents chrCheckBox As CheckBox
    Friend WithEvents lenCheckBox As CheckBox
    Friend WithEvents upperCaseCheckBox As CheckBox
    Friend WithEvents lowerCaseCheckBox As CheckBox
    Friend WithEvents leftCheckBox As CheckBox
    Friend WithEvents rightCheckBox As CheckBox
    Friend WithEvents rightTrimCheckBox As CheckBox
    Friend WithEvents leftTrimCheckBox As CheckBox
    Friend WithEvents trimCheckBox As CheckBox
    Friend WithEvents midCheckBox As CheckBox
    Friend WithEvents replaceCheckBox As CheckBox
    Friend WithEvents splitCheckBox As CheckBox
    Friend WithEvents joinCheckBox As CheckBox
    Friend WithEvents msgBoxCheckBox As CheckBox
    Friend WithEvents selectAllVbNamespaceLink As LinkLabel
    Friend WithEvents selectNoneVbNamespaceLink As LinkLabel
    Friend WithEvents generalTabPage As TabPage
    Friend WithEvents vbNamespaceTabPage As TabPage
    Friend WithEvents closeButton As Button
    Friend WithEvents upperBoundCheckBox As CheckBox
    Friend WithEvents lowerBoundCheckBox As CheckBox
    Friend WithEvents iifCheckBox As CheckBox
    Friend WithEvents withTabPage As TabPage
    Friend WithEvents withHintLabel As Label
    Friend WithEvents withCodeLabel As Label
    Friend WithEvents secondPictureBox As PictureBox
    Friend WithEvents firstPictureBox As PictureBox
    Friend WithEvents withUnknownCheckBox As CheckBox
    Friend WithEvents withMethodCheckBox As CheckBox
    Friend WithEvents withPropertyCheckBox As CheckBox
    Friend WithEvents withVariableCheckBox As CheckBox
    Friend WithEvents plusPlusCheckBox As CheckBox
    Friend WithEvents minusMinusCheckBox As CheckBox
    Friend WithEvents createTempForRefCheckBox As CheckBox
    Friend WithEvents deadCodeCheckBox As CheckBox
    Friend WithEvents changeByRefToByValCheckBox As CheckBox
    Friend WithEvents nonStaticInitializersCheckBox As CheckBox
    Friend WithEvents vbCrLfLabel As Label
    Friend WithEvents vbCrLfComboBox As ComboBox
    Friend WithEvents missingXmlCommentCheckBox As CheckBox
    Friend WithEvents generalFlowPanel As FlowLayoutPanel
    Friend WithEvents colorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents parallelProcessesUpDown As NumericUpDown
    Friend WithEvents csharpIndentationTabPage As TabPage
    Friend WithEvents indentsUpDown As NumericUpDown
    Friend WithEvents indentCountLabel As Label

#Region "General"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ' Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects are released only when disposing is True. On a finalizer pass they may
        ' already be finalized, so only the base cleanup runs.
        If disposing Then
            ' components may be Nothing, so it is checked before Dispose is called on it.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs on both paths, so the base form always releases its own resources whichever
        ' branch ran above.
        MyBase.Dispose(disposing)
    End Sub
#End Region
End Class
