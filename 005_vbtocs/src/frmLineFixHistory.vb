''' <summary>
''' Shows one compiler error's source line with its VB and C# line numbers, then lists that error's
''' recorded fixes in creation order. The id-taking constructor reads the error row and its fix rows
''' from the database and highlights fixes whose Int_Line_Before and Int_Line_After differ.
''' Double-clicking a fix opens a frmCompilerErrorFix window for the id stored in that item's tag.
''' </summary>
Public NotInheritable Class frmLineFixHistory
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Public Sub New(ByVal compilerErrorId As Integer)
        ' Runs the parameterless constructor first, so InitializeComponent has created the labels
        ' and list view before they are filled.
        MyClass.New()
        'Add any initialization after the InitializeComponent() call.
        With Me
            SetLanguageName(.TargetLineNumberLabel)
            SetLanguageName(.HeaderLineAfter)
            SetLanguageName(.HeaderLineBefore)
            Dim sql As String
            Dim dr As DataRow
            sql = "SELECT Compiler_Error_Line_Text, Compiler_Error_Vb_Line_Nbr, Compiler_Error_Cs_Line_Nbr" _
                & " From Compiler_Error " _
                & " WHERE Compiler_Error_Id = " & compilerErrorId
            ' Only the first matching row is used.
            dr = ModDatabaseCommon.ExecSqlReturnFirstRow(sql)
            .VbLineTextLabel.Text = dr.Item(0)
            .VbLineNumberLabel.Text = dr.Item(1)
            .CsLineNumberLabel.Text = dr.Item(2)

            'Build the list of fixes for the error
            Dim lvTok(6) As String
            Dim lvItem As New ListViewItem(lvTok)
            Dim resovedRow As DataRow
            ' The seven selected columns map in order onto lvTok indexes 0 to 6, so changing this
            ' column list means changing lvTok's size and the assignments below.
            sql = "SELECT Compiler_Error_Id, Target_Line_Before, Target_Line_After, Int_Line_Before, Int_Line_After, Cr_Dtm, Last_Mod_Dtm" _
                & " From Compiler_Error_Fix" _
                & " WHERE Compiler_Error_Id = " & compilerErrorId & vbCrLf _
                & " ORDER BY Cr_Dtm"
            'Build a Listview line entry for each fix
            For Each resovedRow In ModDatabaseCommon.ExecSqlReturnDataRows(sql)
                'Each selected column
                lvTok(0) = resovedRow.Item(0)
                lvTok(1) = resovedRow.Item(1)
                lvTok(2) = resovedRow.Item(2)
                lvTok(3) = resovedRow.Item(3)
                lvTok(4) = resovedRow.Item(4)
                lvTok(5) = resovedRow.Item(5)
                lvTok(6) = resovedRow.Item(6)
                lvItem = New ListViewItem(lvTok)
                ' The double-click handler reads this id back to choose the record to open.
                lvItem.Tag = CInt(resovedRow.Item(0))
                ' Trim ignores surrounding spaces, so "x = 1 " against "x = 1" stays plain, while
                ' "x = 1" against "x = 2" turns the row salmon.
                If Not Trim(lvTok(3)) = Trim(lvTok(4)) Then
                    lvItem.BackColor = System.Drawing.Color.Salmon
                End If

                'Add the line to the listview 
                .ErrorListView.Items.Add(lvItem)
            Next resovedRow
        End With
    End Sub

    Private Sub lvErrors_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ErrorListView.DoubleClick
        Try
            Dim lvItem As ListViewItem
            Dim selectedErrorId As Integer
            lvItem = Me.ErrorListView.SelectedItem()
            If lvItem Is Nothing Then
                Exit Sub
            End If
            selectedErrorId = lvItem.Tag
            If selectedErrorId = 0 Then
                Exit Sub
            End If
            Dim resolvedError As frmCompilerErrorFix
            resolvedError = New frmCompilerErrorFix(selectedErrorId)
            resolvedError.Show()
        Catch exc As Exception
            HandleException(exc)
        End Try
    End Sub
End Class
