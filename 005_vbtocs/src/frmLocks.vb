Imports System.IO

Public Class frmLocks


    ' Constructor
    Public Sub New()
        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()
    End Sub

    ' for the first activation at loading
    Private firstActivation As Boolean = True

    '''' Catch when the Form is activated
    Private Sub frmLocks_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If firstActivation Then
            ' Cleared before the work runs, because Activated fires every time the window regains
            ' focus and a second pass would add every holder to the list again.
            firstActivation = False
            DoActivation()
        End If
    End Sub

    ''' <summary>
    ''' Percent is a holder's lines over all lines, e.g. 3 of 12 gives 25%. Split always returns at
    ''' least one element, so the divisor is never zero, even for an empty file.
    ''' </summary>
    Private Sub DoActivation()
        ' open locks files
        Dim sr As New StreamReader(StringResources.ahu(730049348))
        ' read in whole file
        Dim fileText As String = sr.ReadToEnd()
        ' split with endlines
        Dim lines() As String = fileText.Split(New String() {vbCrLf}, StringSplitOptions.None)
        ' close reader
        sr.Close()
        ' construct a dictionary
        Dim dico As New Dictionary(Of String, Integer)
        ' and other pararmeters
        Dim count As Integer = 0
        'loop thru all lines
        For Each oneLine As String In lines
            ' new line ?
            If (Not dico.ContainsKey(oneLine)) Then
                ' initialize counter
                dico.Add(oneLine, 0)
            End If
            ' increment  count
            dico.Item(oneLine) += 1
            ' have another one more line
            count += 1
        Next
        ' now loop through all the lockers
        For Each oneLock As String In dico.Keys
            ' add a item
            Dim lvi As New ListViewItem(oneLock)
            ' add the values
            lvi.SubItems.Add(CType(dico.Item(oneLock), String))
            ' format the %
            Dim percent As String = FormatPercent(dico.Item(oneLock) / count)
            ' add it too
            lvi.SubItems.Add(percent)
            ' the all thing
            LocksListView.Items.Add(lvi)
        Next
        ' enable the column sorting
        LocksListView.EnableColumnSorting()
        ' and set the colors
        LocksListView.SetColors()
    End Sub


End Class
