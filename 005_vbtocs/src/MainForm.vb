''' <summary>
''' Form whose constructor only builds its controls through InitializeComponent.
''' </summary>
Friend NotInheritable Class MainForm

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

End Class
