<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Fields"

    ''' <summary>
    ''' This initializer runs before the constructor body, so the flag is already True before
    ''' InitializeComponent starts. Any handler that InitializeComponent raises while it sets
    ''' control properties will read True, not False.
    ''' </summary>
    Private _isInitialized As Boolean = True

    ''' <summary>
    ''' Shared, so every frmMain instance reads and writes the same key. It stays Nothing until
    ''' something assigns it. A second main window would overwrite the key the first one set.
    ''' </summary>
    Private Shared _selectedPanelKey As String

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Every WithEvents field (frmMain.Designer.vb) stays Nothing until InitializeComponent returns. Code added to
    ''' this constructor that touches a control must therefore come after that call. Handles clauses
    ''' are attached to each field at the moment it is assigned.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base class is always disposed, even if disposing the container
        ' throws. Without it, the form's window handle and child controls could stay alive after
        ' such an exception.
        Try
            ' When disposing is False, the call comes from the finalizer, and other managed
            ' objects may already be finalized, so the container must not be touched. The Nothing
            ' check covers a form whose designer code never created a container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base class releases the child controls through the Controls collection. Only
            ' non-control components held in the container need the separate call above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

End Class
