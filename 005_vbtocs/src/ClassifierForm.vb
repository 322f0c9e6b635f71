''' <summary>
''' Keeps the code passed at construction in InitialValue, set after InitializeComponent; loading
''' the form runs LoadForm.
''' </summary>
Public Class ClassifierForm

    Public InitialValue As Integer
    Public Sub New(ByVal currentCode As Integer)

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitialValue = currentCode
    End Sub

    Private Sub ClassifierForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadForm()
    End Sub

    Private Sub LoadForm()

    End Sub


End Class
