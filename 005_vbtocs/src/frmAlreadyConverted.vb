''' <summary>
''' Asks how to handle a project that was converted before, and leaves the answer in the shared
''' Action field once the form closes. Each button sets Action and closes the form. On load, the
''' saved setting picks the combo entry, and the two automatic entries close the form at once with
''' their action. The flag stops load-time selection from writing the setting back.
''' </summary>
Public Class frmAlreadyConverted
    Private ignoreComboIndexChange As Boolean
    ''' <summary>
    ''' Shared so the caller can read it after closing. It is not reset here, so a later showing
    ''' keeps the last value until something sets it.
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
        ignoreComboIndexChange = True
        tlpMessage.Width = flpButtons.Width
        SetComboBoxWidth(cboProjectAlreadyConverted)
        ' The first entry is shown under another text than the designer gives it.
        cboProjectAlreadyConverted.Items.Item(0) = StringResources.GetString(729952147)
        ' The setting keeps the index of the chosen entry (ProjectAlreadyConvertedActionType).
        Dim v As Integer = ApplicationSettings.ProjectAlreadyConvertedAction
        ' A saved index outside the item list, such as -1, leaves the combo selection unchanged.
        If v >= 0 AndAlso v < Me.cboProjectAlreadyConverted.Items.Count Then
            Me.cboProjectAlreadyConverted.SelectedIndex = v
        End If

        ' Close runs while the form is still loading, and the lines below still execute
        ' afterwards.
        Select Case ApplicationSettings.ProjectAlreadyConvertedAction
            Case ProjectAlreadyConvertedActionType.Automatically_convert_again
                ConvertAgain()
            Case ProjectAlreadyConvertedActionType.Automatically_show_previous_conversion_results
                ShowPrevious()

            Case Else
        End Select
        ignoreComboIndexChange = False

        Me.SetDialogSize()
        DisableHighlighting()
    End Sub


    Private Sub SetDialogSize()
        tlpMessage.Height = FindLabelHeight(lblMessage) + 20
        With Me
            ' tlpMessage is sized first because the form height follows flpMain's preferred
            ' height, which includes it.
            .Height = Me.flpMain.GetPreferredSize(flpMain.Size).Height
        End With

    End Sub

    Private Sub cboProjectAlreadyConverted_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProjectAlreadyConverted.SelectedIndexChanged
        Try
            ' Only user changes get here, because Load holds the flag true. The stored index is
            ' what Load reads back later.
            If (ignoreComboIndexChange = False) Then
                ApplicationSettings.ProjectAlreadyConvertedAction = cboProjectAlreadyConverted.SelectedIndex
                ApplicationSettings.SaveSettings()

            End If
        Catch ex As Exception
            ' A failed save is reported instead of escaping the event.
            HandleException(ex)
        End Try
    End Sub
End Class
