Public Class DetailForm
    ''' <summary>
    ''' Holds the constructor argument unchanged, with no range check against any list.
    ''' </summary>
    Public SelectedIndex As Integer

    Public Sub New(ByVal item As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SelectedIndex = item
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLocalData()
    End Sub

    Private Sub LoadLocalData()

    End Sub
End Class
