''' <summary>
''' Form that loads one compiler error by its id and shows the error text, severity, code, line
''' numbers and the VB code, plus the C# code before and after. It then highlights the span where
''' the two C# texts differ.
''' </summary>
Public Class frmCompilerErrorFix

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal compilerErrorId As Integer)
        ' Chaining to the default constructor runs InitializeComponent, so the controls exist
        ' before they are filled.
        Me.New()

        Dim sql As String = "select errorText, vbLineNumber, vbCode, targetCode, csLineNumberBefore, severity, errorCode, csLineNumberAfter, compilerErrorId, targetCodeBefore from vworkCompilerError where compilerErrorId = " & compilerErrorId
        Dim row As DataRow

        ' The row indexes used below follow the column order in the select list, e.g. 3 is
        ' targetCode and 9 is targetCodeBefore.
        row = ModDatabaseCommon.ExecSqlReturnFirstRow(sql)
        seCSharpAfter.Text = CStr(row(3))
        seCSharpBefore.Text = CStr(row(9))
        lblCsLineNumberBefore.Text = CStr(row(4))
        lblCsLineNumberAfter.Text = CStr(row(7))
        txtErrorText.Text = CStr(row(0))
        lblErrorCode.Text = CStr(row(6))
        seVb.Text = CStr(row(2))
        lblVbLineNumber.Text = CStr(row(1))

        lblSeverityPrompt.Text = CStr(row(5))

        ' points is the first differing index from the front; points2 is the after-text position
        ' of the first difference found from the back; -1 means none found.
        Dim points As Integer = (-1)
        Dim points2 As Integer = (-1)
        Dim index As Integer = 0
        Dim lastIndex As Integer = Len(seCSharpBefore.Text) - 1


        ' Example: before "aXYd", after "aPQd" gives points 1 and points2 2, so two characters
        ' starting at 1 are selected.
        Do While (index <= lastIndex)
            If ((Me.seCSharpAfter.Text.Length - 1 > index) AndAlso (Me.seCSharpBefore.Text.Chars(index) <> Me.seCSharpAfter.Text.Chars(index))) Then
                If (points = -1) Then
                    points = index
                End If
            End If
            If (((Len(Me.seCSharpAfter.Text) - index) - 1) > 0) Then

                If (Me.seCSharpBefore.Text.Chars((Len(Me.seCSharpBefore.Text) - index) - 1) <> Me.seCSharpAfter.Text.Chars((Len(Me.seCSharpAfter.Text) - index) - 1)) Then
                    If (points2 = -1) Then
                        points2 = (Len(Me.seCSharpAfter.Text) - index) - 1
                    End If
                End If
            End If
            index += 1

        Loop

        ' A single-character change makes points equal points2, so nothing is selected.
        If (((points <> -1) AndAlso (points2 <> -1)) AndAlso (points < points2)) Then
            Me.seCSharpAfter.SelectedView.Selection.SelectRange(points, ((points2 - points) + 1), ActiproSoftware.SyntaxEditor.SelectionModes.Block)
        End If


    End Sub

    ''' <summary>
    ''' Closes the form without writing anything back.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
