''' <summary>
''' Creates a source file from a template for each class name typed one per line, then inserts
''' namespace blocks for that class into several other files. The add button drives a loop over the
''' names, writing progress to the log box and the progress bar. NewClassVB fills the template, and
''' AddBufferToNamespceSection rewrites one target file line by line, inserting a block before a
''' marker line. Insertions run in a fixed chain where each step runs only if the previous one
''' succeeded, and a class whose file already exists gets no insertions.
''' </summary>
Public Class frmAddVBFilesToProjects

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub btnAddGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGoButton.Click
        Try

            LogBox.Text = String.Empty
            ' Names are split on CRLF after Trim; empty entries are dropped.
            Dim ClassNames() As String = ClassNamesBox.Text.Trim.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            With ProgressBar
                .Minimum = 0
                .Maximum = ClassNames.Length
                .Value = 0
            End With
            For Each ClassName As String In ClassNames
                Dim c As String = ClassName
                AddLog("　　「" & c)

                ' Every ".cs" is removed and then one is appended, so "Sales" and "Sales.cs" both
                ' give "C:\ProjectFiles\Sales.cs".
                c = Replace(c, ".cs", String.Empty)
                Dim VbFilePath As String = "C:\ProjectFiles\" & c & ".cs"
                ' An existing file means the whole class is skipped, including all namespace
                ' insertions.
                If System.IO.File.Exists(VbFilePath) Then
                    AddLog(VbFilePath & "は存在するので何もしない")
                Else
                    AddLog("　新規作成：" & VbFilePath)
                    Dim NewClassVBSection As String = NewClassVB(c)
                    Try
                        ModCommon.WriteStringToFile(VbFilePath, NewClassVBSection)
                    Catch ex As Exception
                        AddLog("　　　エラー：" & VbFilePath & vbCrLf & ex.ToString)
                        ' Jumping to NextClass still advances the progress bar but skips the
                        ' insertion chain.
                        GoTo NextClass
                    End Try
                    'Form.Designer.vb
                    If AddBufferToNamespceSection("Designer.vb|Form1.Designer.vb", c, False) = False Then
                        AddLog("　　　エラー：" & c & "Designer.vbの処理に失敗しました。")
                    Else
                        If AddBufferToNamespceSection("Form|Window", c, True) = False Then
                            AddLog("　　　エラー：" & c & "のForm.XXX.vbまたはWindow.xamlの処理に失敗しました。")
                        Else
                            If AddBufferToNamespceSection("cs", c, True) = False Then
                                AddLog("　　　エラー：" & c & "のメインモジュールの処理に失敗しました。")
                            Else
                                If AddBufferToNamespceSection("vb", c, True) = False Then
                                    AddLog("　　　エラー：" & c & "のメインモジュールの処理に失敗しました。")
                                Else
                                    If AddBufferToNamespceSection("xaml", c, True) = False Then
                                        AddLog("　　　エラー：" & c & "のxamlファイルの処理に失敗しました。")
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
NextClass:
                ProgressBar.Value += 1
                ' DoEvents repaints the log and progress bar between classes, since the loop runs
                ' on the UI thread.
                System.Windows.Forms.Application.DoEvents()
            Next
            ProgressBar.Value = ProgressBar.Maximum
            AddLog("完了しました。")
            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Function AddBufferToNamespceSection(ByVal subExtension As String, ByVal ClassName As String, ByVal MakeRoutine As Boolean) As Boolean

        Dim path As String = subExtension
        Dim xFlag As Boolean = False
        Dim log As String = String.Empty
        ' An empty line list is treated as a missing file, and the caller's chain stops at this
        ' step.
        Dim CsLines As ArrayList = ModCommon.ReadFileToLines(path, xFlag, log)
        Dim ConvertToCsLines As New ArrayList
        If CsLines.Count = 0 Then
            AddLog("　　　　VBファイルが存在しないので処理をスキップ " & subExtension)
            Return False
        End If
        For i As Integer = 0 To CsLines.Count - 1
            Dim l As String = CsLines(i)
            Dim lNextLine As String = String.Empty
            If i < CsLines.Count - 1 Then
                lNextLine = CsLines(i + 1)
            End If
            Dim lPrevLine As String = String.Empty
            If i > 0 Then
                lPrevLine = CsLines(i - 1)
            End If
            If MakeRoutine = False Then
                ' Both trimmed lines must match, with the marker directly after "Imports System".
                ' The block is added before the marker, because the original line is always added
                ' after it further down. Each matching pair in the file gets its own block.
                If l.Trim = "Namespace _Classes" AndAlso lPrevLine.Trim = "Imports System" Then
                    AddLog("　　　　挿入した Namespace _Classes for " & ClassName & " 　" & subExtension)
                    ConvertToCsLines.Add("Namespace _Classes")
                    ConvertToCsLines.Add("　Namespace " & ClassName)
                    ConvertToCsLines.Add("　End Namespace")
                    ConvertToCsLines.Add("End Namespace")
                    ConvertToCsLines.Add(String.Empty)
                End If
            Else
                ' The pattern has no wildcard characters, so Like works here as a plain comparison
                ' of the trimmed line.
                If l.Trim Like "Namespace _Routines" AndAlso lPrevLine.Trim = "Imports System" Then
                    AddLog("　　　　挿入した Namespace _Routines for " & ClassName & " 　" & subExtension)
                    ' The square brackets let a class name that is also a keyword be used as a
                    ' namespace name.
                    ConvertToCsLines.Add("　Namespace [" & ClassName & "]")
                    ConvertToCsLines.Add("　End Namespace '[" & ClassName & "]")
                    ConvertToCsLines.Add(String.Empty)
                End If
            End If
            ConvertToCsLines.Add(l)
        Next

        Try
            ' False overwrites the whole file. Nothing checks for an earlier insertion, so running
            ' the same class again adds another block.
            Dim sw As New System.IO.StreamWriter(path, False)
            For Each l As String In ConvertToCsLines
                sw.WriteLine(l)
            Next
            sw.Close()
        Catch ex As Exception
            AddLog("失敗しました " & path & vbCrLf & ex.ToString)
            Return False
        End Try

        Return True

    End Function

    Private Function NewClassVB(ByVal ClassName As String) As String

        Dim s As String = ClassTemplateBox.Text.Trim
        Dim ClassNamespace As String = String.Empty
        ' Only a name containing an underscore gets a namespace value, for example "Sales_Order"
        ' gives "SalesOrder". Otherwise the ＊ClassNameSpace＊ placeholder stays in the text
        ' unchanged.
        If ClassName Like "*_*" Then
            ClassNamespace = Replace(ClassName, "_", String.Empty)
        End If
        Dim c As String = Replace(s, "＊ClassName＊", ClassName)
        If Not ClassNamespace = String.Empty Then
            c = Replace(c, "＊ClassNameSpace＊", ClassNamespace)
        End If
        Return c

    End Function

    Private Sub AddLog(ByVal s As String)
        ' Each entry ends with CRLF, and DoEvents makes it visible right away while the loop is
        ' still running.
        LogBox.Text &= s & vbCrLf
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Class
