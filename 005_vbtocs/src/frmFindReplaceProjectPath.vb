' Lets the user replace a path fragment in the folder, parent and lastparent columns of the
' Projects table. The replace handler first counts matching rows and asks for confirmation. It
' then loads the same rows, rewrites each column in memory and runs one UPDATE per row, keyed by
' projkey. Activation refreshes the total count, and the public Changes flag tells the caller
' whether anything was written.
Imports System.Windows.Forms

Public Class frmFindReplaceProjectPath
    ''' <summary>
    ''' Set to True only after a replace run updates at least one row; it is never reset here.
    ''' </summary>
    Public Changes As Boolean = False

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        Dim k As String = txtSearchFor.Text.Trim
        If k = String.Empty Then
            MsgBox("Please enter search text...", MsgBoxStyle.Critical, "Find Replace Project Path")
            Exit Sub
        End If
        If txtReplaceWith.Text.Trim = String.Empty Then
            MsgBox("Please enter replace text...", MsgBoxStyle.Critical, "Not Find")
            Exit Sub
        End If
        ' Doubling single quotes keeps the search text inside the quoted LIKE literal in both
        ' queries.
        Dim likeText As String = k.Replace("'", "''")
        Dim s As String = String.Format("SELECT COUNT(*) FROM Projects WHERE folder LIKE '%{0}%' OR parent LIKE '%{0}%' OR lastparent LIKE '%{0}%'", likeText)
        Dim x As Integer = ExecSqlReturnFirstInt(s)
        If MsgBox(x & " Projects Match " & vbCr & "Proceed to Replace?", MsgBoxStyle.YesNo, "Find Path") = MsgBoxResult.No Then Exit Sub
        ProgressBar1.Minimum = 0
        ' The bar's maximum is the confirmed match count from the first query.
        ProgressBar1.Maximum = x
        ProgressBar1.Value = 0
        Dim sql As String = String.Format("SELECT folder,projkey,parent,lastparent FROM Projects WHERE folder LIKE '%{0}%' OR parent LIKE '%{0}%' OR lastparent LIKE '%{0}%'", likeText)
        For Each rw As DataRow In ExecSqlReturnDataRows(sql)
            ' The local names sit one column off: parent holds folder, lastparent holds parent,
            ' and filename holds lastparent. The UPDATE writes each back to its own column. A null
            ' column is read as an empty string and written back that way.
            Dim parent As String = rw(0)
            Dim projkey As Integer = rw(1)
            Dim lastparent As String = String.Empty
            If Not rw.IsNull(2) Then lastparent = rw(2)

            Dim filename As String = String.Empty
            If Not rw.IsNull(3) Then filename = rw(3)

            ' Only the first case-insensitive match is replaced. Example: "C:\Old\Proj" with
            ' search "old" gives point 4; Left yields "C:\", the replacement is appended, and Mid
            ' from position 7 adds "\Proj". The replacement text is used untrimmed.
            Dim point As Integer = InStr(parent.ToUpper, k.ToUpper)
            Dim newparent As String = String.Empty

            If point > 0 Then
                If point > 1 Then
                    newparent = Microsoft.VisualBasic.Left(parent, point - 1)
                End If
                newparent &= txtReplaceWith.Text
                ' The guard skips Mid when the match runs to the end of the string.
                If point + k.Length <= parent.Length Then newparent &= Mid(parent, point + k.Length)
            Else
                newparent = parent
            End If

            point = InStr(lastparent.ToUpper, k.ToUpper)
            Dim newlastparent As String = String.Empty
            If point > 0 Then
                If point > 1 Then
                    newlastparent = Microsoft.VisualBasic.Left(lastparent, point - 1)
                End If
                newlastparent &= txtReplaceWith.Text
                If point + k.Length <= lastparent.Length Then newlastparent &= Mid(lastparent, point + k.Length)
            Else
                newlastparent = lastparent
            End If

            point = InStr(filename.ToUpper, k.ToUpper)
            Dim newfilename As String = String.Empty
            If point > 0 Then
                If point > 1 Then
                    newfilename = Microsoft.VisualBasic.Left(filename, point - 1)
                End If
                newfilename &= txtReplaceWith.Text
                If point + k.Length <= filename.Length Then newfilename &= Mid(filename, point + k.Length)
            Else
                newfilename = filename
            End If

            Dim updateSql As String = String.Format("UPDATE Projects SET folder={0},parent={1},lastparent={2} WHERE projkey={3}", SqlString(newparent), SqlString(newlastparent), SqlString(newfilename), projkey)
            ExecSql(updateSql)

            ProgressBar1.Value += 1
            lblProjectsUpdated.Text = ProgressBar1.Value

            ' Lets the progress bar and label repaint while the loop runs.
            Application.DoEvents()
        Next
        MsgBox(ProgressBar1.Value & " Projects Updated", MsgBoxStyle.OkOnly, "Find Path")
        If ProgressBar1.Value > 0 Then Changes = True

    End Sub

    ''' <summary>
    ''' Runs on every activation, so the total stays current after updates.
    ''' </summary>
    Private Sub frmFindReplaceProjectPath_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim sql As String = "SELECT COUNT(*) FROM Projects"
        Dim x As Integer = ExecSqlReturnFirstInt(sql)
        lblTotalProjects.Text = x
    End Sub
End Class
