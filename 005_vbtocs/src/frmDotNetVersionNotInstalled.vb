''' <summary>
''' Shows a dialog telling the user which .Net Framework versions must be installed before a
''' conversion can run, with a download link for each. Either constructor fills MissingVersions and
''' sets the title and message. The Load handler then reads that list to choose which links appear
''' and sizes the form around them. Each link handler passes its fixed URL constant to OpenWebPage.
''' The list must be complete before the form loads, since it is read only at that point.
''' </summary>
Public Class frmDotNetVersionNotInstalled
  Private MissingVersions As New List(Of VisualStudioVersionEnum)

  Private Const DotNet1Url As String = "http://www.microsoft.com/downloads/en/details.aspx?FamilyId=262D25E3-F589-4842-8157-034D1E7CF3A3&displaylang=en"
  Private Const DotNet2Url As String = "http://www.microsoft.com/downloads/en/details.aspx?familyid=0856EACB-4362-4B0D-8EDD-AAB15C5E04F5&displaylang=en"
  Private Const DotNet2x64Url As String = "http://www.microsoft.com/en-us/download/details.aspx?id=6523"
  Private Const DotNet3Url As String = "http://www.microsoft.com/downloads/en/details.aspx?FamilyId=333325fd-ae52-4e35-b531-508d977d32a6&displaylang=en"
  Private Const DotNet4Url As String = "http://www.microsoft.com/downloads/en/details.aspx?FamilyID=0a391abd-25c1-4fc0-919f-b21f31ab88b7"
  Private Const DotNet45Url As String = "http://www.microsoft.com/en-us/download/details.aspx?id=30653"

  Public Sub New(ByVal versions As List(Of VisualStudioVersionEnum))
    ' This call is required by the designer.
    InitializeComponent()
    ' The caller's list replaces the empty one built by the field initializer, so the form keeps a
    ' reference to the caller's list rather than a copy, and changes made to it before Load are
    ' shown.
    MissingVersions = versions

    ' Add any initialization after the InitializeComponent() call.
    Me.Text = ".Net Framework Versions Missing"
    lblMessage.Text = "This project list cannot be converted because all necessary versions of the .Net Framework are not installed.  " & _
        "Please download and install using the links below, then retry the conversions."
    ' The height comes from FindLabelHeight for the new text, plus 10 pixels of spacing.
    lblMessage.Height = FindLabelHeight(lblMessage) + 10

  End Sub

  Public Sub New(ByVal version As VisualStudioVersionEnum, ByVal projectFile As String)
    ' This call is required by the designer.
    InitializeComponent()
    ' Unlike the list constructor, this adds to the field's own new list, so it holds exactly one
    ' version.
    MissingVersions.Add(version)
    ' Only the file name, not the full path, goes into the message.
    Dim fileName As String = IO.Path.GetFileName(projectFile)

    ' Add any initialization after the InitializeComponent() call.
    Me.Text = ".Net Framework Missing"
    lblMessage.Text = String.Format("{0} cannot be converted because the appropriate version of the .Net Framework isn't installed on this computer.  " & _
        "Please download and install using the link below, then retry the conversion.", fileName)
    lblMessage.Height = FindLabelHeight(lblMessage) + 10

  End Sub

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  Private Sub llDotNet1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDotNet1.LinkClicked
    OpenWebPage(DotNet1Url)
  End Sub

  Private Sub llDotNet2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDotNet2.LinkClicked
    OpenWebPage(DotNet2Url)
  End Sub

  Private Sub llDotNet3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDotNet3.LinkClicked
    OpenWebPage(DotNet3Url)
  End Sub

  Private Sub llDotNet4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDotNet4.LinkClicked
    OpenWebPage(DotNet4Url)
  End Sub

  Private Sub frmDotNetVersionNotInstalled_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Every link starts hidden so only versions in MissingVersions show. An empty list leaves none
    ' visible, and a repeated version just sets the same link visible again.
    llDotNet1.Visible = False
    llDotNet2.Visible = False
    llDotNet2_64bit.Visible = False
    llDotNet3.Visible = False
    llDotNet4.Visible = False
    llDotNet45.Visible = False
    For Each ver As VisualStudioVersionEnum In MissingVersions
      Select Case ver
        Case VisualStudioVersionEnum.VS2003
          llDotNet1.Visible = True
        Case VisualStudioVersionEnum.VS2005
          ' VS2005 offers the 32-bit or the 64-bit .Net 2 download depending on Is32BitWindows,
          ' while each other case shows a single link.
          If Is32BitWindows() Then
            llDotNet2.Visible = True
          Else
            llDotNet2_64bit.Visible = True
          End If
        Case VisualStudioVersionEnum.VS2008
          llDotNet3.Visible = True
        Case VisualStudioVersionEnum.VS2010
          llDotNet4.Visible = True
        Case VisualStudioVersionEnum.VS2012
          llDotNet45.Visible = True
      End Select
    Next
    'Position the button & size the form.
    Dim g As Graphics = lblMessage.CreateGraphics()
    ' The button sits 1.5 text lines below the bottom of flpMain. For example, a flpMain bottom of
    ' 200 and a line height of 13 gives 200 + 19.5, which CInt rounds to 220.
    btnClose.Top = CInt((flpMain.Top + flpMain.Height) + (1.5 * g.MeasureString("X", lblMessage.Font).Height))
    ' Adding the non-client height (Me.Height minus ClientSize.Height) makes the client area end
    ' 1.5 lines below the button.
    Me.Height = CInt((btnClose.Top + btnClose.Height) + (Me.Height - Me.ClientSize.Height) + (1.5 * g.MeasureString("X", lblMessage.Font).Height))
    g.Dispose()
    ' The width fits flpMain's right edge plus the window's non-client width.
    Me.Width = (flpMain.Width + flpMain.Left) + (Me.Width - Me.ClientSize.Width)
    ' The button is centred in the client area after the width change.
    btnClose.Left = CInt((Me.ClientRectangle.Width - btnClose.Width) / 2)

  End Sub

  ''' <summary>
  ''' This is wired to llDotNet45 through Handles, so the handler's spelling doesn't affect which
  ''' link triggers it.
  ''' </summary>
  Private Sub llDontNet45_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDotNet45.LinkClicked
    OpenWebPage(DotNet45Url)
  End Sub

  Private Sub llDotNet2_64bit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDotNet2_64bit.LinkClicked
    OpenWebPage(DotNet2x64Url)
  End Sub
End Class
