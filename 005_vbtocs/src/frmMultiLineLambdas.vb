Public Class frmMultiLineLambdas

    Public ProjectId As Integer

    Public Sub New(ByVal projectId As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ProjectId = projectId
    End Sub

    Private Sub frmMultiLineLambdas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load fires after the constructor has run, so ProjectId is already set here.
        LoadMlls()
    End Sub

    Private Sub LoadMlls()

    End Sub

End Class
