''' <summary>
''' Compiles the converted C# projects again from their current source (a target may have been
''' edited since its conversion), each into a throw-away library, and shows for every project
''' whether it compiles and its first error. Opened from the Utility menu
''' (modVbtocs.CompileExecutables).
''' </summary>
Public Class frmCompileExecutables

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Lists only projects whose conversion or re-conversion has finished. The second column joins
    ''' TargetDirectory and TargetFileName into the path that btnCompile passes to CompileTarget.
    ''' The third column starts empty and later holds the compile status. Tag keeps the project Id,
    ''' and every row starts checked.
    ''' </summary>
    Private Sub frmCompileExecutables_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            lvProjects.Items.Clear()
            For Each row As DataRow In ExecSqlReturnDataRows("SELECT Id, NameWithoutDirectory, TargetDirectory, TargetFileName FROM Project WHERE ProjectStatusId IN (?, ?) ORDER BY NameWithoutDirectory", _
                    CInt(ProjectStatus.Conversion_Finished), CInt(ProjectStatus.Re_Conversion_Finished))
                Dim item As New ListViewItem(modVbtocs.GetString(row, 1))
                item.SubItems.Add(modVbtocs.GetString(row, 2) & modVbtocs.GetString(row, 3))
                item.SubItems.Add("")
                item.Tag = GetInteger(row, 0)
                item.Checked = True
                lvProjects.Items.Add(item)
            Next
            lblStatus.Text = lvProjects.Items.Count & " converted projects"
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each checked row is compiled one after another on the UI thread. The Finally block restores
    ''' the cursor and re-enables the button even when a compile throws, so the form is never left
    ''' busy.
    ''' </summary>
    Private Sub btnCompile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompile.Click
        Dim succeeded As Integer = 0, failed As Integer = 0, notCompiled As Integer = 0
        Try
            btnCompile.Enabled = False
            MouseBusy()
            For Each item As ListViewItem In lvProjects.Items
                ' Unchecked rows keep their old status text and are left out of all three counts.
                If Not item.Checked Then Continue For
                item.SubItems(2).Text = "Compiling..."
                ' Refresh paints "Compiling..." before the blocking compile starts. Without it,
                ' the row would only change once the result is known.
                lvProjects.Refresh()
                Dim firstError As String = ""
                Select Case CompileTarget(item.SubItems(1).Text, firstError)
                    Case CompileResult.Success
                        succeeded += 1
                        item.SubItems(2).Text = "Succeeded"
                    Case CompileResult.Fail
                        failed += 1
                        item.SubItems(2).Text = "Failed: " & firstError
                    ' Takes Not_Compiled and any other result CompileTarget might return.
                    Case Else
                        notCompiled += 1
                        item.SubItems(2).Text = "Not compiled: " & firstError
                End Select
                Application.DoEvents()
            Next
            lblStatus.Text = String.Format("{0} succeeded, {1} failed, {2} not compiled", succeeded, failed, notCompiled)
        Catch ex As Exception
            HandleException(ex)
        Finally
            MouseNormal()
            btnCompile.Enabled = True
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Compiles the C# files the target project file lists (every .cs file below its folder when
    ''' it lists none) with the references it names. Not_Compiled when there is nothing to compile.
    ''' </summary>
    Private Function CompileTarget(ByVal targetProjectFileName As String, ByRef firstError As String) As CompileResult
        Dim folder As String = IO.Path.GetDirectoryName(targetProjectFileName)
        If folder Is Nothing OrElse Not IO.Directory.Exists(folder) Then
            firstError = "the target folder is missing"
            Return CompileResult.Not_Compiled
        End If

        Dim files As New List(Of String)
        ' These framework libraries are always referenced, so a project file that names no
        ' references still compiles against them.
        Dim references As New List(Of String)(New String() {"System.dll", "System.Data.dll", "System.Drawing.dll", "System.Windows.Forms.dll", "System.Xml.dll", "Microsoft.VisualBasic.dll"})
        If IO.File.Exists(targetProjectFileName) Then
            Dim doc As New Xml.XmlDocument
            doc.Load(targetProjectFileName)
            For Each node As Xml.XmlNode In doc.GetElementsByTagName("Compile")
                Dim include As Xml.XmlAttribute = node.Attributes("Include")
                If include IsNot Nothing AndAlso include.Value.ToUpper.EndsWith(".CS") Then
                    ' Include paths are written with backslashes; they are changed to the platform
                    ' separator before being combined with the project folder.
                    Dim fileName As String = IO.Path.Combine(folder, include.Value.Replace("\", IO.Path.DirectorySeparatorChar))
                    ' A listed file that no longer exists is skipped, not reported as an error.
                    If IO.File.Exists(fileName) Then files.Add(fileName)
                End If
            Next
            For Each node As Xml.XmlNode In doc.GetElementsByTagName("Reference")
                Dim include As Xml.XmlAttribute = node.Attributes("Include")
                If include IsNot Nothing Then
                    ' Only the assembly name is kept from the Include value. For example,
                    ' "System.Data, Version=..." becomes "System.Data.dll", which already matches
                    ' a default case-insensitively and so is not added twice.
                    Dim name As String = Split(include.Value, ",")(0).Trim & ".dll"
                    If Not references.Exists(Function(r) String.Compare(r, name, True) = 0) Then references.Add(name)
                End If
            Next
        End If
        ' This fallback runs when the project file is missing or none of its listed files exist.
        ' It searches subfolders too.
        If files.Count = 0 Then
            files.AddRange(IO.Directory.GetFiles(folder, "*.cs", IO.SearchOption.AllDirectories))
        End If
        If files.Count = 0 Then
            firstError = "no C# files"
            Return CompileResult.Not_Compiled
        End If

        Dim cp As New CompilerParameters
        cp.GenerateExecutable = False
        cp.GenerateInMemory = False
        ' A GUID in the file name gives each compile its own output file. The library only proves
        ' that the code compiles and is deleted right afterwards.
        cp.OutputAssembly = IO.Path.Combine(IO.Path.GetTempPath(), "vbtocs" & Guid.NewGuid().ToString("N") & ".dll")
        cp.ReferencedAssemblies.AddRange(references.ToArray)
        Dim results As CompilerResults
        Using provider As New CSharpCodeProvider
            results = provider.CompileAssemblyFromFile(cp, files.ToArray)
        End Using
        ' A failure to delete the throw-away library is ignored so that it cannot change the
        ' result.
        Try
            If IO.File.Exists(cp.OutputAssembly) Then IO.File.Delete(cp.OutputAssembly)
        Catch ex As Exception
        End Try
        ' Warnings are skipped, so a compile that produces only warnings counts as Success. The
        ' first real error becomes firstError, for example "Form1.cs(12): CS0103 ...".
        For Each ce As System.CodeDom.Compiler.CompilerError In results.Errors
            If Not ce.IsWarning Then
                firstError = IO.Path.GetFileName(ce.FileName) & "(" & ce.Line & "): " & ce.ErrorNumber & " " & ce.ErrorText
                Return CompileResult.Fail
            End If
        Next
        Return CompileResult.Success
    End Function

End Class
