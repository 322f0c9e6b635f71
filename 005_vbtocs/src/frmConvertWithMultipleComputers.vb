''' <summary>
''' A form that follows a project group's conversion across several computers by polling the
''' database on a timer. The constructor runs one statement with the group id, then reads the
''' remaining-project value and the group's project count. The first Activated event records the
''' start time and sizes the progress bar. Each Timer1 tick refreshes the per-project list and the
''' bar, then the elapsed time and, while mConverting holds, the estimated time left.
''' ConversionFinish and StopConversion each run a statement keyed by mRemainProject, disable the
''' timer and clear mConverting.
''' </summary>
Public Class frmConvertWithMultipleComputers

    Private mStartTime As Date 'Time of conversion start.
    Private mProjectGroupId As Integer
    ''' <summary>
    ''' Taken from the first column of the constructor's query and appended to the SQL run by
    ''' polling, finishing and stopping.
    ''' </summary>
    Private mRemainProject As Integer
    ''' <summary>
    ''' Used as the progress bar maximum and as the converted count that signals completion.
    ''' </summary>
    Private mNumProjectInGroup As Integer
    ''' <summary>
    ''' Stays true until finish or stop; it gates estimated-time updates and the close confirmation.
    ''' </summary>
    Private mConverting As Boolean = True
    ''' <summary>
    ''' Throttles UpdateEstimatedTimeLeft to at most one recalculation every 3 seconds.
    ''' </summary>
    Private mLastEstimatedTimeUpdate As Date
    ''' <summary>
    ''' Lets the Activated setup run only on the first activation, not each time the form regains
    ''' focus.
    ''' </summary>
    Private mInitConvert As Boolean = True

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Sub New(ByVal projectGroupId As Integer, ByVal projectGroupName As String)
        Me.New()

        mConverting = True
        mProjectGroupId = projectGroupId
        Me.Text = Me.Text & StringResources.ahu(729954102) & projectGroupName

        Dim sSql As String = StringResources.ahu(729963417) & projectGroupId
        ExecSql(sSql)

        sSql = StringResources.ahu(729963493)
        ' With several rows the last one wins; with none both values stay 0, and
        ' UpdateEstimatedTimeLeft then exits early.
        For Each dr As DataRow In ExecSqlReturnDataRows(sSql)
            mRemainProject = dr(0)
            mNumProjectInGroup = dr(1)
        Next

        Timer1.Enabled = True
    End Sub

    Private Sub SetStatusBarInfo(ByVal status As String)
        sbpStatus.Text = status
    End Sub

    ''' <summary>
    ''' Builds elapsed time since mStartTime from the TimeSpan Minutes and Seconds parts, each under
    ''' 10 prefixed by a resource string; the hours part is not included, so 1h 5m 7s shows minutes
    ''' 5.
    ''' </summary>
    Private Function GetEstimatedTime() As String
        Dim interval As TimeSpan = Now.Subtract(mStartTime)
        GetEstimatedTime = String.Empty
        If interval.Minutes < 10 Then GetEstimatedTime &= StringResources.ahu(729952008)
        GetEstimatedTime &= interval.Minutes.ToString() & StringResources.ahu(729953897)
        If interval.Seconds < 10 Then GetEstimatedTime &= StringResources.ahu(729952008)
        GetEstimatedTime &= interval.Seconds.ToString()
    End Function

    Private Sub UpdateElapsedTime()


        'Update status bar.
        sbpTime.Text = GetEstimatedTime()

        ' Lets pending window messages run inside the timer tick.
        System.Windows.Forms.Application.DoEvents()

    End Sub

    Private Sub UpdateEstimatedTimeLeft()
        If DateDiff(DateInterval.Second, mLastEstimatedTimeUpdate, Now) < 3 Then
            Return
        End If
        mLastEstimatedTimeUpdate = Now

        If mNumProjectInGroup = 0 Then Exit Sub
        Dim nCompleteRatio As Double

        ' Percent done is bar value over project count; for example, value 5 of 20 gives 25.
        nCompleteRatio = 100 * (pbStatus.Value) / (mNumProjectInGroup)
        Dim nCompleteRatioInt As Integer = nCompleteRatio
        If nCompleteRatioInt = 0 Then
            lblEstimatedTimeLeft.Text = String.Empty
            lblEstimatedTimeLeft.Refresh()
            Exit Sub
        Else
            ' Remaining time is extrapolated linearly: elapsed ticks times (100 - percent) /
            ' percent, so 25 percent after 4 minutes gives 75 * 4 / 25 = 12 minutes.
            Dim nTotaltimeLeft As Double = (100 - nCompleteRatioInt) * Now.Subtract(mStartTime).Ticks / nCompleteRatioInt
            Dim minute As TimeSpan = New TimeSpan(nTotaltimeLeft)
            ' Only the Minutes part of the TimeSpan is checked; 1 minute or less shows the
            ' alternate text.
            If minute.Minutes > 1 Then
                lblEstimatedTimeLeft.Text = minute.Minutes & StringResources.ahu(729944284)
            Else
                lblEstimatedTimeLeft.Text = StringResources.ahu(729944309)
            End If
            lblEstimatedTimeLeft.Refresh()
        End If
    End Sub

    Private Sub HideProgress()
        Timer1.Enabled = False
        pbStatus.Visible = False
    End Sub

    Private Sub frmCovertWithMultipleComputers_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If mInitConvert Then
            'Start to convert.
            mInitConvert = False
            MouseBusy()
            mStartTime = Now
            With pbStatus
                ' The bar starts at 1, so its value is never below Minimum.
                .Minimum = 1
                .Maximum = mNumProjectInGroup
                .Value = .Minimum
            End With
            Timer1.Enabled = True
            MouseNormal()
        End If
    End Sub

    Private Sub UpdateView(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        UpdateBackgroundConversionState()
        UpdateElapsedTime()
        If mConverting Then UpdateEstimatedTimeLeft()
    End Sub

    Private Sub UpdateBackgroundConversionState()
        ' Each poll runs one statement, then clears the list view and refills it with one item of
        ' six columns per returned row.
        Dim sSql As String = StringResources.ahu(729963012) & mRemainProject
        ExecSql(sSql)
        lvComputer.Items.Clear()
        sSql = StringResources.ahu(729963130)

        Dim projMaxConvertedFile As Integer
        Dim projNumFile As Integer

        For Each dr As DataRow In ExecSqlReturnDataRows(sSql)
            Dim sProjectId As String = dr(0)
            Dim nNumFile As Integer = dr(1)
            Dim nNumOtherFile As Integer = dr(2)
            Dim nNumConvertedFile As Integer = dr(3)
            Dim nState As Integer = dr(4)
            Dim nMaxConvertedFile As Integer = dr(5)

            Dim lvItem As New ListViewItem(sProjectId)
            lvItem.SubItems.Add(nNumFile)
            lvItem.SubItems.Add(nNumOtherFile)
            lvItem.SubItems.Add(nNumConvertedFile)
            lvItem.SubItems.Add(nState)
            lvItem.SubItems.Add(nMaxConvertedFile)
            lvComputer.Items.Add(lvItem)
            ' Only the row matching this resource string feeds the bar and completion check; it is
            ' highlighted.
            If sProjectId = StringResources.ahu(729951924) Then
                projMaxConvertedFile = nMaxConvertedFile
                projNumFile = nNumFile
                lvItem.BackColor = Color.LightYellow
            End If

        Next

        lblConverting.Text = String.Format(StringResources.ahu(729962881), projMaxConvertedFile, mNumProjectInGroup)

        ' A value of 0 would fall below the bar's Minimum of 1, so it is skipped.
        If projMaxConvertedFile > 0 Then
            pbStatus.Value = projMaxConvertedFile
        End If

        ' Completion needs that row to report zero files and a converted count equal to the group
        ' size, for example 0 and 20 of 20.
        If projNumFile = 0 And projMaxConvertedFile = mNumProjectInGroup Then
            ConversionFinish()
        End If

    End Sub

    Private Sub ConversionFinish()
        Dim sSql As String = StringResources.ahu(729962989) & mRemainProject
        ExecSql(sSql)
        Timer1.Enabled = False
        ' Fills the bar even if the last poll set a lower value.
        pbStatus.Value = pbStatus.Maximum
        lblConverting.Text = String.Format(StringResources.ahu(729962946), mNumProjectInGroup)
        lblEstimatedTimeLeft.Text = StringResources.ahu(729948443)
        mConverting = False
        MsgBox(StringResources.ahu(729962797), MsgBoxStyle.OkOnly, StringResources.ahu(729962763))
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblConverting.Text = String.Empty
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If mConverting Then
            ' No keeps the form open and polling; Yes stops the conversion, then closes.
            If MsgBox(StringResources.ahu(729962775), MsgBoxStyle.YesNo, StringResources.ahu(729962685)) = MsgBoxResult.No Then
                Exit Sub
            Else
                StopConversion()
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stopping leaves the form open with the timer off.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopConversion()
        MsgBox(StringResources.ahu(729962624), MsgBoxStyle.Information, StringResources.ahu(729962763))
    End Sub

    Private Sub StopConversion()
        Dim sSql As String = StringResources.ahu(729962732) & mRemainProject
        ExecSql(sSql)
        Timer1.Enabled = False
        ' Appends to the existing estimate text rather than replacing it.
        lblEstimatedTimeLeft.Text &= StringResources.ahu(729962701)
        mConverting = False
    End Sub
End Class
