''' <summary>
''' Shows one row of the CompilerErrors table, picked by the id given to the constructor, in a form
''' with labels and two code editors. On load it reads the row's columns by position and fills the
''' labels and editors. It then stacks the labels and the code panel vertically and sizes the form
''' to fit. The stored id is shared by the load, print and history-link handlers, so the
''' parameterless constructor leaves it at zero.
''' </summary>
Public Class frmCompilerError

    Private _compilerErrorId As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Chains to the designer constructor first, so the controls exist before the id is stored.
    ''' </summary>
    Public Sub New(ByVal compilerErrorId As Integer)
        Me.New()
        _compilerErrorId = compilerErrorId
    End Sub

#Region " Event Handlers "

    Private Sub frmCompilerError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ErrorLogger.SetBusyCursor()
        Me.llLineFixHistory.Visible = False

        Dim dr As DataRow
        ' The row is read by index 0 to 7 below, so the column order here must match those
        ' positions.
        Dim sql As String = "SELECT After_Line, TextCode, LineNumberInCode, Description, FilePath, ErrorText, TextCSCode, LineNumberInCSCode " & _
            "FROM CompilerErrors " & _
            "WHERE id = " & _compilerErrorId

        dr = ModDatabaseCommon.ExecSqlReturnFirstRow(sql)

        Me.lblErrorCode.Text = CStr(dr(0))
        Me.seCSharp.Text = CStr(dr(1))

        ' Zero means no line number was stored, so the editor keeps its default numbering.
        ' Otherwise the first line is relabelled, so a value of 120 makes numbering start at 120.
        If dr(2) <> 0 Then
            Me.seCSharp.Document.Lines.Item(0).CustomLineNumber = CStr(dr(2))
        End If

        If dr.IsNull(3) Then
            Me.lblDescription.Text = String.Empty
        Else
            Me.lblDescription.Text = CStr(dr(3))
        End If

        If dr.IsNull(4) Then
            Me.lblFile.Text = String.Empty
        Else
            Me.lblFile.Text = CStr(dr(4))
        End If

        Me.lblSeverityPrompt.Text = CStr(dr(5))

        Me.Text = "Compilation Errors: " & dr(0)

        Me.seVb.Text = CStr(dr(6))
        If dr(7) <> 0 Then
            Me.seVb.Document.Lines.Item(0).CustomLineNumber = CStr(dr(7))
        End If

        'adapt sizes
        Me.lblFile.Height = ErrorLogger.CalcHeight(Me.lblFile)
        ' Each element is placed below the previous one's recalculated height, so the heights must
        ' be computed in this order before the next Top is read.
        Me.lblErrorTextPrompt.Top = Me.lblFile.Top + Me.lblFile.Height + 5
        Me.lblDescription.Top = Me.lblErrorTextPrompt.Top
        Me.lblDescription.Height = ErrorLogger.CalcHeight(Me.lblDescription)

        ' With no VB text the code panel collapses to zero height, leaving only the labels and
        ' buttons.
        If Me.seVb.Text.Trim.Length = 0 Then
            Me.pnlCode.Height = 0
        End If
        Me.pnlCode.Top = Me.lblDescription.Top + lblDescription.Height + 15

        ' The form height adds the panel bottom, the button strip and a fixed 52-pixel margin.
        Me.Height = Me.pnlCode.Top + Me.pnlCode.Height + FlowLayoutPanel1.Height + 52
        ErrorLogger.SetDefaultCursor()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ReportCommands.ShowRecordDetail(_compilerErrorId)
    End Sub

    Private Sub cmdFindFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReportCommands.ShowRecordDetail(_compilerErrorId)
    End Sub

    Private Sub llLineFixHistory_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llLineFixHistory.LinkClicked
        ' Opens a modeless history window for the same error id.
        Dim lineFixHistory As New frmLineFixHistory(_compilerErrorId)
        lineFixHistory.Show()
    End Sub

#End Region
End Class
