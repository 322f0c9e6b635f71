''' <summary>
''' Shows one compiler error record, chosen by the id given to the constructor, in a details form.
''' On load it reads one database row, fills the labels, title and two code editors, then sizes the
''' labels and stacks them down the form so its height fits the text. The same id is used when
''' printing and when opening the line fix history form.
''' </summary>
Public Class frmCompilerError

    Private mCompilerErrorId As Integer

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor first so the designer controls exist before the id
    ''' is stored.
    ''' </summary>
    Public Sub New(ByVal compilerErrorId As Integer)
        Me.New()
        mCompilerErrorId = compilerErrorId

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modVbtocs.MouseBusy()

        llLineFixHistory.Visible = False

        ' The query's eight columns are read by position below, so their order must match the
        ' indexes used.
        Dim sql As String = "select command_, arg_1, arg_2, arg_3, replacement_text, message_, arg_4, arg_5 from code_inspector_compiler_error where code_inspector_compiler_error_id = " & mCompilerErrorId

        Dim row As DataRow = ModDatabaseCommon.ExecSqlReturnFirstRow(sql)

        lblErrorCode.Text = CStr(row(0))

        'Text view
        seCSharp.Text = CStr(row(1))
        If row(2) <> 0 Then
            seCSharp.Document.Lines.Item(0).CustomLineNumber = CStr(row(2))
        End If
        If row.IsNull(3) Then
            lblDescription.Text = String.Empty
        Else
            lblDescription.Text = CStr(row(3))
        End If

        If row.IsNull(4) Then
            lblFile.Text = String.Empty
        Else
            lblFile.Text = CStr(row(4))

        End If

        lblSeverityPrompt.Text = CStr(row(5))


        Text = StringTable.GetText(2089378746) & row(0)

        '2 view
        seVb.Text = CStr(row(6))
        If row(7) <> 0 Then
            seVb.Document.Lines.Item(0).CustomLineNumber = CStr(row(7))

        End If

        'set up sizes based on size of text

        lblFile.Height = modVbtocs.FindLabelHeight(lblFile)


        ' Each block sits below the previous one's measured bottom, so longer text pushes later
        ' blocks down.
        lblErrorTextPrompt.Top = lblFile.Top + lblFile.Height + 5
        lblDescription.Top = lblErrorTextPrompt.Top
        lblDescription.Height = modVbtocs.FindLabelHeight(lblDescription)

        ' An empty second snippet collapses the code panel, and the form height computed below
        ' shrinks with it.
        If seVb.Text.Trim.Length = 0 Then
            pnlCode.Height = 0
        End If

        pnlCode.Top = lblDescription.Top + lblDescription.Height + 15
        ' The form height covers the code panel, then the button row, then a 52-pixel margin.
        Me.Height = pnlCode.Top + pnlCode.Height + FlowLayoutPanel1.Height + 52

        modVbtocs.MouseNormal()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub PrintPreview(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Call ModPrintReports.PrintCompilerError(mCompilerErrorId)

    End Sub

    Private Sub PrintPreview2(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Call ModPrintReports.PrintCompilerError(mCompilerErrorId)

    End Sub

    Private Sub llLineFixHistory_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llLineFixHistory.LinkClicked

        Dim frm As New frmLineFixHistory(mCompilerErrorId)

        frm.Show()

    End Sub
   
End Class
