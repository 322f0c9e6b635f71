<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStringSubstitution
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStringSubstitution))
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label37 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtReplace = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CboSearchType = New System.Windows.Forms.ComboBox
        Me.TxtFind = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.FlpCodeToSearch = New System.Windows.Forms.FlowLayoutPanel
        Me.CboVBCS = New System.Windows.Forms.ComboBox
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel
        Me.ChkActive = New System.Windows.Forms.CheckBox
        Me.ChkMatchCase = New System.Windows.Forms.CheckBox
        Me.ChkIncludeComments = New System.Windows.Forms.CheckBox
        Me.ChkIncludeStringLiterals = New System.Windows.Forms.CheckBox
        Me.ChkMatchWord = New System.Windows.Forms.CheckBox
        Me.ChkSearchWebFiles = New System.Windows.Forms.CheckBox
        Me.GbTestStringReplacement = New System.Windows.Forms.GroupBox
        Me.LblSubstitutionResults = New System.Windows.Forms.Label
        Me.LlTest = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtAfter = New System.Windows.Forms.TextBox
        Me.TxtBefore = New System.Windows.Forms.TextBox
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.BtnOk = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlpCodeToSearch.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.GbTestStringReplacement.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label37)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3)
        Me.FlowLayoutPanel1.Controls.Add(Me.GbTestStringReplacement)
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(446, 404)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(3, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(421, 32)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Vb 6 string substitutions reduce the number of fixes you have to make manually. D" & _
            "o not use this feature if you are not sure what you are doing. The original code" & _
            " can be altered in undesirable ways."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtReplace, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CboSearchType, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtFind, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlpCodeToSearch, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 35)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(417, 116)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 26)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Where to  search "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtReplace
        '
        Me.TxtReplace.Location = New System.Drawing.Point(95, 85)
        Me.TxtReplace.Name = "txtReplace"
        Me.TxtReplace.Size = New System.Drawing.Size(311, 20)
        Me.TxtReplace.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Find"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Only in"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CboSearchType
        '
        Me.CboSearchType.FormattingEnabled = True
        Me.CboSearchType.Items.AddRange(New Object() {"Plain text", "Regular expression", "Wildcards (VB Like syntax)"})
        Me.CboSearchType.Location = New System.Drawing.Point(95, 3)
        Me.CboSearchType.Name = "cboSearchType"
        Me.CboSearchType.Size = New System.Drawing.Size(199, 21)
        Me.CboSearchType.TabIndex = 1
        Me.CboSearchType.Text = "Plain text"
        '
        'TxtFind
        '
        Me.TxtFind.Location = New System.Drawing.Point(95, 59)
        Me.TxtFind.Name = "txtFind"
        Me.TxtFind.Size = New System.Drawing.Size(311, 20)
        Me.TxtFind.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Replace"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlpCodeToSearch
        '
        Me.FlpCodeToSearch.Controls.Add(Me.CboVBCS)
        Me.FlpCodeToSearch.Location = New System.Drawing.Point(92, 27)
        Me.FlpCodeToSearch.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.FlpCodeToSearch.Name = "flpCodeToSearch"
        Me.FlpCodeToSearch.Size = New System.Drawing.Size(311, 26)
        Me.FlpCodeToSearch.TabIndex = 7
        '
        'CboVBCS
        '
        Me.CboVBCS.FormattingEnabled = True
        Me.CboVBCS.Items.AddRange(New Object() {"Vb.Net", "C#"})
        Me.CboVBCS.Location = New System.Drawing.Point(3, 3)
        Me.CboVBCS.Name = "cboVBCS"
        Me.CboVBCS.Size = New System.Drawing.Size(199, 21)
        Me.CboVBCS.TabIndex = 7
        Me.CboVBCS.Text = "Vb.Net"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.ChkActive)
        Me.FlowLayoutPanel3.Controls.Add(Me.ChkMatchCase)
        Me.FlowLayoutPanel3.Controls.Add(Me.ChkIncludeComments)
        Me.FlowLayoutPanel3.Controls.Add(Me.ChkIncludeStringLiterals)
        Me.FlowLayoutPanel3.Controls.Add(Me.ChkMatchWord)
        Me.FlowLayoutPanel3.Controls.Add(Me.ChkSearchWebFiles)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(3, 157)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(406, 50)
        Me.FlowLayoutPanel3.TabIndex = 9
        '
        'ChkActive
        '
        Me.ChkActive.AutoSize = True
        Me.ChkActive.Checked = True
        Me.ChkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkActive.Location = New System.Drawing.Point(3, 3)
        Me.ChkActive.Name = "chkActive"
        Me.ChkActive.Size = New System.Drawing.Size(56, 17)
        Me.ChkActive.TabIndex = 1
        Me.ChkActive.Text = "Active"
        Me.ChkActive.UseVisualStyleBackColor = True
        '
        'ChkMatchCase
        '
        Me.ChkMatchCase.AutoSize = True
        Me.ChkMatchCase.Location = New System.Drawing.Point(65, 3)
        Me.ChkMatchCase.Name = "chkMatchCase"
        Me.ChkMatchCase.Size = New System.Drawing.Size(82, 17)
        Me.ChkMatchCase.TabIndex = 4
        Me.ChkMatchCase.Text = "Match case"
        Me.ChkMatchCase.UseVisualStyleBackColor = True
        '
        'ChkIncludeComments
        '
        Me.ChkIncludeComments.AutoSize = True
        Me.ChkIncludeComments.Location = New System.Drawing.Point(153, 3)
        Me.ChkIncludeComments.Name = "chkIncludeComments"
        Me.ChkIncludeComments.Size = New System.Drawing.Size(112, 17)
        Me.ChkIncludeComments.TabIndex = 5
        Me.ChkIncludeComments.Text = "Include comments"
        Me.ChkIncludeComments.UseVisualStyleBackColor = True
        '
        'ChkIncludeStringLiterals
        '
        Me.ChkIncludeStringLiterals.AutoSize = True
        Me.ChkIncludeStringLiterals.Location = New System.Drawing.Point(271, 3)
        Me.ChkIncludeStringLiterals.Name = "chkIncludeStringLiterals"
        Me.ChkIncludeStringLiterals.Size = New System.Drawing.Size(121, 17)
        Me.ChkIncludeStringLiterals.TabIndex = 8
        Me.ChkIncludeStringLiterals.Text = "Include results insde  string literals"
        Me.ChkIncludeStringLiterals.UseVisualStyleBackColor = True
        '
        'ChkMatchWord
        '
        Me.ChkMatchWord.AutoSize = True
        Me.ChkMatchWord.Location = New System.Drawing.Point(3, 26)
        Me.ChkMatchWord.Name = "chkMatchWord"
        Me.ChkMatchWord.Size = New System.Drawing.Size(113, 17)
        Me.ChkMatchWord.TabIndex = 6
        Me.ChkMatchWord.Text = "Match whole word"
        Me.ChkMatchWord.UseVisualStyleBackColor = True
        '
        'ChkSearchWebFiles
        '
        Me.ChkSearchWebFiles.AutoSize = True
        Me.ChkSearchWebFiles.Location = New System.Drawing.Point(122, 26)
        Me.ChkSearchWebFiles.Name = "chkSearchWebFiles"
        Me.ChkSearchWebFiles.Size = New System.Drawing.Size(169, 17)
        Me.ChkSearchWebFiles.TabIndex = 9
        Me.ChkSearchWebFiles.Text = "Search web files"
        Me.ChkSearchWebFiles.UseVisualStyleBackColor = True
        Me.ChkSearchWebFiles.Visible = False
        '
        'GbTestStringReplacement
        '
        Me.GbTestStringReplacement.Controls.Add(Me.LblSubstitutionResults)
        Me.GbTestStringReplacement.Controls.Add(Me.LlTest)
        Me.GbTestStringReplacement.Controls.Add(Me.Label6)
        Me.GbTestStringReplacement.Controls.Add(Me.Label5)
        Me.GbTestStringReplacement.Controls.Add(Me.TxtAfter)
        Me.GbTestStringReplacement.Controls.Add(Me.TxtBefore)
        Me.GbTestStringReplacement.Location = New System.Drawing.Point(3, 213)
        Me.GbTestStringReplacement.Name = "gbTestStringReplacement"
        Me.GbTestStringReplacement.Size = New System.Drawing.Size(426, 150)
        Me.GbTestStringReplacement.TabIndex = 10
        Me.GbTestStringReplacement.TabStop = False
        Me.GbTestStringReplacement.Text = "Test String Replacements"
        '
        'LblSubstitutionResults
        '
        Me.LblSubstitutionResults.AutoSize = True
        Me.LblSubstitutionResults.ForeColor = System.Drawing.Color.Navy
        Me.LblSubstitutionResults.Location = New System.Drawing.Point(39, 127)
        Me.LblSubstitutionResults.Name = "lblSubstitutionResults"
        Me.LblSubstitutionResults.Size = New System.Drawing.Size(116, 13)
        Me.LblSubstitutionResults.TabIndex = 5
        Me.LblSubstitutionResults.Text = "{0} substitutions were made"
        Me.LblSubstitutionResults.Visible = False
        '
        'LlTest
        '
        Me.LlTest.AutoSize = True
        Me.LlTest.Location = New System.Drawing.Point(5, 127)
        Me.LlTest.Name = "llTest"
        Me.LlTest.Size = New System.Drawing.Size(28, 13)
        Me.LlTest.TabIndex = 4
        Me.LlTest.TabStop = True
        Me.LlTest.Text = "Test"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(214, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "After substitutions"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(2, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Before substitutions"
        '
        'TxtAfter
        '
        Me.TxtAfter.Location = New System.Drawing.Point(216, 37)
        Me.TxtAfter.Multiline = True
        Me.TxtAfter.Name = "txtAfter"
        Me.TxtAfter.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtAfter.Size = New System.Drawing.Size(205, 86)
        Me.TxtAfter.TabIndex = 1
        '
        'TxtBefore
        '
        Me.TxtBefore.ForeColor = System.Drawing.SystemColors.ScrollBar
        Me.TxtBefore.Location = New System.Drawing.Point(3, 37)
        Me.TxtBefore.Multiline = True
        Me.TxtBefore.Name = "txtBefore"
        Me.TxtBefore.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtBefore.Size = New System.Drawing.Size(205, 86)
        Me.TxtBefore.TabIndex = 0
        Me.TxtBefore.Text = "Paste an expression  in this region  to test  this substitution. When watching sp" & _
            "ecific files,make this one file with all the code you want to run the substituti" & _
            "on on."
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.BtnOk)
        Me.FlowLayoutPanel2.Controls.Add(Me.BtnCancel)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 369)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(397, 35)
        Me.FlowLayoutPanel2.TabIndex = 7
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(3, 8)
        Me.BtnOk.Name = "btnOk"
        Me.BtnOk.Size = New System.Drawing.Size(75, 23)
        Me.BtnOk.TabIndex = 0
        Me.BtnOk.Text = "Ok"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(84, 8)
        Me.BtnCancel.Name = "btnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'frmStringSubstitution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(438, 416)
        Me.ControlBox = False
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStringSubstitution"
        Me.Text = "String Substitution"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlpCodeToSearch.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.GbTestStringReplacement.ResumeLayout(False)
        Me.GbTestStringReplacement.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboSearchType As System.Windows.Forms.ComboBox
    Friend WithEvents ChkActive As System.Windows.Forms.CheckBox
    Friend WithEvents TxtReplace As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtFind As System.Windows.Forms.TextBox
    Friend WithEvents CboVBCS As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ChkMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents ChkIncludeComments As System.Windows.Forms.CheckBox
    Friend WithEvents ChkMatchWord As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents ChkIncludeStringLiterals As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ChkSearchWebFiles As System.Windows.Forms.CheckBox
    Friend WithEvents FlpCodeToSearch As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GbTestStringReplacement As System.Windows.Forms.GroupBox
    Friend WithEvents LblSubstitutionResults As System.Windows.Forms.Label
    Friend WithEvents LlTest As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtAfter As System.Windows.Forms.TextBox
    Friend WithEvents TxtBefore As System.Windows.Forms.TextBox
End Class
