' A dialog that creates or edits one StringReplacement rule shown in a ListView, and lets the user
' try the rule on sample text. Load fills the controls from the item's Tag when editing. OK
' validates the input, copies the controls into a StringReplacement through SetData, then adds a
' new list item or updates the existing one. The test link runs the same SetData on a fresh
' object, so it tries what OK would save without touching the list.
Imports System.Text.RegularExpressions

''' <summary>
''' Before showing, set IsAdd, plus ListView when adding or ListViewItem (with a StringReplacement
''' Tag) when editing.
''' </summary>
Public Class frmStringSubstitution

    ''' <summary>
    ''' Read twice: in Load for the title and prefill, and in OK to choose between adding to
    ''' ListView and updating ListViewItem.
    ''' </summary>
    Public IsAdd As Boolean
    Public ListView As ListView
    Public ListViewItem As ListViewItem

    Private Sub frmStringSubstitution_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If IsAdd Then
                Me.Text = "Add string substitution"
            Else
                Me.Text = "Modify string substitution"

                ' In edit mode ListViewItem must be set and its Tag must hold a StringReplacement.
                ' Otherwise the cast throws, HandleException reports it, and the remaining
                ' controls stay unset.
                Dim mySubstitution As StringReplacement = CType(ListViewItem.Tag, StringReplacement)

                Me.CboSearchType.Text = mySubstitution.SearchType
                Me.CboVBCS.Text = mySubstitution.VbCs
                Me.TxtFind.Text = mySubstitution.Find
                Me.TxtReplace.Text = mySubstitution.Replace


                Me.ChkActive.Checked = mySubstitution.IsActive
                Me.ChkIncludeComments.Checked = mySubstitution.IncludeComments
                Me.ChkIncludeStringLiterals.Checked = mySubstitution.IncludeStringLiterals
                Me.ChkMatchCase.Checked = mySubstitution.MatchCase
                Me.ChkMatchWord.Checked = mySubstitution.MatchWord
                Me.ChkSearchWebFiles.Checked = mySubstitution.SearchWebFiles

            End If


        Catch ex As Exception
            HandleException(ex)

        End Try


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click



        Try

            If Me.TxtFind.Text.Trim = String.Empty Then
                MsgBox("Enter an expression you want to find", MsgBoxStyle.Critical, "Enter a value")
                Return
            End If

            ' Whitespace-only entries count as empty in both boxes, so a rule cannot replace a
            ' match with nothing.
            If Me.TxtReplace.Text.Trim = String.Empty Then
                MsgBox("Enter an expression you want to use all over the  place", MsgBoxStyle.Critical, "Enter a value")
                Return
            End If

            If Me.CboSearchType.Text = "Regular expression" Then
                Try
                    ' The arguments are input then pattern, so the user's text is compiled as the
                    ' pattern. A malformed pattern such as "(" throws, and the match result itself
                    ' is ignored.
                    Regex.Match(".*", Me.TxtFind.Text)
                Catch ex As Exception
                    MsgBox("Your exprssion in invalid. ", MsgBoxStyle.Critical, "Enter a value")
                    Return
                End Try

            End If



            Dim st As StringReplacement
            If IsAdd Then

                st = New StringReplacement


            Else
                ' Edits change a copy of the Tag, which UpdateListViewItem puts back. The early
                ' returns above leave it untouched because SetData runs only after validation.
                st = CType(ListViewItem.Tag, StringReplacement)
            End If

            SetData(st)

            If IsAdd Then

                ListView.Items.Add(st.CreateListViewItem)

            Else
                st.UpdateListViewItem(ListViewItem)

            End If


            ' Close is reached only after the list has changed, so any exception above leaves the
            ' dialog open.
            Me.Close()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every control into st without checks. Both OK and the test link rely on it, so a new
    ''' option must be added here and in Load.
    ''' </summary>
    Private Sub SetData(ByRef st As StringReplacement)

        st.SearchType = Me.CboSearchType.Text
        st.VbCs = Me.CboVBCS.Text
        st.Find = Me.TxtFind.Text
        st.Replace = Me.TxtReplace.Text
        st.IsActive = Me.ChkActive.Checked
        st.IncludeComments = Me.ChkIncludeComments.Checked
        st.IncludeStringLiterals = Me.ChkIncludeStringLiterals.Checked
        st.MatchCase = Me.ChkMatchCase.Checked
        st.MatchWord = Me.ChkMatchWord.Checked
        ' The load step must read SearchWebFiles from the same box, or the flag will not
        ' round-trip.
        st.SearchWebFiles = Me.ChkSearchWebFiles.Checked

    End Sub

    Private Sub cboVBEV6CS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboSearchType.SelectedIndexChanged
        Dim s As String

        s = Me.CboSearchType.Text

        ' Only these three exact strings are handled, and any other text leaves ChkMatchCase as it
        ' was. Disabling the box does not clear it, and SetData still copies its state.
        If s = "Plain text" Then
            ChkMatchCase.Enabled = True
        ElseIf s = "Wildcards (VB Like syntax)" Then
            ChkMatchCase.Enabled = True
        ElseIf s = "Regular expression" Then
            ChkMatchCase.Enabled = False
        End If

    End Sub

    Private Sub txtBefore_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TxtBefore.MouseClick
        ' The text must match the initial prompt exactly, double spaces included. Once the text is
        ' cleared or edited, later clicks do nothing.
        If Me.TxtBefore.Text = "Paste an expression  in this region  to test  this substitution. When watching specific files,make this one file with all the code you want to run the substitution on." Then
            Me.TxtBefore.Text = String.Empty
            Me.TxtBefore.ForeColor = Color.Black
        End If
    End Sub

    Private Sub llTest_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LlTest.LinkClicked
        Try
            Dim s As StringReplacement

            s = New StringReplacement
            SetData(s)

            Dim lines As New ArrayList

            ' Splits only on vbNewLine (CR LF), so text joined by bare LF breaks stays one line.
            For Each line As String In Split(TxtBefore.Text, vbNewLine)
                lines.Add(line)
            Next

            ' The output is read back from lines, so changes reach TxtAfter only through that
            ' list. The returned count feeds the label.
            Dim i As Integer = ModCommon.ApplySubstitution(lines, s)

            TxtAfter.Text = String.Empty
            For Each line As String In lines
                ' Every line gets a trailing vbNewLine, the last one included, so "a" + vbNewLine
                ' + "b" comes back ending in an extra line break.
                TxtAfter.Text += line + vbNewLine
            Next

            LblSubstitutionResults.Text = String.Format("{0} substitutions were made", i)
            LblSubstitutionResults.Visible = True

        Catch ex As Exception
            HandleException(ex)

        End Try
    End Sub
End Class
