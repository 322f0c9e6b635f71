Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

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
            ' _components may be Nothing, so it is checked before Dispose is called on it.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' This runs on both paths, so the base form always releases its own resources whichever
        ' branch ran above.
        MyBase.Dispose(disposing)
    End Sub
#End Region
End Class
