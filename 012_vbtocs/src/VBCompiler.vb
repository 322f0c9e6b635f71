''' <summary>
''' Compiles the converted C# of a project and fixes what the compiler reports, pass after pass:
''' each pass compiles, records every error (CompilerError rows of that PassNbr) and lets each
''' error fix its line; the changed files are rewritten and compiled again, until a pass fixes
''' nothing or the last pass is reached.
''' </summary>
Public Class VBCompiler

    ''' <summary>
    ''' The last pass only records the errors left.
    ''' </summary>
    Public Const MaxPassNbr As Integer = 5

    Public PassNbr As Integer = 0
    Private m_Project As VBProjectFile

    Public Sub New(ByVal project As VBProjectFile)
        m_Project = project
    End Sub

    ''' <summary>
    ''' Compiles the C# files written for the project's VB files (for a script project its
    ''' converted text) into a throw-away library.
    ''' </summary>
    Public Function Compile() As CompilerResults
        Dim cp As New CompilerParameters
        cp.GenerateExecutable = False
        cp.GenerateInMemory = False
        cp.IncludeDebugInformation = False
        cp.TreatWarningsAsErrors = False
        cp.OutputAssembly = Path.Combine(Path.GetTempPath(), "vbtocs" & Guid.NewGuid().ToString("N") & ".dll")
        For Each name As String In New String() {"System.dll", "System.Data.dll", "System.Drawing.dll", "System.Windows.Forms.dll", "System.Xml.dll", "Microsoft.VisualBasic.dll"}
            AddReference(cp, name)
        Next
        For Each ar As AssemblyReference In m_Project.References.Contents
            Try
                AddReference(cp, ar.CompilerReference())
            Catch ex As Exception
                HandleException(ex)
            End Try
        Next
        Dim results As CompilerResults
        Using provider As New CSharpCodeProvider
            If m_Project.IsVBScriptProject() Then
                results = provider.CompileAssemblyFromSource(cp, ScriptSource())
            Else
                Dim files As New List(Of String)
                For Each f As VBFile In m_Project.VbFiles.Values
                    Dim tfn As String = VBFileObject.LocalPath(f.CompleteTargetFileName())
                    If File.Exists(tfn) AndAlso Not files.Contains(tfn) Then files.Add(tfn)
                Next
                results = provider.CompileAssemblyFromFile(cp, files.ToArray())
            End If
        End Using
        Try
            If File.Exists(cp.OutputAssembly) Then File.Delete(cp.OutputAssembly)
        Catch ex As Exception
        End Try
        Return results
    End Function

    Private Shared Sub AddReference(ByVal cp As CompilerParameters, ByVal name As String)
        If name Is Nothing OrElse name = "" Then Return
        For Each r As String In cp.ReferencedAssemblies
            If Path.GetFileName(r).ToUpper() = Path.GetFileName(name).ToUpper() Then Return
        Next
        cp.ReferencedAssemblies.Add(name)
    End Sub

    ''' <summary>
    ''' On a system whose separator is not "\", the error's file name is written with
    ''' backslashes, as the project's file keys are and as CompilerError.FindVBFile reads it.
    ''' </summary>
    Private Shared Sub ProjectStyleFileName(ByVal ce As System.CodeDom.Compiler.CompilerError)
        If Path.DirectorySeparatorChar = "\"c OrElse ce.FileName Is Nothing Then Return
        ce.FileName = ce.FileName.Replace(Path.DirectorySeparatorChar, "\"c)
    End Sub

    Private Function ScriptSource() As String
        Dim sb As New System.Text.StringBuilder
        For Each f As VBFile In m_Project.VbFiles.Values
            f.WriteTargetLinesTo(sb)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' The compile-and-fix passes. Errors are fixed in ErrorNumberForSorting order; a line fixed
    ''' in an earlier pass that is still in error is refixed. Warnings are recorded, not fixed.
    ''' </summary>
    Public Sub CompileAndFix()
        PassNbr = 0
        Try
            Do
                PassNbr += 1
                m_Project.StatusMessage("Compiling (pass " & PassNbr & ")")
                Dim results As CompilerResults = Compile()
                CompilerError.ClearDataTableRows()
                For Each f As VBFile In m_Project.VbFiles.Values
                    f.CompilerErrors = Nothing
                Next

                Dim errors As New List(Of CompilerError)
                For Each ce As System.CodeDom.Compiler.CompilerError In results.Errors
                    ProjectStyleFileName(ce)
                    If Not ce.IsWarning Then
                        Dim cse As New CSharpCompilerError(ce, m_Project)
                        If cse.VBFile IsNot Nothing Then cse.VBFile.CompilerErrors.Add(cse)
                        m_Project.RaiseConversionEvent(ConversionEventType.CompilerErrorFound, ce.ErrorNumber, Path.GetFileName(VBFileObject.LocalPath(If(ce.FileName, ""))), ce.ErrorText)
                    End If
                    errors.Add(CompilerError.CreateCompilerErrorClass(ce, m_Project))
                Next
                errors.Sort(Function(a, b)
                                Dim c As Integer = a.ErrorNumberForSorting().CompareTo(b.ErrorNumberForSorting())
                                If c <> 0 Then Return c
                                Return a.VBFileId().CompareTo(b.VBFileId())
                            End Function)

                Dim changedFiles As New List(Of VBFile)
                Dim lastPass As Boolean = PassNbr >= MaxPassNbr
                For Each err As CompilerError In errors
                    If err.ShouldIgnore() Then Continue For
                    If Not lastPass AndAlso Not err.CodeDomError.IsWarning Then
                        Dim fixedNow As Boolean
                        If err.LastCompilerErrorFix() IsNot Nothing Then
                            fixedNow = err.Refix()
                        Else
                            fixedNow = err.Fix()
                        End If
                        If fixedNow AndAlso err.VBFile IsNot Nothing AndAlso Not changedFiles.Contains(err.VBFile) Then changedFiles.Add(err.VBFile)
                    End If
                    If Not m_Project.IsVBScriptProject() Then
                        err.Insert()
                        err.InsertNote()
                    End If
                Next
                CompilerError.DoBulkInsert()

                If lastPass OrElse changedFiles.Count = 0 Then Exit Do
                For Each f As VBFile In changedFiles
                    If Not m_Project.IsVBScriptProject() Then f.RewriteTargetLines()
                Next
            Loop
        Catch ex As Exception
            HandleException(m_Project, ex)
        End Try
    End Sub

End Class
