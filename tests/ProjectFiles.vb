' A small two-file VB console project written to a folder, for the project, worker and console tests.
Friend Module ProjectFiles
    ''' <summary>
    ''' Returns the path of Proj1.vbproj. Each call writes fixed file names, so every project needs
    ''' its own folder. extraLines appends that many comment lines to Shapes.vb; for example,
    ''' TrialLines + 10 pushes a project past the trial limit.
    ''' </summary>
    Public Function WriteConsoleProject(ByVal folder As String, Optional ByVal extraLines As Integer = 0) As String
        Dim vbproj As String = Path.Combine(folder, "Proj1.vbproj")
        ' ToolsVersion "15.0" and "v4.5" are exact texts that tests replace to give other
        ' versions.
        File.WriteAllText(vbproj, String.Join(vbCrLf, {
            "<?xml version=""1.0"" encoding=""utf-8""?>",
            "<Project ToolsVersion=""15.0"" DefaultTargets=""Build"" xmlns=""http://schemas.microsoft.com/developer/msbuild/2003"">",
            "  <PropertyGroup>",
            "    <OutputType>Exe</OutputType>",
            "    <StartupObject>Proj1.Module1</StartupObject>",
            "    <RootNamespace>Proj1</RootNamespace>",
            "    <AssemblyName>Proj1</AssemblyName>",
            "    <TargetFrameworkVersion>v4.5</TargetFrameworkVersion>",
            "  </PropertyGroup>",
            "  <ItemGroup>",
            "    <Reference Include=""System"" />",
            "  </ItemGroup>",
            "  <ItemGroup>",
            "    <Import Include=""Microsoft.VisualBasic"" />",
            "    <Import Include=""System"" />",
            "  </ItemGroup>",
            "  <ItemGroup>",
            "    <Compile Include=""Module1.vb"" />",
            "    <Compile Include=""Shapes.vb"" />",
            "  </ItemGroup>",
            "</Project>"}))
        File.WriteAllText(Path.Combine(folder, "Module1.vb"), String.Join(vbCrLf, {
            "Module Module1",
            "    Sub Main()",
            "        Dim r As New Rect(2, 3)",
            "        Console.WriteLine(""area "" & r.Area())",
            "    End Sub",
            "End Module"}))
        ' With extraLines 0, Enumerable.Repeat adds nothing. Main prints "area 6", from Rect(2,
        ' 3).
        File.WriteAllText(Path.Combine(folder, "Shapes.vb"), String.Join(vbCrLf, {
            "Public Class Rect",
            "    Private m_W As Integer",
            "    Private m_H As Integer",
            "",
            "    Public Sub New(ByVal w As Integer, ByVal h As Integer)",
            "        m_W = w",
            "        m_H = h",
            "    End Sub",
            "",
            "    Public Function Area() As Integer",
            "        Return m_W * m_H",
            "    End Function",
            "End Class"}) & String.Concat(Enumerable.Repeat(vbCrLf & "' padding", extraLines)))
        Return vbproj
    End Function
End Module
