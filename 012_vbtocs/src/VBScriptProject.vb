''' <summary>
''' A piece of VB code (the snippet converter's text, a line or a file given to the console
''' converter) converted as a project of one file. Nothing is written to disk or to the database;
''' ConvertedText returns the C#.
''' </summary>
Public Class VBScriptProject
    Inherits VBProjectFile

    Private m_ScriptFile As VBScriptFile

    Public Sub New(ByVal lines() As String)
        MyBase.New()
        ModMain.CurrentProject = Me
        ModMain.ExitAndContinueLines = New LogicalLineCollection
        OptionInfer = True
        OutputType = "Library"
        For Each name As String In New String() {"System", "System.Core", "System.Data", "System.Drawing", "System.Windows.Forms", "System.Xml", "System.Xml.Linq", "Microsoft.VisualBasic"}
            Dim ar As New AssemblyReference
            ar.Name = name
            ar.AssemblyName = name
            ar.Project = Me
            References.Add(ar)
        Next
        m_ScriptFile = New VBScriptFile(lines, Me)
        m_ScriptFile.OptionInfer = True
        VbFiles.Add("SCRIPT.VB", m_ScriptFile)
    End Sub

    Public Overrides Function IsVBScriptProject() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Parses, resolves and converts the text; the C# is then compiled and fixed in memory.
    ''' </summary>
    Public Overrides Sub DoConversion()
        Try
            MainCreated = False
            If ImportDefinitions.Count = 0 Then AddDefaultImports()
            PopulateKeywordCache()
            m_ScriptFile.Parse()
            Dim files As New ArrayList
            files.Add(m_ScriptFile)
            ResolveIdentifiers(files)
            m_ScriptFile.ConvertToTargetLanguage()
            FormatTargetLines(m_ScriptFile)
            Compiler.CompileAndFix()
        Catch ex As Exception
            HandleException(Me, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The imports a new VB project of the version has (without the Windows Forms ones).
    ''' </summary>
    Private Sub AddDefaultImports()
        Dim names As New List(Of String)(New String() {"Microsoft.VisualBasic", "System", "System.Collections"})
        If IsNotVS2003() Then names.Add("System.Collections.Generic")
        names.Add("System.Data")
        names.Add("System.Diagnostics")
        If VisualStudioVersion >= VisualStudioVersions.VisualStudio2008 Then
            names.Add("System.Linq")
            names.Add("System.Xml.Linq")
        End If
        For Each n As String In names
            ImportDefinitions.Add(n, n)
        Next
    End Sub

    ''' <summary>
    ''' The C# text, one line per target line, without a line break after the last.
    ''' </summary>
    Public Function ConvertedText() As String
        Dim sb As New System.Text.StringBuilder
        Try
            m_ScriptFile.WriteTargetLinesTo(sb)
        Catch ex As Exception
            HandleException(Me, ex)
        End Try
        Dim s As String = sb.ToString()
        If s.EndsWith(vbCrLf) Then s = s.Substring(0, s.Length - vbCrLf.Length)
        Return s
    End Function

End Class
