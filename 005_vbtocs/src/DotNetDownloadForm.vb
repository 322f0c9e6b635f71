''' <summary>
''' Класс, содержащий логику взаимодействия для сообщения об ошибке
''' </summary>
Partial Public NotInheritable Class DotNetDownloadForm
#Region "c-tor"
    ''' <summary>
    ''' Stores the caller's list itself as the set of versions to offer downloads for, replacing the
    ''' empty list from the field initializer, so later changes the caller makes to that list still
    ''' reach the Load handler.
    ''' </summary>
    Sub New(ByVal vss As List(Of VisualStudioVersions.VisualStudioVersionEnum))
        InitializeComponent()
        po = vss
        Me.Text = "Ошибка!"
        lblMessage.Text = "Ошибка при запуске преобразования"
        lblMessage.Height = ErrorLogger.GetPreferredLabelHeight(lblMessage) + 10
        '+10 учет погрешности
    End Sub

    ''' <summary>
    ''' Used when a single solution fails to convert; the version goes into the pre-built empty
    ''' list, and the message names only the file, so "C:\src\App.sln" appears as "App.sln".
    ''' </summary>
    Sub New(ByVal edition As VisualStudioVersions.VisualStudioVersionEnum, ByVal solutionFileName As String)
        InitializeComponent()

        po.Add(edition)
        Dim solutionName As String = System.IO.Path.GetFileName(solutionFileName)
        Me.Text = "Ошибка!"
        Me.lblMessage.Text = [String].Format("Ошибка при запуске преобразования проекта ""{0}""", solutionName)
        Me.lblMessage.Height = ErrorLogger.GetPreferredLabelHeight(lblMessage) + 10
    End Sub

    ''' <summary>
    ''' Visual Studio versions collected by either constructor; the Load handler turns each one into
    ''' a visible download link.
    ''' </summary>
    Private po As New List(Of VisualStudioVersions.VisualStudioVersionEnum)
#End Region

    ''' <summary>
    ''' Closes the dialog; it keeps no state to save or return.
    ''' </summary>
    Private Sub OnClose(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub llDotNet1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llDotNet1.LinkClicked
        ErrorLogger.OpenUrl("http://www.microsoft.com/downloads/details.aspx?FamilyID=0856eacb-4362-4b0d-8edd-aab15c5e04f5&DisplayLang=ru")
    End Sub

    Private Sub llDotNet2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llDotNet2.LinkClicked
        ErrorLogger.OpenUrl("http://www.microsoft.com/downloads/ru-ru/details.aspx?familyid=79BC3B77-E02C-4AD3-AACF-A7633F706BA5")
    End Sub

    Private Sub llDotNet3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llDotNet3.LinkClicked
        ErrorLogger.OpenUrl("http://www.microsoft.com/download/en/details.aspx?id=22")
    End Sub

    Private Sub llDotNet4_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llDotNet4.LinkClicked
        ErrorLogger.OpenUrl("http://www.microsoft.com/downloads/en/details.aspx?familyid=B44A0EA2-0207-48A4-8A1D-B279BD0DBC02&displaylang=ru")
    End Sub

    ''' <summary>
    ''' Shows only the download links for the versions in po, then sizes the form around them; an
    ''' empty list leaves every link hidden, and a repeated version only sets the same link visible
    ''' again.
    ''' </summary>
    Private Sub DotNetDownloadForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        llDotNet1.Visible = False
        llDotNet2.Visible = False
        llDotNet2_64bit.Visible = False
        llDotNet3.Visible = False
        llDotNet4.Visible = False
        llDotNet45.Visible = False

        For Each vs In po
            Select Case vs
                Case VisualStudioVersions.VisualStudioVersionEnum.VS2003
                    llDotNet1.Visible = True
                Case VisualStudioVersions.VisualStudioVersionEnum.VS2005
                    ' VS2005 maps to one of two links, chosen by the bitness of the operating
                    ' system.
                    If VisualStudioVersions.Is32BitOperatingSystem() Then
                        llDotNet2.Visible = True
                    Else
                        llDotNet2_64bit.Visible = True
                    End If
                Case VisualStudioVersions.VisualStudioVersionEnum.VS2008
                    llDotNet3.Visible = True
                Case VisualStudioVersions.VisualStudioVersionEnum.VS2010
                    llDotNet4.Visible = True
                Case VisualStudioVersions.VisualStudioVersionEnum.VS2012
                    llDotNet45.Visible = True
            End Select
        Next
        ' Measuring a sample string gives one line height of the label font, so the gaps scale
        ' with the font rather than using fixed pixels.
        Dim g As Drawing.Graphics = lblMessage.CreateGraphics()
        btnClose.Top = flpMain.Top + flpMain.Height + 1.5 * g.MeasureString("Test Sample", lblMessage.Font).Height
        ' Adds the border and title bar size (outer height minus client height) so the whole
        ' client area, including the button and a bottom gap of 1.5 lines, fits inside.
        Me.Height = btnClose.Top + btnClose.Height + (Me.Height - Me.ClientSize.Height) + 1.5 * g.MeasureString("Test Sample", lblMessage.Font).Height
        g.Dispose()
        Me.Width = flpMain.Width + flpMain.Left + (Me.Width - Me.ClientSize.Width)
        ' Centres the button horizontally; with a client width of 400 and a button width of 80,
        ' Left becomes 160.
        btnClose.Left = CInt((Me.ClientRectangle.Width - btnClose.Width) / 2)
    End Sub

    Private Sub llDotNet5_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llDotNet45.LinkClicked
        ErrorLogger.OpenUrl("http://www.microsoft.com/download/en/details.aspx?id=34674")
    End Sub

    Private Sub llDotNet2_64bit_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llDotNet2_64bit.LinkClicked
        ErrorLogger.OpenUrl("http://www.microsoft.com/downloads/en/details.aspx?FamilyID=fdb241c0-1415-46bc-a137-3d3bd365e34c&displaylang=en")
    End Sub
End Class
