''' <summary>
''' Runs a project check in a separate converter process and shows its results. The first time the
''' form is activated, it detects the Visual Studio version, stores that version and a not-converted
''' status for the project, attaches the window handle and starts the process. The process reports
''' back through window messages. WndProc builds these into an event type, two data strings and a
''' message, then passes them to CheckCodeEventHandler. That handler counts problems per severity,
''' tracks the worst severity in _lastSeverity and, on cc_Finished, swaps pnlChecking for
''' pnlResults. It then applies the after-checking setting, which may open the problems view or
''' start conversion.
''' </summary>
Public Class frmCheckingStatus
	Private canceling As Boolean = False
	Private projectId As Integer
	Private fileName As String
	Private startDateTime As DateTime
	''' <summary>
	''' 999 means no problem has been counted yet; otherwise 1 is critical, 2 high, 3 medium and 4
	''' low. The value only ever goes down, so it holds the worst severity seen, and cc_Finished
	''' uses it to choose the message row and the automatic action.
	''' </summary>
	Private _lastSeverity As Integer = 999

	''' <summary>
	''' True while Load fills and presets cboAfterChecking, so that its SelectedIndexChanged handler
	''' does not save settings during setup.
	''' </summary>
	Private ignore_change_finished As Boolean
	''' <summary>
	''' Activated fires every time the form gets focus; this flag makes the check start on the first
	''' activation only.
	''' </summary>
	Private autoStart As Boolean = True

	Private useVbVersion As VisualStudioVersionEnum

	Public frmProjectConversionResults As frmProjectConversionResults

	Private processPhp As Process

	Private gInternalEventType As CheckEventType

	''' <summary>
	''' Buffers that WndProc fills across many messages; they keep their contents until a VBTOCS_MSG
	''' hands them to CheckCodeEventHandler.
	''' </summary>
	Private data1Line As String
	Private data2Line As String
	Private msgLine As String

	Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	Sub New(ByVal projectId As Integer, ByVal fileName As String)
		Me.New()

		Me.projectId = projectId
		Me.fileName = fileName
	End Sub

	Private Sub frmCheckingStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Me.ignore_change_finished = True
		Me.pnlChecking.BackColor = modVbtocs.NAV_COLOR
		Me.pnlResults.BackColor = modVbtocs.NAV_COLOR
		' The width just fits lvSeverity; the height adds the non-client size (Height minus
		' ClientSize.Height) to the client area needed.
		Me.Width = Me.lvSeverity.Width + Me.lvSeverity.Left + 1
		Me.Height = pnlChecking.Top + pnlChecking.Height + Me.sbStatus.Height + Me.Height - Me.ClientSize.Height

		Dim BtnBorder As Integer
		' Splits the spare height of pnlChecking into four equal gaps. For example, a panel of 300
		' with a list of 150, buttons of 30 each and a bar of 20 gives (300-150-30-30-20)/4 =
		' 17.5, which CInt rounds to 18.
		BtnBorder = CInt((Me.pnlChecking.Height - Me.lvSeverity.Height - Me.pbStatus.Height - Me.btnConvert.Height - Me.btnViewProblems.Height) / 4)

		Me.btnViewProblems.Top = CInt(Me.lvSeverity.Height + Me.lvSeverity.Top + BtnBorder)
		Me.btnConvert.Top = CInt(Me.btnViewProblems.Height + Me.btnViewProblems.Top + BtnBorder)
		Me.pbStatus.Top = CInt(Me.btnConvert.Height + Me.btnConvert.Top + BtnBorder)

		Dim buttonBorder As Integer
		' Leaves a 5% margin on each side, so a list 200 wide gives buttons 180 wide, starting 10
		' in from its left edge.
		buttonBorder = CInt(Me.lvSeverity.Width * 0.05)
		Me.btnConvert.Left = Me.lvSeverity.Left + buttonBorder
		Me.btnConvert.Width = Me.lvSeverity.Width - 2 * buttonBorder
		Me.btnViewProblems.Left = Me.btnConvert.Left
		Me.btnViewProblems.Width = Me.btnConvert.Width
		Me.pbStatus.Width = Me.btnConvert.Width
		Me.pbStatus.Left = Me.btnConvert.Left

		Me.cboAfterChecking.Width = Me.pbStatus.Width
		' The combo takes the progress bar's place; cc_Finished hides the bar and enables the
		' combo.
		Me.cboAfterChecking.Location = Me.pbStatus.Location

		' pnlResults covers pnlChecking exactly, so switching Visible between them switches the
		' view.
		Me.pnlResults.Location = Me.pnlChecking.Location
		Me.pnlResults.Size = Me.pnlChecking.Size

		Me.pnlChecking.Visible = True
		Me.pnlResults.Visible = False
		Me.pbStatus.Visible = True
		Me.btnConvert.Enabled = False
		Me.btnViewProblems.Enabled = False
		Me.cboAfterChecking.Enabled = False
		Me.lblCheckPicture.Visible = False
		Me.lblWarningPicture.Visible = True
		Me.lblCheckPicture.Location = Me.lblWarningPicture.Location

		' Free edition greys list items 2 and 3, Lite greys only item 3, and each greyed item gets
		' bwCw appended.
		If (modVbtocs.Edition = ProductEdition.Free) Then
			Me.lvSeverity.Items(3).ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.GrayText)
			Me.lvSeverity.Items(2).ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.GrayText)
			Me.lvSeverity.Items(3).Text &= bwCw
			Me.lvSeverity.Items(2).Text &= bwCw
		ElseIf (modVbtocs.Edition = ProductEdition.Lite) Then
			Me.lvSeverity.Items(3).ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.GrayText)
			Me.lvSeverity.Items(3).Text &= bwCw
		End If

		Me.pnlChecking.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top
		Me.pnlResults.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top
		Me.lvSeverity.Anchor = AnchorStyles.Left Or AnchorStyles.Top

		Dim hash As Hashtable = ModOleDb.GetRow(bwGa, Me.projectId)
		' frmProjectConversionResults must be set before Show for this branch to apply, as
		' llRecheck_LinkClicked does.
		If (Not Me.frmProjectConversionResults Is Nothing) Then
			Me.lblHeader.Text = bwCH & hash(bwCg) & bwGb
			Me.Text = bwCH & IO.Path.GetFileName(Me.fileName)
		Else
			Me.lblHeader.Text = bwGh & hash(bwCg) & bwGb
			Me.btnViewProblems.Text = bwEn
			Me.Text = bwGh & IO.Path.GetFileName(Me.fileName)
		End If
		modVbtocs.LoadComboBox(Me.cboAfterChecking, ApplicationSettings.AfterCheckingOptions)

		Me.cboAfterChecking.Items(0) = bwDh

		Dim afterVal As String

		' A stored value equal to bwGd is shown as bwDh; the selection handler maps bwDx to bwGe
		' when saving.
		afterVal = ApplicationSettings.GetAfterCheckingOption()
		If CStr(afterVal) = bwGd Then
			Me.cboAfterChecking.Text = bwDh
		Else
			Me.cboAfterChecking.Text = afterVal
		End If

		Me.ignore_change_finished = False

	End Sub

	''' <summary>
	''' Callers pass 0 to 3 for critical, high, medium and low; item 4 holds the total and goes up
	''' on every call. The counts are parsed from the subitem text, so that text must stay an
	''' integer.
	''' </summary>
	Private Sub IncrementSeverityCount(ByVal index As Integer)
		Dim lvi As ListViewItem

		lvi = Me.lvSeverity.Items(index)
		lvi.SubItems(1).Text = CStr(CInt(lvi.SubItems(1).Text) + 1)

		lvi = Me.lvSeverity.Items(4)
		lvi.SubItems(1).Text = CStr(CInt(lvi.SubItems(1).Text) + 1)
		Me.lvSeverity.Refresh()
	End Sub

	''' <summary>
	''' Called by WndProc for each completed event, and directly by Form1_Activated when the process
	''' does not start. The first Select handles status-only events and mostly exits; any event it
	''' does not exit on falls through to the second Select.
	''' </summary>
	Public Sub CheckCodeEventHandler(ByVal eventtype As CheckEventType, ByVal obj1 As Object, ByVal obj2 As Object, ByVal msg As String)
		Try

			If Me.canceling Then
				Me.Cursor = Cursors.Arrow
				Me.Close()
			End If


			Select Case eventtype
				Case CheckEventType.cc_FinishedCheckProject
					UpdateStatusBar(msg)
					Exit Sub

				Case CheckEventType.cc_finishedsearchproject
					UpdateStatusBar(bwGh & msg)
					Exit Sub

				Case CheckEventType.cc_finishedsearchversion
					UpdateStatusBar(msg)
					Exit Sub

				Case CheckEventType.cc_AddProblem

					' obj1 is shown in the status bar; obj2 is the line count added to lblLines.
					UpdateStatusBar(bwGr & obj1)
					' lblLines accumulates obj2. In release builds, exceeding
					' ModCommon.TrialLines shows the trial limit dialog and closes the
					' form.
					Me.lblLines.Text = CStr(CInt(Me.lblLines.Text) + CInt(obj2))

					If ModCommon.IsTrialVersion AndAlso CInt(Me.lblLines.Text) > ModCommon.TrialLines Then
						modVbtocs.MouseNormal()
						Dim f As New frmTrialLimitExceeded
						f.ShowDialog()
						Me.Close()
					End If

					Me.lblLines.Refresh()

				Case CheckEventType.cc_filesearchstarted
					Exit Sub
				Case CheckEventType.cc_filesearchstartedversion
					UpdateStatusBar(bwGs & msg)
					Exit Sub
			End Select


			Select Case eventtype

				Case CheckEventType.cc_filesearchfinished

					' obj1 is a problem type that GetIssuePriority maps to a severity. For
					' example, a low, then a high, then a medium problem set _lastSeverity to 4,
					' then 2, and it stays 2.
					Select Case ModDatabase.GetIssuePriority(CType(CInt(obj1), ProblemTypes))
						Case Severity.Critical
							IncrementSeverityCount(0)
							Me.lvSeverity.Items(0).BackColor = Color.Salmon
							_lastSeverity = 1
						Case Severity.High
							IncrementSeverityCount(1)
							If _lastSeverity > 2 Then _lastSeverity = 2
						Case Severity.Low
							IncrementSeverityCount(3)
							If _lastSeverity > 4 Then _lastSeverity = 4
						Case Severity.Medium
							IncrementSeverityCount(2)
							If _lastSeverity > 3 Then _lastSeverity = 3
					End Select

					' Lets the list repaint between messages from the process.
					Application.DoEvents()


				Case CheckEventType.cc_ProjectFinished

					UpdateStatusBar(bwGj)

				Case CheckEventType.cc_Finished

					Me.pbStatus.Visible = False

					Me.Cursor = Cursors.Arrow

					UpdateStatusBar(bwGp)

					Me.lblEstimatedTimeLeft.Text = bwzf
					Me.Timer1.Enabled = False 'Time stays stopped at 00000

					Application.DoEvents()

					' Any value below 999 means at least one problem was counted.
					If _lastSeverity < 999 Then
						Me.lblWarningPicture.Visible = True
						Me.lblCheckPicture.Visible = False


						Dim soptString As String
						Dim soptRow As DataRow

						' The message row is looked up by bwRd followed by the severity number;
						' column 1 fills lblMessage and column 2 becomes the form title.
						soptString = bwRd & _lastSeverity
						soptRow = ModDatabaseCommon.ExecSqlReturnFirstRow(soptString)

						Me.lblMessage.Text = CStr(soptRow(1))
						Me.Text = CStr(soptRow(2))
						If _lastSeverity = 1 Then Me.btnConvert.Enabled = False

						' ConvertIfNoCriticalOrHigh converts only when the worst problem is medium
						' or low; ConvertIfNoCritical converts only when it is low. These actions
						' run before the panels below are swapped.
						Select Case ApplicationSettings.AfterCheckingForProblemsAction
							Case ConvertMode.ShowProblems
								Me.btnViewProblems_Click()
							Case ConvertMode.ConvertIfNoCriticalOrHigh
								If _lastSeverity = 3 OrElse _lastSeverity = 4 Then
									Me.btnConvert_Click()
								End If
							Case ConvertMode.ConvertIfNoCritical
								If _lastSeverity = 4 Then
									Me.btnConvert_Click()
								End If

							Case ConvertMode.NeverConvert
								'Do not convert
							Case Else
								' nothing to do
						End Select
					Else
						Me.lblWarningPicture.Visible = False
						Me.lblCheckPicture.Visible = True

						Me.lblMessage.Text = bwEl
						Me.btnViewProblems.Text = bwEf
						' With no problems, both convert modes start conversion straight away.
						Select Case ApplicationSettings.AfterCheckingForProblemsAction
							Case ConvertMode.ShowProblems
								'Do nothing
							Case ConvertMode.ConvertIfNoCriticalOrHigh
								Me.btnConvert_Click()
							Case ConvertMode.ConvertIfNoCritical
								Me.btnConvert_Click()
							Case ConvertMode.NeverConvert
								'Do not convert
							Case Else
								' nothing to do
						End Select
					End If

					Me.pnlChecking.Visible = False
					Me.pnlResults.Visible = True

					' Sizes lblMessage to fit its text plus 20 pixels.
					Me.lblMessage.Height = modVbtocs.FindLabelHeight(Me.lblMessage) + 20

					Me.btnConvert.Top = Me.btnViewProblems.Top + Me.btnViewProblems.Height + 10

					Me.btnConvert.Enabled = True
					Me.btnViewProblems.Enabled = True
					Me.cboAfterChecking.Enabled = True

					Me.cboAfterChecking.Visible = True

					modVbtocs.MouseNormal()

				Case CheckEventType.cc_filebeingsearched
					Exit Sub
				Case CheckEventType.cc_PercentDone
					' obj1 is a fraction scaled to a percentage, so 0.42 becomes 42.
					Me.pbStatus.Value = CInt(CDbl(obj1) * 100)
					Me.pbStatus.Refresh()
				Case CheckEventType.cc_addproject, CheckEventType.cc_updateproject, CheckEventType.cc_finishedreadproject, CheckEventType.cc_FileByFileProject, CheckEventType.cc_VersionProject, CheckEventType.cc_StartingProcessing

			End Select

		Catch ex As Exception
		End Try
	End Sub

	Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		If Not autoStart Then
			Return
		End If
		' startDateTime is the base for both the elapsed time and the remaining-time estimate.
		startDateTime = Now()

		UpdateStatusBar(bwGT)
		autoStart = False
		Me.Timer1.Enabled = True
		Me.Cursor = Cursors.WaitCursor
		Application.DoEvents()
		' The detected version is stored here, passed to the process and reused by the results and
		' converting forms.
		Me.useVbVersion = ModCommon.ProjectFileVersion(Me.fileName)

		UpdateStatusBar(bwGC + ModCommon.VisualStudioVersionToString(Me.useVbVersion) + bwGU)

		ModDatabaseCommon.UpdateProjectVisualStudioVersion(Me.projectId, Me.useVbVersion)

		ModDatabaseCommon.UpdateProjectStatus(Me.projectId, ProjectStatus.Not_Converted)
		Dim errKind As ProblemTypes
		' The handle is attached before the process starts because the process receives
		' Handle.ToInt32 as the target for its messages.
		SentMessageTarget.Attach(Me.Handle)
		Me.processPhp = modVbtocs.StartConverterProcess(Me.projectId, Me.Handle.ToInt32(), Me.useVbVersion, bwGN, errKind)

		' If the process did not start, errKind is recorded as one problem and the check is
		' finished, so the form still goes through the results path.
		If Me.processPhp Is Nothing Then
			CheckCodeEventHandler(CheckEventType.cc_filesearchfinished, errKind, Nothing, String.Empty)
			CheckCodeEventHandler(CheckEventType.cc_Finished, Nothing, Nothing, String.Empty)
			Exit Sub
		End If
	End Sub

	''' <summary>
	''' Messages from the process follow this pattern: a START message clears a buffer, each OBJ1,
	''' OBJ2 or MSG message appends one character decoded from LParam, and VBTOCS_MSG dispatches the
	''' event. Sending "ab" as obj1 takes START_OBJ1, then OBJ1 with a, then OBJ1 with b. SQL and
	''' assembly-id requests are served for the process, and every message still reaches the base
	''' WndProc.
	''' </summary>
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		Dim num As Integer
		Dim char2 As Integer
		Select Case m.Msg
			Case VBTOCS_MSG
				CheckCodeEventHandler(gInternalEventType, data1Line, data2Line, msgLine)
			Case VBTOCS_MSG_START_OBJ1
				data1Line = String.Empty
			Case VBTOCS_MSG_OBJ1
				modVbtocs.ExtractMessageData(m.LParam.ToInt32(), num, char2)
				data1Line &= Chr(char2)
			Case VBTOCS_MSG_START_OBJ2
				data2Line = String.Empty
			Case VBTOCS_MSG_OBJ2
				modVbtocs.ExtractMessageData(m.LParam.ToInt32(), num, char2)
				data2Line &= Chr(char2)
			Case VBTOCS_MSG_START_MSG
				msgLine = String.Empty
			Case VBTOCS_MSG_MSG
				modVbtocs.ExtractMessageData(m.LParam.ToInt32(), num, char2)
				msgLine &= Chr(char2)
			Case VBTOCS_MSG_EVENT
				modVbtocs.ExtractMessageData(m.LParam.ToInt32(), num, char2)
				' The event code is taken from the char2 part of the decoded LParam.
				Me.gInternalEventType = CType(char2, CheckEventType)
			Case VBTOCS_MSG_PROJECTID
				num = m.LParam.ToInt32()
				' Replaces projectId, which the buttons and links use afterwards.
				Me.projectId = num
			Case VBTOCS_MSG_EXECSQL
				Dim w As Integer = m.LParam.ToInt32()
				modVbtocs.RemoteExecuteSql(w)
			Case VBTOCS_MSG_EXECSQL_RETURN_DATATABLE
				Dim Pid As Integer = m.LParam.ToInt32()
				modVbtocs.RemoteExecuteSqlReturnDataTable(Pid)
			Case VBTOCS_MSG_GET_ASSEMBLY_ID
				modVbtocs.ProvideRequestedAssemblyId(m.LParam.ToInt32())
		End Select
		MyBase.WndProc(m)
	End Sub

	''' <summary>
	''' Each status change also refreshes the elapsed time.
	''' </summary>
	Private Sub UpdateStatusBar(ByVal msg As String)
		Me.sbpStatus.Text = msg
		UpdateStatusBarTime()
	End Sub

	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		UpdateStatusBar(bwDL)
		' CheckCodeEventHandler closes the form when the next event arrives.
		Me.canceling = True
	End Sub

	''' <summary>
	''' The remaining time is elapsed × (100 − percent) / percent. For example, 25% done after 2
	''' minutes gives 2 × 75 / 25 = 6 minutes. At 0% it shows bwEE instead, which also avoids
	''' dividing by zero.
	''' </summary>
	Private Sub UpdateLinesLeft()
		If Me.pbStatus.Value = 0 Then
			Me.lblEstimatedTimeLeft.Text = bwEE
			Exit Sub
		End If

		Dim msleft As Object
		' The quotient is a tick count that TimeSpan turns into a duration.
		msleft = (CLng(100 - Me.pbStatus.Value) * (Now.Ticks - Me.startDateTime.Ticks)) / CLng(Me.pbStatus.Value)
		Dim span As New TimeSpan(msleft)

		If span.TotalMinutes < 1 Then
			Me.lblEstimatedTimeLeft.Text = bwEu
		Else
			Me.lblEstimatedTimeLeft.Text = span.Minutes & bwGf
		End If
		Me.lblEstimatedTimeLeft.Refresh()
	End Sub


	''' <summary>
	''' Minutes and seconds each get bwZu in front when below 10 and are joined by bwGg. The
	''' TimeSpan Minutes part wraps at 60, so 65 minutes shows as 5.
	''' </summary>
	Private Function GetElapsedTimeString() As String
		Dim staticspan As New TimeSpan(Now.Ticks - Me.startDateTime.Ticks)


		Dim str As String

		str = String.Empty
		If (staticspan.Minutes < 10) Then
			str &= bwZu
		End If
		str &= staticspan.Minutes.ToString & bwGg
		If (staticspan.Seconds < 10) Then
			str &= bwZu
		End If
		str &= staticspan.Seconds.ToString
		Return str
	End Function


	Private Sub UpdateStatusBarTime()
		Me.sbpTime.Text = GetElapsedTimeString()
		Application.DoEvents()
	End Sub

	''' <summary>
	''' While the check runs, each tick refreshes the elapsed time and the estimate.
	''' </summary>
	Private Sub TiimerTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		UpdateStatusBarTime()
		UpdateLinesLeft()
	End Sub


	''' <summary>
	''' The parameterless overload exists so cc_Finished can call it directly.
	''' </summary>
	Private Sub btnViewProblems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewProblems.Click
		Me.btnViewProblems_Click()
	End Sub

	''' <summary>
	''' With no linked results form, opens a new one on the problems view; otherwise reloads the
	''' linked form's data and shows its first problem. Either way, this form closes.
	''' </summary>
	Private Sub btnViewProblems_Click()
		Try
			modVbtocs.MouseBusy()
			If frmProjectConversionResults Is Nothing Then
				Dim p As New frmProjectConversionResults(Me.projectId, useVbVersion, InitialView.Problems)
				Me.Close()
				p.Show()
			Else
				With frmProjectConversionResults
					.LoadProjectData()
					.LoadFiles()
					.LoadProblems()
					.ReloadCurrentCodeFiles()
					.ShowProblem(0)
				End With

				Me.Close()

			End If

		Catch ex As Exception
			HandleException(ex)
		End Try
	End Sub

	Private Sub btnConvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvert.Click
		Me.btnConvert_Click()
	End Sub

	''' <summary>
	''' When the setting is on and the worst problem is high or critical, the warning dialog decides
	''' whether to go on. The method then closes this form, runs frmConverting modally, and opens a
	''' results form on the files view only if none was linked.
	''' </summary>
	Private Sub btnConvert_Click()
		If ApplicationSettings.WarnConvertingHighSeverityProblems Then
			If _lastSeverity = 2 OrElse _lastSeverity = 1 Then
				Dim f As New frmHighSeverityWarning
				f.ShowDialog()

				If Not frmHighSeverityWarning.ShouldConvert Then
					Exit Sub
				End If
			End If
		End If

		Me.Close()

		Dim frmConverting As New frmConverting(Me.projectId, Me.useVbVersion)
		frmConverting.frmProjectConversionResults = Me.frmProjectConversionResults
		frmConverting.ShowDialog()

		If Me.frmProjectConversionResults Is Nothing Then
			modVbtocs.MouseBusy()

			Dim f As New frmProjectConversionResults(Me.projectId, Me.useVbVersion, InitialView.Files)
			f.Show()
		End If
	End Sub

	Private Sub frmCheckingStatus_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
		Try
			' Column 0 takes the list width minus column 1 and 10 pixels.
			Me.lvSeverity.Columns.Item(0).Width = Me.lvSeverity.Width - Me.lvSeverity.Columns.Item(1).Width - 10
		Catch ex As Exception

		End Try
	End Sub


	Private Sub llPrintableReport_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llPrintableReport.LinkClicked
		ModPrintReports.PrintProblemsBySeverity(Me.projectId, Me.fileName, 0)
	End Sub

	Private Sub llProjectSeverityOptions_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llProjectSeverityOptions.LinkClicked
		Try
			Dim f As New frmOptions
			f.InitialNode = bwIk
			f.Show()
		Catch ex As Exception
			HandleException(ex)
		End Try
	End Sub

	''' <summary>
	''' The new instance gets the same project, file and linked results form; its first activation
	''' starts a fresh check.
	''' </summary>
	Private Sub llRecheck_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llRecheck.LinkClicked
		Try
			Me.Close()
			Application.DoEvents()
			Dim f As New frmCheckingStatus(Me.projectId, Me.fileName)
			f.frmProjectConversionResults = Me.frmProjectConversionResults
			f.Show()
		Catch ex As Exception
			HandleException(ex)
		End Try
	End Sub

	''' <summary>
	''' Saves the choice straight away, except while Load is presetting the combo.
	''' </summary>
	Private Sub FrmcboAfterCheckingSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAfterChecking.SelectedIndexChanged
		Try
			If Not Me.ignore_change_finished Then

				Dim val As String

				val = Me.cboAfterChecking.Text
				If val = bwDx Then
					val = bwGe
				End If
				ApplicationSettings.SetAfterCheckingOption(val)

				ApplicationSettings.SaveSettings()
			End If
		Catch ex As Exception
			HandleException(ex)
		End Try

	End Sub
End Class
