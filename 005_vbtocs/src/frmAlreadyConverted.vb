Public Class frmAlreadyConverted
    Private ignoreComboIndexChange As Boolean
    ''' <summary>
    ''' Shared, so it keeps the last dialog's choice; the caller reads it after the dialog closes.
    ''' </summary>
    Public Shared Action As ActionList = ActionList.DontConvert

    Private Sub btnConvertAgain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvertAgain.Click
        ConvertAgain()
    End Sub


    Private Sub ConvertAgain()
        Action = ActionList.ConvertAgain
        Me.Close()
    End Sub

    Private Sub btnDontConvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDontConvert.Click
        Action = ActionList.DontConvert
        Me.Close()
    End Sub

    Private Sub btnShowPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowPrevious.Click
        ShowPrevious()
    End Sub

    Private Sub ShowPrevious()
        Action = ActionList.ShowPrevious
        Me.Close()
    End Sub

    Private Sub frmAlreadyConverted_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Suppress saving while the combo text is set in code below; otherwise loading the dialog
        ' would write the view back to the settings.
        ignoreComboIndexChange = True
        tlpMessage.Width = flpButtons.Width
        ErrorLogger.SetComboBoxWidth(cboProjectAlreadyConverted, AppState.StatusLabels)
        ' The first entry is shown under a different text than the value kept in the settings; the
        ' load and save code map between the two.
        cboProjectAlreadyConverted.Items.Item(0) = StringResources.GetString(729952147)
        Dim v As String = AppState.LatestConvertedProjectView
        If (v = StringResources.GetString(729952531)) Then
            Me.cboProjectAlreadyConverted.Text = StringResources.GetString(729952147)
        Else
            Me.cboProjectAlreadyConverted.Text = v
        End If

        ' A shortcut that already picked the choice closes the dialog here, during Load, before
        ' the user sees it.
        Select Case AppState.Shortcuts
            Case ShortcutMap.ShowConvertedAlready
                ConvertAgain()
            Case ShortcutMap.ShowPreviousViews
                ShowPrevious()

            Case Else
        End Select
        ignoreComboIndexChange = False

        Me.SetDialogSize()
        ErrorLogger.DisableHighlighting()
    End Sub


    Private Sub SetDialogSize()
        tlpMessage.Height = ErrorLogger.CalculateMaximumTextHeight(lblMessage) + 20
        With Me
            .Height = Me.flpMain.GetPreferredSize(flpMain.Size).Height
        End With

    End Sub

    Private Sub cboProjectAlreadyConverted_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProjectAlreadyConverted.SelectedIndexChanged
        Try
            If (ignoreComboIndexChange = False) Then
                Dim v As String = cboProjectAlreadyConverted.Text

                If v = StringResources.GetString(729952147) Then

                    v = StringResources.GetString(729952253)

                End If

                AppState.LatestConvertedProjectView = v
                AppState.SaveConfiguration()

            End If
        Catch ex As Exception
            ' A failing save is logged and not rethrown, so the dialog stays usable.
            ErrorLogger.LogError(ex)
        End Try
    End Sub
End Class
