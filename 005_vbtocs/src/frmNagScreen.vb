''' <summary>
''' Shown at start while the program is the unregistered trial version: the trial limit, and
''' the ways to buy or register. Continuing keeps the trial and its limit.
''' </summary>
Public Class frmNagScreen

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmNagScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblTrial.Text = "This is the unregistered trial version of " & ModCommon.Program & "." & vbCrLf & vbCrLf & _
            "It converts projects of up to " & ModCommon.TrialLines & " lines of code. " & _
            "Buy the program and enter your registration code to convert larger projects."
    End Sub

    Private Sub btnBuy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        BuyProgram()
    End Sub

    Private Sub btnEnterCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnterCode.Click
        UnlockProgram()
    End Sub

End Class
