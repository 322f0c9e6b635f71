''' <summary>
''' Shows one compiler error and its stored fix. The id constructor must chain to the parameterless
''' one so the designer controls exist before it loads the first matching row of a join, copies its
''' fields into editors and labels, and marks where the two C# texts differ. Cancel closes the form.
''' </summary>
Public Class frmCompilerErrorFix
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Sub New(ByVal compilerErrorId As Integer)
        Me.New()

        ' The id is concatenated into the query as integer text.
        Dim sql As String = _
          "select CSharpEquivalent, VBText, VBSeverity, VBTargetLine, VBIdent, FixCode, DateEvent, Server, ErrorResolutionFiles.CodeSegment " & _
          "from CompilerErrors inner join ErrorResolutionFiles " & _
          "on CompilerErrors.ID = ErrorResolutionFiles.CompilerErrorId " & _
          "where ErrorResolutionFiles.CompilerErrorId=" & CStr(compilerErrorId)
        Dim rec As DataRow = ModDatabaseCommon.ExecSqlReturnFirstRow(sql)

        ' Fields are read by position in the select list, so reordering that list changes what
        ' each control shows.
        Me.SeCSharpAfter.Text = CStr(rec(0))
        Me.SeCSharpBefore.Text = CStr(rec(1))
        Me.LblCsLineNumberBefore.Text = CStr(rec(3))
        Me.LblCsLineNumberAfter.Text = CStr(rec(3))
        Me.TxtErrorText.Text = CStr(rec(1))
        Me.LblErrorCode.Text = CStr(rec(4))
        Me.SeVb.Text = CStr(rec(5))
        Me.LblVbLineNumber.Text = CStr(rec(6))
        Me.LblSeverityPrompt.Text = CStr(rec(2))

        ' Highlight the relevant identifier.
        Dim startSel As Integer = -1
        Dim endSel As Integer = -1
        ' Finds the first differing index from the front and the last from the back. For example,
        ' "a = b;" against "a = cd;" gives start 4 and end 5, selecting "cd".
        For i As Integer = 0 To Len(Me.SeCSharpBefore.Text) - 1
            If Me.SeCSharpAfter.Text.Length - 1 > i AndAlso Me.SeCSharpBefore.Text.Chars(i) <> Me.SeCSharpAfter.Text.Chars(i) AndAlso startSel = -1 Then
                startSel = i
            End If
            If Len(Me.SeCSharpAfter.Text) - i - 1 > 0 AndAlso Me.SeCSharpBefore.Text.Chars(Len(Me.SeCSharpBefore.Text) - i - 1) <> Me.SeCSharpAfter.Text.Chars(Len(Me.SeCSharpAfter.Text) - i - 1) AndAlso endSel = -1 Then
                endSel = Len(Me.SeCSharpAfter.Text) - i - 1
            End If
        Next
        ' A single-character difference gives start equal to end, so nothing is selected.
        If startSel <> -1 AndAlso _
          endSel <> -1 AndAlso _
          startSel < endSel Then
            Me.SeCSharpAfter.SelectedView.Selection.SelectRange(startSel, endSel - startSel + 1, ActiproSoftware.SyntaxEditor.SelectionModes.Block)
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

End Class
