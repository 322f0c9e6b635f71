Imports vbtocs.ModCommon

''' <summary>
''' Reads a solution file into Lines and keeps one ProjectDefinition for each "Project(" line, in
''' the order they appear.
''' </summary>
Public NotInheritable Class SolutionFile
    '''  <summary>
    '''  '
    '''  Microsoft Visual Studio Solution File, Format Version 9.00
    '''  # Visual Studio 2005
    '''  Project("{F184B08F-C81C-45F6-A57F-5ABD9991F28F}") = "FileIO", "VB_FileIO_Locator\FileIO.vbproj", "{2425EE2B-ED28-470B-8FDB-5A59F42DF4AB}"
    '''  EndProject
    '''  Project("{F184B08F-C81C-45F6-A57F-5ABD9991F28F}") = "Other", "Other_Locator\Other.vbproj", "{DFE3A6C7-1C98-460E-99AB-D1D6550B8E06}"
    '''  EndProject
    '''  Project("{FAE04EC0-301F-11D3-BF4B-00C04F79EFBC}") = "RealApp", "VB_Locator\RealApp.vbproj", "{E81E1CAC-EBF7-45C6-A066-3FACD4E96A05}"
    '''  EndProject
    '''  Global
    '''  	GlobalSection(SolutionConfigurationPlatforms) = preSolution
    '''  		Debug|Any CPU = Debug|Any CPU
    '''  		Release|Any CPU = Release|Any CPU
    '''  	EndGlobalSection
    '''  	GlobalSection(ProjectConfigurationPlatforms) = postSolution
    '''  		{2425EE2B-ED28-470B-8FDB-5A59F42DF4AB}.Debug|Any CPU.ActiveCfg = Debug|Any CPU
    '''  		{2425EE2B-ED28-470B-8FDB-5A59F42DF4AB}.Debug|Any CPU.Build.0 = Debug|Any CPU
    '''  		{2425EE2B-ED28-470B-8FDB-5A59F42DF4AB}.Release|Any CPU.ActiveCfg = Release|Any CPU
    '''  		{2425EE2B-ED28-470B-8FDB-5A59F42DF4AB}.Release|Any CPU.Build.0 = Release|Any CPU
    '''  		{DFE3A6C7-1C98-460E-99AB-D1D6550B8E06}.Debug|Any CPU.ActiveCfg = Debug|Any CPU
    '''  		{DFE3A6C7-1C98-460E-99AB-D1D6550B8E06}.Debug|Any CPU.Build.0 = Debug|Any CPU
    '''  		{DFE3A6C7-1C98-460E-99AB-D1D6550B8E06}.Release|Any CPU.ActiveCfg = Release|Any CPU
    '''  		{DFE3A6C7-1C98-460E-99AB-D1D6550B8E06}.Release|Any CPU.Build.0 = Release|Any CPU
    '''  		{E81E1CAC-EBF7-45C6-A066-3FACD4E96A05}.Debug|Any CPU.ActiveCfg = Debug|Any CPU
    '''  		{E81E1CAC-EBF7-45C6-A066-3FACD4E96A05}.Debug|Any CPU.Build.0 = Debug|Any CPU
    '''  		{E81E1CAC-EBF7-45C6-A066-3FACD4E96A05}.Release|Any CPU.ActiveCfg = Release|Any CPU
    '''  		{E81E1CAC-EBF7-45C6-A066-3FACD4E96A05}.Release|Any CPU.Build.0 = Release|Any CPU
    '''  	EndGlobalSection
    '''  	GlobalSection(EnterpriseSourceSafe) = preSolution
    '''  		SccNumberOfProjects = 3
    '''  		SccLocalPath0 = 2006Samples
    '''  		SccProjectUniqueName1 = http://localhost/2006Converted/VB/VB_Locator/RealApp.vbproj
    '''  		SccLocalPath1 = http://localhost/2006Converted/VB/VB_Locator
    '''  		SccProjectUniqueName2 = VB_FileIO_Locator/FileIO.vbproj
    '''  		SccLocalPath2 = http://localhost/2006Converted/VB/VB_Locator
    '''  	EndGlobalSection
    '''  	GlobalSection(SolutionProperties) = preSolution
    '''  		HideSolutionNode = FALSE
    '''  	EndGlobalSection
    '''  EndGlobal
    '''  '
    '''  </summary>
    Public Sub New()

    End Sub
    Public Sub New(ByVal fileName As String)
        ' FileName must be set before ReadFile, because each ProjectDefinition builds its path
        ' from Directory, which the FileName setter derives.
        Me.FileName = fileName.Trim
        ReadFile()
    End Sub
    Public Lines As ArrayList
    Public ProjectDefinitions As ArrayList

    Public Sub ReadFile()
        Try
            ' Any exception is swallowed with no signal to the caller, so Lines or
            ' ProjectDefinitions may be left Nothing.
            Me.Lines = ReadFileToLines(Me.FileName, False, "")
            ProjectDefinitions = New ArrayList
            For Each Line As String In Me.Lines
                ' "Project(""" is exactly 9 characters, so a line must have more than the prefix.
                ' Lines are not trimmed, so only a Project line starting at the first column
                ' matches.
                If Line.Length > 9 Then
                    If Microsoft.VisualBasic.Left(Line, 9) = "Project(""" Then
                        ProjectDefinitions.Add(New ProjectDefinition(Me, Line))
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private m_FileName As String
    Public Property FileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal Value As String)
            m_FileName = Value
            ' For example, "C:\src\App.sln" gives "C:\src", which has no trailing separator.
            Directory = System.IO.Path.GetDirectoryName(m_FileName)
        End Set
    End Property
    Public Directory As String
    ''' <summary>
    ''' Returns the full project paths of the Visual Basic projects, in the order they appear in the
    ''' solution.
    ''' </summary>
    Public Function VBProjectFileNames() As ArrayList
        Dim ret As New ArrayList
        For Each p As ProjectDefinition In ProjectDefinitions
            If p.IsVBProject Then
                ret.Add(p.ProjectFileName)
            End If
        Next
        Return ret
    End Function
    Public Function VSVersion() As VisualStudioVersionEnum
        For Each Line As String In Me.Lines
            If Line.Trim Like "# Visual Studio *" Then
                Dim version As String = Replace(Line, "# Visual Studio ", "").Trim
                ' Only the literal values listed map here. Any other value falls through to the
                ' format-version scan below.
                Select Case version
                    Case "2003" : Return VisualStudioVersionEnum.VS2003
                    Case "2005" : Return VisualStudioVersionEnum.VS2005
                    Case "2008" : Return VisualStudioVersionEnum.VS2008
                    Case "2010" : Return VisualStudioVersionEnum.VS2010
                    Case "11", "2012" : Return VisualStudioVersionEnum.VS2012
                    Case "2013" : Return VisualStudioVersionEnum.VS2013
                    Case "14", "2015" : Return VisualStudioVersionEnum.VS2015
                    Case "15", "2017" : Return VisualStudioVersionEnum.VS2017
                    Case Else
                        'fall through.. maybe "file format"
                        '"7.0" = vs2003
                        '"9.00" = vs2005
                        '"11" = vs2012
                End Select
            End If
        Next
        ' This second pass runs only when no product line has mapped. Format versions not listed
        ' also fall through.
        For Each Line As String In Me.Lines
            If Line.Trim Like "Microsoft Visual Studio Solution File, Format Version *" Then
                Dim ff As String = Replace(Line, "Microsoft Visual Studio Solution File, Format Version ", "").Trim
                Select Case ff
                    Case "7.00", "8.00" : Return VisualStudioVersionEnum.VS2003 'needed?
                    Case "9.00" : Return VisualStudioVersionEnum.VS2005
                    Case "10.00" : Return VisualStudioVersionEnum.VS2008
                    Case "11.00" : Return VisualStudioVersionEnum.VS2010
                    Case "12.00" : Return VisualStudioVersionEnum.VS2012
                    Case "14.00" : Return VisualStudioVersionEnum.VS2015 '"# Visual Studio 14" was released October 2015, not the format version (which is different)
                    Case "15.00" : Return VisualStudioVersionEnum.VS2017 'is this right? (no specimen as of yet)
                End Select
            End If
        Next
        ' Reached when neither pass finds a known value.
        ShouldntGetHere()
        Return VisualStudioVersionEnum.Undetermined
    End Function
End Class
Public NotInheritable Class ProjectDefinition
    Public Sub New()

    End Sub
    Public Sub New(ByVal solutionFile As SolutionFile, ByVal solutionLine As String)
        Me.New()
        Me.SolutionFile = solutionFile

        ' The line is split on quotes. For Project("{F184...}") = "FileIO",
        ' "VB_FileIO_Locator\FileIO.vbproj", "{2425...}" this gives v(1) the package GUID, v(3)
        ' "FileIO", v(5) the relative path and v(7) the project GUID. Each index is read only when
        ' that many parts exist.
        Dim v() As String = Split(solutionLine, """")
        If UBound(v) > 0 Then Me.PackageGuid = v(1)
        'this value is {F184B08F-C81C-45F6-A57F-5ABD9991F28F} for VB.Net (-> vbproj)
        'and {FAE04EC0-301F-11D3-BF4B-00C04F79EFBC} for c# (-> csproj)
        if UBound(v) > 2 then Me.ProjectName = v(3)
        If UBound(v) > 4 Then
            Dim s As String = v(5)
            If s Like "http://localhost/*" Then
                s = "c:\inetpub\wwwroot\" & Mid(s, 18)
                s = Replace(s, "/", "\")
            Else
                ' Relative paths are joined to the solution folder, with any ".." segments kept;
                ' the solution's backslashes become this system's separator.
                s = System.IO.Path.Combine(Me.SolutionFile.Directory, s.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
            End If
            Me.ProjectFileName = s
        End If
        If UBound(v) > 6 Then Me.ProjectGuid = v(7)
    End Sub

    Public PackageGuid As String
    Public ProjectName As String
    Public ProjectFileName As String
    Public ProjectGuid As String
    ''' <summary>
    ''' Requires ProjectFileName to be set, which happens only when the line has at least five quote
    ''' characters. The match is case-insensitive because of ToUpper.
    ''' </summary>
    Public Function IsVBProject() As Boolean
        Const VBPROJ As String = "*.VBPROJ"
        Const VBDPROJ As String = "*.VBDPROJ"
        Dim s As String = Me.ProjectFileName.ToUpper.Trim
        If s Like VBPROJ Then Return True
        If s Like VBDPROJ Then Return True
        Return False
    End Function
    Public SolutionFile As SolutionFile
End Class
Public NotInheritable Class ProjectConfig
    Public Name As String
    Public OutputPath As String
    Public DefineConstants As Hashtable
End Class
