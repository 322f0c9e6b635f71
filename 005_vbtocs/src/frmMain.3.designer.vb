Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label01 As System.Windows.Forms.Label
    Friend WithEvents PictureBox01 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel01 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel01 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel02 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label02 As System.Windows.Forms.Label
    Friend WithEvents Label03 As System.Windows.Forms.Label
    Friend WithEvents Label04 As System.Windows.Forms.Label
    Friend WithEvents Label05 As System.Windows.Forms.Label
    Friend WithEvents Panel02 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel03 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label06 As System.Windows.Forms.Label
    Friend WithEvents Label07 As System.Windows.Forms.Label
    Friend WithEvents PictureBox02 As System.Windows.Forms.PictureBox
    Friend WithEvents Label08 As System.Windows.Forms.Label
    Friend WithEvents Label09 As System.Windows.Forms.Label
    Friend WithEvents Panel03 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel04 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel05 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox03 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel06 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel04 As System.Windows.Forms.Panel
    Friend WithEvents Panel05 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox04 As System.Windows.Forms.PictureBox
    Friend WithEvents HelpProvider01 As System.Windows.Forms.HelpProvider
    Friend WithEvents FlowLayoutPanel01 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel02 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel03 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel04 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel05 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel06 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel07 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel08 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel09 As System.Windows.Forms.FlowLayoutPanel
End Class
