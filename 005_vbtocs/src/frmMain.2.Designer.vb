Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Friend WithEvents _label17 As System.Windows.Forms.Label
    Friend WithEvents _label18 As System.Windows.Forms.Label
    Friend WithEvents _picture3 As System.Windows.Forms.PictureBox
    Friend WithEvents _convertMultiplePanel As System.Windows.Forms.Panel
    Friend WithEvents _changeMultipleOptionsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _convertGroupLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _label24 As System.Windows.Forms.Label
    Friend WithEvents _label26 As System.Windows.Forms.Label
    Friend WithEvents _label27 As System.Windows.Forms.Label
    Friend WithEvents _label28 As System.Windows.Forms.Label
    Friend WithEvents _conversionOptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents _changeOptionsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _label31 As System.Windows.Forms.Label
    Friend WithEvents _label32 As System.Windows.Forms.Label
    Friend WithEvents _picture12 As System.Windows.Forms.PictureBox
    Friend WithEvents _label33 As System.Windows.Forms.Label
    Friend WithEvents _label25 As System.Windows.Forms.Label
    Friend WithEvents _label30 As System.Windows.Forms.Label
    Friend WithEvents _label29 As System.Windows.Forms.Label
    Friend WithEvents _getHelpPanel As System.Windows.Forms.Panel
    Friend WithEvents _openOnlineHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _helpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _picture13 As System.Windows.Forms.PictureBox
    Friend WithEvents _label39 As System.Windows.Forms.Label
    Friend WithEvents _askForHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _panel3 As System.Windows.Forms.Panel
    Friend WithEvents _welcomePanel As System.Windows.Forms.Panel
    Friend WithEvents _welcomeLabel As System.Windows.Forms.Label
    Friend WithEvents _selectOptionLabel As System.Windows.Forms.Label
    Friend WithEvents _pictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _helpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents _highlightPanelsFlow As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _viewCodeLabel As System.Windows.Forms.Label
    Friend WithEvents _flowPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _flowPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _flowPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _flowPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _flowPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _flowPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _label34 As System.Windows.Forms.Label
    Friend WithEvents _label35 As System.Windows.Forms.Label
    Friend WithEvents _label36 As System.Windows.Forms.Label
    Friend WithEvents _label38 As System.Windows.Forms.Label
    Friend WithEvents _label40 As System.Windows.Forms.Label
    Friend WithEvents _label41 As System.Windows.Forms.Label
    Friend WithEvents _flowPanel7 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label42 As System.Windows.Forms.Label
    Friend WithEvents _flowPanel8 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label43 As System.Windows.Forms.Label
    Friend WithEvents _flowPanel9 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label45 As System.Windows.Forms.Label
    Friend WithEvents _label46 As System.Windows.Forms.Label
    Friend WithEvents _label47 As System.Windows.Forms.Label
    Friend WithEvents _label48 As System.Windows.Forms.Label
    Friend WithEvents _flowPanel10 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _label49 As System.Windows.Forms.Label
#End Region

End Class
