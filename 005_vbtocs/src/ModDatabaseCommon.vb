''' <summary>
''' Queries and updates shared by the program, the converter engine and the side programs:
''' projects, files, project groups, problems, notes and compiler errors. Values go into the SQL
''' as ? parameters.
''' </summary>
Public Module ModDatabaseCommon

#Region "Query helpers"

    Public Function ExecSqlReturnDataRows(ByVal sql As String, ByVal ParamArray values() As Object) As DataRowCollection
        Return ExecSqlReturnDataTable(sql, values).Rows
    End Function

    ''' <summary>
    ''' The first row, or Nothing when there is none.
    ''' </summary>
    Public Function ExecSqlReturnFirstRow(ByVal sql As String, ByVal ParamArray values() As Object) As DataRow
        Dim dt As DataTable = ExecSqlReturnDataTable(sql, values)
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)
    End Function

    ''' <summary>
    ''' The first column of the first row, or 0 when there is no row or the value is null.
    ''' </summary>
    Public Function ExecSqlReturnFirstInt(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Dim row As DataRow = ExecSqlReturnFirstRow(sql, values)
        Return GetInteger(row, 0)
    End Function

    ''' <summary>
    ''' The first column of the first row, or "" when there is no row or the value is null.
    ''' </summary>
    Public Function ExecSqlReturnFirstString(ByVal sql As String, ByVal ParamArray values() As Object) As String
        Dim row As DataRow = ExecSqlReturnFirstRow(sql, values)
        If row Is Nothing OrElse row.Table.Columns.Count = 0 OrElse row.IsNull(0) Then Return ""
        Return CStr(row(0))
    End Function

    ''' <summary>
    ''' The value as a quoted SQL string literal.
    ''' </summary>
    Public Function SqlString(ByVal s As String) As String
        If s Is Nothing Then s = ""
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' The Boolean as SQL: True/False for Access, 1/0 for SQL Server.
    ''' </summary>
    Public Function BoolToSql(ByVal b As Boolean) As String
        If ApplicationSettings.IsSqlServer Then
            Return IIf(b, "1", "0")
        End If
        Return IIf(b, "True", "False")
    End Function

    ''' <summary>
    ''' The column as Integer; 0 for a missing row or a null.
    ''' </summary>
    Public Function GetInteger(ByVal row As DataRow, ByVal columnIndex As Integer) As Integer
        Try
            If row Is Nothing OrElse row.IsNull(columnIndex) Then Return 0
            Return CInt(row(columnIndex))
        Catch ex As Exception
            HandleException(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The column as Double; 0 for a missing row or a null.
    ''' </summary>
    Public Function GetDouble(ByVal row As DataRow, ByVal columnIndex As Integer) As Double
        Try
            If row Is Nothing OrElse row.IsNull(columnIndex) Then Return 0
            Return CDbl(row(columnIndex))
        Catch ex As Exception
            HandleException(ex)
            Return 0
        End Try
    End Function

#End Region

#Region "Saved results (xml files)"

    ''' <summary>
    ''' File that keeps one kind of result of a project ("project", "files", "notes", "problems",
    ''' "errors").
    ''' </summary>
    Public Function XmlFileName(ByVal projectId As Integer, ByVal kind As String) As String
        Return CommonApplicationDataPath() & projectId & "_" & kind & ".xml"
    End Function

    ''' <summary>
    ''' The rows saved in an xml file; an empty collection when there is no such file.
    ''' </summary>
    Public Function XmlToDataRows(ByVal fileName As String) As DataRowCollection
        Try
            If fileName <> "" AndAlso IO.File.Exists(fileName) Then
                Dim ds As New DataSet
                ds.ReadXml(fileName)
                If ds.Tables.Count > 0 Then Return ds.Tables(0).Rows
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
        Return New DataTable().Rows
    End Function

    ''' <summary>
    ''' Saves a table with its schema so XmlToDataRows reads it back with its column types.
    ''' </summary>
    Public Sub DataTableToXml(ByVal dt As DataTable, ByVal fileName As String)
        Try
            If dt.TableName = "" Then dt.TableName = "dt"
            dt.WriteXml(fileName, XmlWriteMode.WriteSchema)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

#End Region

#Region "Projects"

    ''' <summary>
    ''' Id of the project with this project file, or 0.
    ''' </summary>
    Public Function FindProject(ByVal projectFileName As String) As Integer
        Return ExecSqlReturnFirstInt("SELECT Id FROM Project WHERE Name = ?", projectFileName)
    End Function

    ''' <summary>
    ''' Id of the project with this project file, adding it when it is new. An added project takes
    ''' the given Visual Studio version, or the one its project file shows.
    ''' </summary>
    Public Function InsertOrFindProject(ByVal projectFileName As String, Optional ByVal version As VisualStudioVersionEnum = VisualStudioVersionEnum.Undetermined) As Integer
        Try
            Dim id As Integer = FindProject(projectFileName)
            If id <> 0 Then Return id

            If version = VisualStudioVersionEnum.Undetermined Then
                version = ProjectFileVersion(projectFileName)
            End If
            Dim directory As String = IO.Path.GetDirectoryName(projectFileName)
            If directory <> "" AndAlso Not directory.EndsWith(IO.Path.DirectorySeparatorChar) Then directory &= IO.Path.DirectorySeparatorChar
            Dim nameWithoutDirectory As String = IO.Path.GetFileName(projectFileName)
            Dim targetProjectName As String = IO.Path.GetFileNameWithoutExtension(projectFileName)
            Dim targetDirectory As String
            If ApplicationSettings.DefaultTargetFolder <> "" Then
                targetDirectory = IO.Path.Combine(ApplicationSettings.DefaultTargetFolder, targetProjectName) & IO.Path.DirectorySeparatorChar
            Else
                targetDirectory = directory & "CS" & IO.Path.DirectorySeparatorChar
            End If
            Dim targetFileName As String = targetProjectName & ".csproj"

            Return ExecInsertReturnId("INSERT INTO Project (Name, NameWithoutDirectory, ProjectStatusId, TargetDirectory, TargetProjectName, TargetFileName, VSVersion)" &
                " VALUES (?, ?, ?, ?, ?, ?, ?)",
                projectFileName, nameWithoutDirectory, ProjectStatus.Not_Converted, targetDirectory, targetProjectName, targetFileName, VisualStudioVersionToString(version))
        Catch ex As Exception
            HandleException(ex)
            Return 0
        End Try
    End Function

    Public Function GetProjectRow(ByVal projectId As Integer) As DataRow
        Return ExecSqlReturnFirstRow("SELECT * FROM Project WHERE Id = ?", projectId)
    End Function

    Public Function GetProjectStatusId(ByVal projectId As Integer) As Integer
        Return ExecSqlReturnFirstInt("SELECT ProjectStatusId FROM Project WHERE Id = ?", projectId)
    End Function

    Public Sub UpdateProjectStatus(ByVal projectId As Integer, ByVal projectStatusId As Integer)
        ExecSql("UPDATE Project SET ProjectStatusId = ? WHERE Id = ?", projectStatusId, projectId)
    End Sub

    ''' <summary>
    ''' The project's file name without its folder, and its Visual Studio version ("2010").
    ''' </summary>
    Public Sub GetProjectNameVersion(ByVal projectId As Integer, ByRef projectName As String, ByRef version As String)
        Dim row As DataRow = ExecSqlReturnFirstRow("SELECT NameWithoutDirectory, VSVersion FROM Project WHERE Id = ?", projectId)
        projectName = StringOf(row, 0)
        version = StringOf(row, 1)
    End Sub

    ''' <summary>
    ''' The project's full file name and its Visual Studio version ("2010").
    ''' </summary>
    Public Sub GetProjectFullNameVersion(ByVal projectId As Integer, ByRef projectName As String, ByRef version As String)
        Dim row As DataRow = ExecSqlReturnFirstRow("SELECT Name, VSVersion FROM Project WHERE Id = ?", projectId)
        projectName = StringOf(row, 0)
        version = StringOf(row, 1)
    End Sub

    Private Function StringOf(ByVal row As DataRow, ByVal columnIndex As Integer) As String
        If row Is Nothing OrElse row.IsNull(columnIndex) Then Return ""
        Return CStr(row(columnIndex))
    End Function

    Public Sub UpdateProjectTarget(ByVal projectId As Integer, ByVal targetDirectory As String, ByVal targetProjectName As String, ByVal targetFileName As String, ByVal vsVersion As String)
        ExecSql("UPDATE Project SET TargetDirectory = ?, TargetProjectName = ?, TargetFileName = ?, VSVersion = ? WHERE Id = ?",
            targetDirectory, targetProjectName, targetFileName, vsVersion, projectId)
    End Sub

    ''' <summary>
    ''' Removes the problems, notes and compiler errors of an earlier run of the project.
    ''' </summary>
    Public Sub DeleteProjectConversionResults(ByVal projectId As Integer)
        ExecSql("DELETE FROM Problem WHERE ProjectId = ?", projectId)
        ExecSql("DELETE FROM ConversionNote WHERE ProjectId = ?", projectId)
        ExecSql("DELETE FROM CompilerError WHERE ProjectId = ?", projectId)
        ExecSql("DELETE FROM VBCompilerError WHERE ProjectId = ?", projectId)
    End Sub

#End Region

#Region "Project groups"

    ''' <summary>
    ''' Id of the named project group, or 0 when there is none.
    ''' </summary>
    Public Function GetProjectGroupNamed(ByVal projectGroupName As String) As Integer
        Return ExecSqlReturnFirstInt("SELECT Id FROM ProjectGroup WHERE Name = ?", projectGroupName)
    End Function

    Public Function GetOrInsertProjectGroupNamed(ByVal projectGroupName As String) As Integer
        Dim id As Integer = GetProjectGroupNamed(projectGroupName)
        If id <> 0 Then Return id
        Return ExecInsertReturnId("INSERT INTO ProjectGroup (Name) VALUES (?)", projectGroupName)
    End Function

    Public Function GetProjectGroupName(ByVal projectGroupId As Integer) As String
        Return ExecSqlReturnFirstString("SELECT Name FROM ProjectGroup WHERE Id = ?", projectGroupId)
    End Function

    ''' <summary>
    ''' The projects of a group with the Visual Studio version of each.
    ''' </summary>
    Public Function GetProjectsInProjectGroup(ByVal projectGroupId As Integer) As Dictionary(Of Integer, VisualStudioVersionEnum)
        Dim result As New Dictionary(Of Integer, VisualStudioVersionEnum)
        For Each row As DataRow In ExecSqlReturnDataRows("SELECT p.Id, p.VSVersion FROM Project p, ProjectGroupProject pgp" &
                " WHERE pgp.ProjectId = p.Id AND pgp.ProjectGroupId = ? ORDER BY p.Id", projectGroupId)
            Dim id As Integer = GetInteger(row, 0)
            If Not result.ContainsKey(id) Then
                result.Add(id, VisualStudioVersionFromString(StringOf(row, 1)))
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Puts the project in the group, unless it is already there.
    ''' </summary>
    Public Sub InsertProjectGroupProject(ByVal projectGroupId As Integer, ByVal projectId As Integer)
        If projectGroupId = 0 OrElse projectId = 0 Then Return
        If ExecSqlReturnFirstInt("SELECT COUNT(*) FROM ProjectGroupProject WHERE ProjectGroupId = ? AND ProjectId = ?", projectGroupId, projectId) > 0 Then Return
        ExecSql("INSERT INTO ProjectGroupProject (ProjectGroupId, ProjectId) VALUES (?, ?)", projectGroupId, projectId)
    End Sub

    ''' <summary>
    ''' Puts the project in the named group, making the group when it does not exist.
    ''' </summary>
    Public Sub InsertProjectGroupProject(ByVal projectGroupName As String, ByVal projectId As Integer)
        InsertProjectGroupProject(GetOrInsertProjectGroupNamed(projectGroupName), projectId)
    End Sub

    ''' <summary>
    ''' Puts the project with this project file in the group, adding the project when it is new.
    ''' </summary>
    Public Sub InsertProjectGroupProject(ByVal projectGroupId As Integer, ByVal projectFileName As String)
        InsertProjectGroupProject(projectGroupId, InsertOrFindProject(projectFileName))
    End Sub

    Public Sub DeleteProjectGroupProject(ByVal projectGroupId As Integer, ByVal projectId As Integer)
        ExecSql("DELETE FROM ProjectGroupProject WHERE ProjectGroupId = ? AND ProjectId = ?", projectGroupId, projectId)
    End Sub

    ''' <summary>
    ''' Empties the group; the group itself stays.
    ''' </summary>
    Public Sub DeleteProjectGroupProjects(ByVal projectGroupId As Integer)
        ExecSql("DELETE FROM ProjectGroupProject WHERE ProjectGroupId = ?", projectGroupId)
    End Sub

    Public Sub DeleteProjectGroup(ByVal projectGroupId As Integer)
        DeleteProjectGroupProjects(projectGroupId)
        ExecSql("DELETE FROM ProjectGroup WHERE Id = ?", projectGroupId)
    End Sub

#End Region

#Region "Files"

    ''' <summary>
    ''' Id of the VB file (folder + name), adding it when it is new; the target file name is
    ''' kept up to date.
    ''' </summary>
    Public Function InsertOrFindFile(ByVal directory As String, ByVal fileName As String, ByVal targetFileName As String) As Integer
        Try
            If directory Is Nothing Then directory = ""
            Dim fullName As String = directory & fileName
            Dim id As Integer = ExecSqlReturnFirstInt("SELECT Id FROM [File] WHERE Name = ?", fullName)
            If id <> 0 Then
                ExecSql("UPDATE [File] SET TargetFileName = ? WHERE Id = ?", targetFileName, id)
                Return id
            End If
            Return ExecInsertReturnId("INSERT INTO [File] (Name, NameWithoutDirectory, TargetFileName, Action) VALUES (?, ?, ?, ?)",
                fullName, fileName, targetFileName, "Convert")
        Catch ex As Exception
            HandleException(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Links the file to the project, unless it is linked already.
    ''' </summary>
    Public Sub InsertOrFindProjectFile(ByVal projectId As Integer, ByVal fileId As Integer)
        If ExecSqlReturnFirstInt("SELECT COUNT(*) FROM ProjectFile WHERE ProjectId = ? AND FileId = ?", projectId, fileId) > 0 Then Return
        ExecSql("INSERT INTO ProjectFile (ProjectId, FileId) VALUES (?, ?)", projectId, fileId)
    End Sub

    Public Sub UpdateFileConversionStats(ByVal fileId As Integer, ByVal vbLinesOfCode As Integer, ByVal csLinesOfCode As Integer, ByVal csLinesInError As Integer, ByVal notes As Integer, ByVal problems As Integer, ByVal errors As Integer, ByVal pctAccurate As Double)
        ExecSql("UPDATE [File] SET VBLinesOfCode = ?, CSLinesOfCode = ?, CSLinesInError = ?, Notes = ?, Problems = ?, Errors = ?, PctAccurate = ? WHERE Id = ?",
            vbLinesOfCode, csLinesOfCode, csLinesInError, notes, problems, errors, pctAccurate, fileId)
    End Sub

    ''' <summary>
    ''' Compiler errors (not warnings) left in the file after the project's last compiler pass.
    ''' </summary>
    Public Function GetNbrCompilerErrorsForFile(ByVal projectId As Integer, ByVal fileId As Integer) As Integer
        Return ExecSqlReturnFirstInt("SELECT COUNT(*) FROM CompilerError WHERE ProjectId = ? AND FileId = ? AND IsWarning = ?" &
            " AND PassNbr = (SELECT MAX(PassNbr) FROM CompilerError WHERE ProjectId = ?)", projectId, fileId, False, projectId)
    End Function

    Public Function GetNbrNotesForFile(ByVal projectId As Integer, ByVal fileId As Integer) As Integer
        Return ExecSqlReturnFirstInt("SELECT COUNT(*) FROM ConversionNote WHERE ProjectId = ? AND FileId = ?", projectId, fileId)
    End Function

    Public Function GetNbrProblemsForFile(ByVal projectId As Integer, ByVal fileId As Integer) As Integer
        Return ExecSqlReturnFirstInt("SELECT COUNT(*) FROM Problem WHERE ProjectId = ? AND FileId = ?", projectId, fileId)
    End Function

#End Region

#Region "Problems"

    ''' <summary>
    ''' The long description of a problem type with {0}, {1}... replaced by the arguments.
    ''' </summary>
    Public Function SubstituteLongDescription(ByVal problemTypeId As Integer, ByVal ParamArray args() As String) As String
        Dim text As String = ExecSqlReturnFirstString("SELECT LongDescription FROM ProblemType WHERE Id = ?", problemTypeId)
        If args IsNot Nothing Then
            For i As Integer = 0 To args.Length - 1
                text = Replace(text, "{" & i & "}", args(i))
            Next
        End If
        Return text
    End Function

    Private Sub InsertProblem(ByVal projectId As Integer, ByVal fileId As Object, ByVal problemTypeId As Integer, ByVal lineNumber As Integer, ByVal lineText As String, ByVal longDescription As String)
        If longDescription Is Nothing OrElse longDescription = "" Then
            longDescription = SubstituteLongDescription(problemTypeId)
        End If
        ExecSql("INSERT INTO Problem (ProjectId, FileId, ProblemTypeId, LineNumber, Line, LongDescription, Worked) VALUES (?, ?, ?, ?, ?, ?, ?)",
            projectId, fileId, problemTypeId, lineNumber, lineText, longDescription, False)
    End Sub

    ''' <summary>
    ''' Tells the project's listeners (the checking window) that a problem was found.
    ''' </summary>
    Private Sub RaiseProblemFound(ByVal project As Object, ByVal problemTypeId As Integer, ByVal fileName As String)
        Try
            If project Is Nothing Then Return
            project.RaiseConversionEvent(ModCommon.ConversionEventType.ProblemFound, problemTypeId, fileName, "")
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Function FileNameWithoutDirectoryOf(ByVal file As Object) As String
        Try
            Return CStr(file.FileNameWithoutDirectory())
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A problem found on a line of a VB file.
    ''' </summary>
    Public Sub InsertLineProblem(ByVal line As Object, ByVal problemTypeId As Integer, Optional ByVal longDescription As String = "")
        Try
            Dim file As Object = line.File
            Dim lineText As String = ""
            Try
                lineText = CStr(line.Text).Trim
            Catch ex As Exception
            End Try
            InsertProblem(CInt(file.Project.Id), CInt(file.Id), problemTypeId, CInt(line.OriginalLineNumber()), lineText, longDescription)
            RaiseProblemFound(file.Project, problemTypeId, FileNameWithoutDirectoryOf(file))
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A problem of a whole VB file.
    ''' </summary>
    Public Sub InsertFileProblem(ByVal file As Object, ByVal problemTypeId As Integer, Optional ByVal longDescription As String = "")
        Try
            InsertProblem(CInt(file.Project.Id), CInt(file.Id), problemTypeId, 0, "", longDescription)
            RaiseProblemFound(file.Project, problemTypeId, FileNameWithoutDirectoryOf(file))
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A problem of a whole project (no file).
    ''' </summary>
    Public Sub InsertProjectProblem(ByVal projectId As Integer, ByVal problemTypeId As Integer, Optional ByVal longDescription As String = "")
        Try
            InsertProblem(projectId, Nothing, problemTypeId, 0, "", longDescription)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub InsertProjectProblem(ByVal project As Object, ByVal problemTypeId As Integer, Optional ByVal longDescription As String = "")
        Try
            InsertProblem(CInt(project.Id), Nothing, problemTypeId, 0, "", longDescription)
            RaiseProblemFound(project, problemTypeId, "")
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

#End Region

#Region "Conversion notes and compiler errors"

    Public Function InsertConversionNote(ByVal conversionNoteTypeId As Integer, ByVal fileId As Integer, ByVal projectId As Integer, ByVal lineNbr As Integer, ByVal beforeLineText As String, ByVal afterLineText As String, ByVal vbLineNbr As Integer, ByVal vbLineText As String) As Integer
        Return ExecInsertReturnId("INSERT INTO ConversionNote (ConversionNoteTypeId, FileId, ProjectId, LineNbr, BeforeLineText, AfterLineText, VBLineNbr, VBLineText, Worked)" &
            " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)",
            conversionNoteTypeId, fileId, projectId, lineNbr, NotNothing(beforeLineText), NotNothing(afterLineText), vbLineNbr, NotNothing(vbLineText), False)
    End Function

    Public Sub InsertCompilerError(ByVal projectId As Integer, ByVal fileId As Integer, ByVal compilerErrorTypeId As Integer, ByVal passNbr As Integer, ByVal column As Integer, ByVal errorNumber As String, ByVal errorText As String, ByVal fileName As String, ByVal isWarning As Boolean, ByVal lineNbr As Integer, ByVal vbLineNbr As Integer, ByVal vbLineText As String, ByVal beforeLineText As String, ByVal afterLineText As String, ByVal nbrUsedLines As Integer, ByVal nbrAvailableLines As Integer, ByVal fixMethod As Integer)
        ExecSql("INSERT INTO CompilerError (ProjectId, FileId, CompilerErrorTypeId, PassNbr, [Column], ErrorNumber, ErrorText, FileName, IsWarning, LineNbr, VBLineNbr, VBLineText, BeforeLineText, AfterLineText, NbrUsedLines, NbrAvailableLines, FixMethod, Worked)" &
            " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
            projectId, fileId, compilerErrorTypeId, passNbr, column, NotNothing(errorNumber), NotNothing(errorText), NotNothing(fileName), isWarning, lineNbr, vbLineNbr,
            NotNothing(vbLineText), NotNothing(beforeLineText), NotNothing(afterLineText), nbrUsedLines, nbrAvailableLines, fixMethod, False)
    End Sub

    Public Sub InsertVBCompilerError(ByVal projectId As Integer, ByVal fileId As Integer, ByVal column As Integer, ByVal errorNumber As String, ByVal errorText As String, ByVal fileName As String, ByVal isWarning As Boolean, ByVal lineNbr As Integer, ByVal lineText As String)
        ExecSql("INSERT INTO VBCompilerError (ProjectId, FileId, [Column], ErrorNumber, ErrorText, FileName, IsWarning, LineNbr, LineText) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)",
            projectId, fileId, column, NotNothing(errorNumber), NotNothing(errorText), NotNothing(fileName), isWarning, lineNbr, NotNothing(lineText))
    End Sub

    Private Function NotNothing(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s
    End Function

#End Region

#Region "Project target folder (project options screen)"

    ''' <summary>
    ''' The target folder of a project as the project options screen keeps it, in the Projects
    ''' table under the project's id: defaultFolder is where the project goes when no folder is
    ''' chosen (ModCommon.DefaultTargetDirectory), customFolder the folder typed last,
    ''' useCustomFolder whether that folder was chosen, coalescedFolder the one in use. A project
    ''' without a Projects row gets one, so that the screen's update of the row finds it.
    ''' </summary>
    Public Sub GetTargetFolder(ByVal projectId As Integer, ByRef defaultFolder As String, ByRef customFolder As String, ByRef coalescedFolder As String, ByRef useCustomFolder As Boolean)
        Try
            defaultFolder = ModCommon.DefaultTargetDirectory(ExecSqlReturnFirstString("SELECT Name FROM Project WHERE Id = ?", projectId))
            customFolder = ""
            useCustomFolder = False
            Dim row As DataRow = ExecSqlReturnFirstRow("SELECT UseDefaultFlag, CustomTargetFolder FROM Projects WHERE Id = ?", projectId)
            If row Is Nothing Then
                ExecSql("INSERT INTO Projects (Id, ProjectId, Name) SELECT Id, Id, Name FROM Project WHERE Id = ?", projectId)
            Else
                If Not row.IsNull(0) Then useCustomFolder = CBool(row(0))
                customFolder = StringOf(row, 1)
            End If
            If useCustomFolder AndAlso customFolder <> "" Then
                coalescedFolder = customFolder
            Else
                coalescedFolder = defaultFolder
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The folder the project is converted into from now on.
    ''' </summary>
    Public Sub UpdateProjectTargetDirectory(ByVal projectId As Integer, ByVal targetDirectory As String)
        ExecSql("UPDATE Project SET TargetDirectory = ? WHERE Id = ?", targetDirectory, projectId)
    End Sub

#End Region

#Region "Screens"

    ''' <summary>
    ''' The Visual Studio version the project was found to be written for.
    ''' </summary>
    Public Sub UpdateProjectVisualStudioVersion(ByVal projectId As Integer, ByVal version As VisualStudioVersionEnum)
        ExecSql("UPDATE Project SET VSVersion = ? WHERE Id = ?", VisualStudioVersionToString(version), projectId)
    End Sub

    ''' <summary>
    ''' Number of problems the check found in the project (all its files and the project itself).
    ''' </summary>
    Public Function GetNbrProblemsForProject(ByVal projectId As Integer) As Integer
        Return ExecSqlReturnFirstInt("SELECT COUNT(*) FROM Problem WHERE ProjectId = ?", projectId)
    End Function

    ''' <summary>
    ''' Number of conversion notes of the project's last conversion.
    ''' </summary>
    Public Function GetNbrNotesForProject(ByVal projectId As Integer) As Integer
        Return ExecSqlReturnFirstInt("SELECT COUNT(*) FROM ConversionNote WHERE ProjectId = ?", projectId)
    End Function

    ''' <summary>
    ''' Compiler errors (not warnings) left in the project's C# after its last compiler pass.
    ''' </summary>
    Public Function GetNbrCompilerErrorsForProject(ByVal projectId As Integer) As Integer
        Return ExecSqlReturnFirstInt("SELECT COUNT(*) FROM CompilerError WHERE ProjectId = ? AND IsWarning = ?" &
            " AND PassNbr = (SELECT MAX(PassNbr) FROM CompilerError WHERE ProjectId = ?)", projectId, False, projectId)
    End Function

    ''' <summary>
    ''' The number of files of the project, and the C# lines and C# lines in error of its last
    ''' conversion.
    ''' </summary>
    Public Sub GetProjectFilesLines(ByVal projectId As Integer, ByRef nbrFiles As Integer, ByRef csLines As Integer, ByRef csLinesInError As Integer)
        nbrFiles = ExecSqlReturnFirstInt("SELECT COUNT(*) FROM ProjectFile WHERE ProjectId = ?", projectId)
        Dim row As DataRow = ExecSqlReturnFirstRow("SELECT CSLinesOfCode, CSLinesInError FROM Project WHERE Id = ?", projectId)
        csLines = GetInteger(row, 0)
        csLinesInError = GetInteger(row, 1)
    End Sub

    ''' <summary>
    ''' The project's file name without its folder, and its folder.
    ''' </summary>
    Public Sub GetProjectNameDirectory(ByVal projectId As Integer, ByRef projectName As String, ByRef projectDirectory As String)
        Dim row As DataRow = ExecSqlReturnFirstRow("SELECT NameWithoutDirectory, Name FROM Project WHERE Id = ?", projectId)
        projectName = StringOf(row, 0)
        projectDirectory = IO.Path.GetDirectoryName(StringOf(row, 1))
    End Sub

    ''' <summary>
    ''' The Visual Studio version stored for the project; when none was determined yet, the version
    ''' its project file was written for.
    ''' </summary>
    Public Function GetProjectVisualStudioVersion(ByVal projectId As Integer) As VisualStudioVersionEnum
        Dim row As DataRow = ExecSqlReturnFirstRow("SELECT VSVersion, Name FROM Project WHERE Id = ?", projectId)
        Dim version As VisualStudioVersionEnum = VisualStudioVersionFromString(StringOf(row, 0))
        If version = VisualStudioVersionEnum.Undetermined Then
            version = ProjectFileVersion(StringOf(row, 1))
        End If
        Return version
    End Function

#End Region

End Module

''' <summary>
''' Ids of the ProjectStatus table.
''' </summary>
Public Enum ProjectStatus
    Not_Converted = 1
    Conversion_Finished = 3
    Re_Conversion_Finished = 4
    Trial_Limit_Exceeded = 5
End Enum
