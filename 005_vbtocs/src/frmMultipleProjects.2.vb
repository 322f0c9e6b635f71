Partial Public Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

#Region "Window Designer Start"

#End Region

End Class
