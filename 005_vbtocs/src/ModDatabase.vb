' Builds SQL text for the conversion database and runs it through shared helpers, returning
' tables, row collections or single values for reports and screens. Most queries are concatenated
' strings with ids and optional sort columns appended. The three report constants are finished by
' their callers, which add a where clause, add and-conditions, or replace the xxxx token with an
' id. The project, file, note, problem and error loaders prefer rows from XmlToDataRows and query
' the database only when those rows are empty. Queries that read CompilerError directly keep only
' rows whose pass number equals the project's FinalPassNbr, which UpdateProjectConversionStats
' writes.
Option Explicit On 

Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Public Module ModDatabase
    ''' <summary>
    ''' Has no where clause, so callers append " where " plus a cn.-prefixed filter and an order by.
    ''' The left join keeps notes whose FileId matches no file; their file name column comes back
    ''' null.
    ''' </summary>
    Const NOTES_REPORT_SQL As String = "select cns.Description as Severity, f.NameWithoutDirectory as FileNameWithoutDirectory, cnt.ShortDescription as NoteType, cnt.LongDescription as Description, cn.VBLineNbr, cn.VBLineText, cn.LineNbr, cn.AfterLineText from ((conversionnote cn inner join conversionnotetype cnt on cn.conversionnotetypeid=cnt.id) inner join conversionnoteseverity cns on cnt.conversionnoteseverityid = cns.id) left join [file] f on cn.fileid = f.id"
    ''' <summary>
    ''' Already ends inside a WHERE clause, so callers append filters that start with " and ". The
    ''' passnbr test keeps only errors from the project's final compile pass.
    ''' </summary>
    Const COMPILER_ERROR_REPORT_SQL As String = "SELECT c.filename AS [File], ct.errorcode AS [Error Nbr], " & _
            " c.ErrorText AS [Error Message], c.VBLineNbr, c.VBLineText, c.LineNbr AS [C# Line Nbr]," & _
            " c.BeforeLineText AS [C# Line Text]" & _
            " FROM [File] AS f, CompilerError AS c, CompilerErrorType AS ct, CompilerErrorSeverity AS cs, project AS p" & _
            " WHERE f.Id=c.FileId And ct.Id=c.compilererrortypeid" & _
            " And cs.Id=ct.compilererrorseverityid And p.id=c.projectid" & _
            " And c.passnbr=p.finalpassnbr"

    ''' <summary>
    ''' Three result sets joined by union all, so duplicates are kept and column names come from the
    ''' first select; callers' order by must therefore use names like SeverityId, [File] and
    ''' VBLineNbr. Every xxxx is replaced with the project id before running. Compiler errors get
    ''' the fixed severity text 'High' and SeverityId 2, the same value as
    ''' COMPILER_ERROR_SEVERITY_ID. Potential problems fill the two C# columns with empty strings.
    ''' </summary>
    Const COMBINED_REPORT_SQL As String = "select 'Conversion Note' as Category, cns.Description as Severity, f.NameWithoutDirectory as [File], cnt.ShortDescription as Type" & _
        ", cnt.LongDescription as Description, cn.VBLineNbr, cn.VBLineText, cn.LineNbr as CSharpLineNbr, cn.AfterLineText as [C# Line Text], cns.Id as SeverityId" & _
        " from ((conversionnote cn inner join conversionnotetype cnt on cn.conversionnotetypeid=cnt.id) inner join conversionnoteseverity cns on cnt.conversionnoteseverityid = cns.id)" & _
        " left join [file] f on cn.fileid = f.id" & _
        " where cn.projectid = xxxx" & _
         " union all" & _
        " SELECT 'Compiler Error', 'High' as Severity, c.filename, ct.errorcode,  c.ErrorText" & _
        ", c.VBLineNbr, c.VBLineText, c.LineNbr, c.BeforeLineText, 2" & _
        " FROM [File] AS f, CompilerError AS c, CompilerErrorType AS ct, CompilerErrorSeverity AS cs, project AS p" & _
        " WHERE f.Id=c.FileId And ct.Id=c.compilererrortypeid" & _
        " And cs.Id=ct.compilererrorseverityid And p.id=c.projectid" & _
        " And c.passnbr=p.finalpassnbr" & _
        " and c.projectid = xxxx" & _
        " union all" & _
        " select 'Potential Problem', Severity, [File], Problem, Description, Line, [Line Text], '', '', ProblemSeverityId  from vproblems where projectid=xxxx"

#Region "Look up the named objects in database"

    ''' <summary>
    ''' sortField is appended as given after " order by ", so it must be valid ORDER BY text for
    ''' these tables. When sortField is empty, rows come back in whatever order the database
    ''' chooses.
    ''' </summary>
    Public Function GetProjectsInGroup(ByVal projectGroupId As Integer, Optional ByVal sortField As String = "") As DataTable
        Dim sql As String = "SELECT p.* FROM projectgroup AS pg, vprojects AS p, projectgroupproject AS pgp" & _
        " WHERE pg.id = " & projectGroupId & _
        " And pg.id = pgp.projectgroupid" & _
        " And pgp.projectid = p.id" & IIf(sortField <> "", " order by " & sortField, "")
        Return ExecSqlReturnDataTable(sql)
    End Function

    ''' <summary>
    ''' sortField is prefixed with "pb.", so it must be a single vproblems column name; when it is
    ''' empty, no order by is added.
    ''' </summary>
    Public Function GetGroupProblems(ByVal projectGroupId As Integer, ByVal sortField As String) As DataTable
        Dim sql As String = "SELECT pb.* FROM projectgroup AS pg, vprojects AS p, projectgroupproject AS pgp, vproblems as pb WHERE pg.id=" & projectGroupId & " And pg.id=pgp.projectgroupid And pgp.projectid=p.id and pb.projectid = p.id" & IIf(sortField <> "", " order by pb." & sortField, "")

        Return modOleDb.execSqlReturnDataTable(sql)
    End Function

    Public Function GetGroupNotes(ByVal projectGroupId As Integer, ByVal sortField As String) As DataTable
        ' Unlike NOTES_REPORT_SQL, this uses an inner join to [File], so notes without a matching
        ' file row are left out of the group list.
        Dim sql As String = "SELECT p.NameWithoutDirectory as ProjectNameWithoutDirectory, cns.Description as Severity, f.NameWithoutDirectory as FileNameWithoutDirectory, cnt.ShortDescription as NoteType, cnt.LongDescription as Description, n.VBLineNbr, n.VBLineText, n.LineNbr as CSharpLineNbr, n.AfterLineText as CSharpLineText" & _
        " FROM projectgroup AS pg, project AS p, projectgroupproject AS pgp, conversionnote as n, conversionNoteType cnt, conversionNoteSeverity cns, [File] f" & _
        " WHERE pg.id = pgp.projectgroupid And pgp.projectid = p.id And n.projectid = p.id and n.ConversionNoteTypeId = cnt.id and cnt.ConversionNoteSeverityId = cns.Id and n.FileId = f.Id and pg.id = " & projectGroupId & IIf(sortField <> "", " order by " & sortField, "")

        Return modOleDb.execSqlReturnDataTable(sql)
    End Function

    Public Function GetGroupErrors(ByVal projectGroupId As Integer, ByVal sortField As String) As DataTable
        ' sortField may name columns from either vcompilererrors or vprojects, since both are
        ' selected with *.
        Dim sql As String = "SELECT e.*, p.* FROM projectgroup AS pg, vprojects AS p, projectgroupproject AS pgp, " & _
        " vcompilererrors as e WHERE pg.id=" & projectGroupId & " And pg.id=pgp.projectgroupid" & _
            " And pgp.projectid=p.id and e.projectid = p.id" & IIf(sortField <> "", " order by " & sortField, "")

        Return modOleDb.execSqlReturnDataTable(sql)
    End Function

    ''' <summary>
    ''' Builds the same three-part union as COMBINED_REPORT_SQL, but for every project in a group,
    ''' with the project name added as the first column. The nested parentheses wrap each join in
    ''' turn, which Access SQL needs when more than two tables are joined.
    ''' </summary>
    Public Function GetGroupAllIssues(ByVal projectGroupId As Integer, ByVal sortField As String) As DataTable
        Dim sql As String = "select p.NameWithoutDirectory as ProjectNameWithoutDirectory, 'Conversion Note' as Category, cns.Description as Severity, f.NameWithoutDirectory as [File], cnt.ShortDescription as Type" & _
            ", cnt.LongDescription as Description, cn.VBLineNbr, cn.VBLineText, cn.LineNbr as CSharpLineNbr, cn.AfterLineText as [C# Line Text], cns.Id as SeverityId" & _
            " from (((((conversionnote cn inner join conversionnotetype cnt on cn.conversionnotetypeid=cnt.id) inner join conversionnoteseverity cns on cnt.conversionnoteseverityid = cns.id)" & _
            " left join [file] f on cn.fileid = f.id)" & _
            " inner join projectgroupproject pgp on pgp.projectid = cn.projectid)" & _
            " inner join project p on p.id = cn.projectid)" & _
            " where(pgp.projectgroupid = xxxx)" & _
            " union all" & _
            " SELECT p.NameWithoutDirectory, 'Compiler Error', 'High' as Severity, c.filename, ct.errorcode,  c.ErrorText" & _
            ", c.VBLineNbr, c.VBLineText, c.LineNbr, c.BeforeLineText, 2" & _
            " FROM [File] AS f, CompilerError AS c, CompilerErrorType AS ct, CompilerErrorSeverity AS cs, project AS p, projectgroupproject pgp" & _
            " WHERE f.Id = c.FileId And ct.Id = c.compilererrortypeid" & _
            " And cs.Id = ct.compilererrorseverityid And p.id = c.projectid" & _
            " And c.passnbr = p.finalpassnbr" & _
            " and pgp.projectid = p.id and pgp.projectgroupid = xxxx" & _
            " union all" & _
            " select  p.NameWithoutDirectory, 'Potential Problem', Severity, [File], Problem, Description, Line, [Line Text], '', '', ProblemSeverityId" & _
            " from vproblems v, projectgroupproject pgp, project p" & _
            " where v.projectid = pgp.projectid and v.projectid = p.id and pgp.projectgroupid = xxxx"
        ' Replace swaps all three xxxx tokens for the group id. For example, group 7 gives
        ' "pgp.projectgroupid = 7" in each part of the union.
        sql = Replace(sql, "xxxx", projectGroupId)
        ' The order by goes after the last union part, so it sorts the whole combined result. It
        ' must use the first select's column names, for example "ProjectNameWithoutDirectory,
        ' SeverityId".
        If sortField <> "" Then sql &= " order by " & sortField
        Return ExecSqlReturnDataTable(sql)
    End Function

    Public Function GetFilesInProject(ByVal projectId As Integer) As DataTable
        ' Each count is a correlated subquery run per file row. The Errors count, like the error
        ' reports, counts only the project's final pass, while Problems and Notes count all rows
        ' for the file.
        Dim sql As String = "SELECT f.NameWithoutDirectory AS FileName, f.VBLinesOfCode, f.CSLinesOfCode" & _
            ", (select count(*) from problem where projectid=p.id and fileid=f.id) AS Problems" & _
            ", (select count(*) from conversionnote n where n.projectid=p.id and n.fileid=f.id) AS Notes" & _
            ", (select count(*) from compilererror where projectid=p.id and fileid=f.id and passnbr=p.finalpassnbr) AS Errors" & _
            " FROM [File] AS f, projectfile AS pf, project AS p" & _
            " WHERE pf.ProjectId=p.id" & _
            " And pf.FileId=f.id" & _
            " And p.id=" & projectId

        Return ExecSqlReturnDataTable(sql)
    End Function

    Public Function GetProblemsBySeverity(ByVal projectId As Integer, ByVal fileId As Integer) As DataTable
        Dim filespec As String = "projectid = " & projectId

        ' An Integer used as a condition is True when it is nonzero. A fileId of 0 therefore
        ' reports on the whole project, while 12 adds " and fileid = 12".
        If fileId Then filespec &= " and fileid = " & fileId

        Dim sql As String = "select * from vproblems where " & filespec & " order by ProblemSeverityId"

        Return ExecSqlReturnDataTable(sql)
    End Function

    Public Function GetProblemsByType(ByVal projectId As Integer, ByVal fileId As Integer) As DataTable
        Dim filespec As String = "projectid = " & projectId

        If fileId Then filespec &= " and fileid = " & fileId

        Dim sql As String = "select * from vproblems where " & filespec & " order by problem"

        Return ExecSqlReturnDataTable(sql)
    End Function

    Public Function GetNotesBySeverity(ByVal projectId As Integer, ByVal fileId As Integer) As DataTable
        Dim filespec As String = "cn.projectid = " & projectId

        If fileId Then filespec &= " and cn.fileid = " & fileId

        ' The severity id is used as the sort key, so the order follows the ConversionNoteSeverity
        ' ids and not the description text.
        Dim sql As String = NOTES_REPORT_SQL & " where " & filespec & " order by cns.Id"

        Return ExecSqlReturnDataTable(sql)
    End Function

    Public Function GetNotesByType(ByVal projectId As Integer, ByVal fileId As Integer) As DataTable
        Dim filespec As String = "cn.projectid = " & projectId

        If fileId Then filespec &= " and cn.fileid = " & fileId

        Dim sql As String = NOTES_REPORT_SQL & " where " & filespec & " order by cnt.ShortDescription"

        Return ExecSqlReturnDataTable(sql)
    End Function

    ''' <summary>
    ''' Has no file filter; sorting by file name and then VB line groups each file's notes in source
    ''' order.
    ''' </summary>
    Public Function GetNotesByFile(ByVal projectId As Integer) As DataTable
        Dim filespec As String = "cn.projectid = " & projectId

        Dim sql As String = NOTES_REPORT_SQL & " where " & filespec & " order by f.NameWithoutDirectory, cn.VBLineNbr"

        Return ExecSqlReturnDataTable(sql)
    End Function

    Public Function GetProblemsByFile(ByVal projectId As Integer) As DataTable
        Dim sql As String = "select * from vproblems where projectid=" & projectId & " order by [file], [line]"
        Return ExecSqlReturnDataTable(sql)
    End Function

    Public Function GetCompilerErrorsByErrorCode(ByVal projectId As Integer, ByVal fileId As Integer) As DataTable
        ' Starts with " and " because COMPILER_ERROR_REPORT_SQL already ends inside its WHERE
        ' clause.
        Dim filespec As String = " and c.projectid = " & projectId

        If fileId Then filespec &= " and c.fileid = " & fileId

        ' The file name and C# line are secondary keys, so rows with the same error code are
        ' listed file by file in line order.
        Dim sql As String = COMPILER_ERROR_REPORT_SQL & filespec & " order by ct.errorcode, c.filename, c.LineNbr"

        Return ExecSqlReturnDataTable(sql)
    End Function

    Public Function GetCompilerErrorsByFile(ByVal projectId As Integer) As DataTable
        Dim filespec As String = " and c.projectid = " & projectId

        Dim sql As String = COMPILER_ERROR_REPORT_SQL & filespec & " order by c.filename, c.LineNbr"

        Return ExecSqlReturnDataTable(sql)
    End Function

    Public Function GetCombinedReportBySeverity(ByVal projectId As Integer) As DataTable

        Dim sql As String = COMBINED_REPORT_SQL & " order by SeverityId, [File], VBLineNbr"

        ' Replace fills all three xxxx tokens, including the one after the order by has been
        ' appended. This works only because the order by text contains no xxxx.
        sql = Replace(sql, "xxxx", projectId)

        Return ExecSqlReturnDataTable(sql)
    End Function

    Public Function GetCombinedReportByFile(ByVal projectId As Integer) As DataTable
        Dim sql As String = COMBINED_REPORT_SQL & " order by [File], VBLineNbr"

        sql = Replace(sql, "xxxx", projectId)

        Return ExecSqlReturnDataTable(sql)

    End Function

    Public Function GetProjectGroups() As DataRowCollection
        ' The left join with COUNT(pgp.id) gives a group with no projects a cnt of 0, because
        ' COUNT skips the nulls produced for unmatched rows.
        Dim sql As String = "select pg.Name, COUNT(pgp.id) as cnt" & _
                            " from ProjectGroup pg" & _
                            " left join ProjectGroupProject pgp" & _
                            " on pg.Id = pgp.ProjectGroupId" & _
                            " group by pg.Name order by pg.name"
        Return ExecSqlReturnDataRows(sql)
    End Function
#End Region

#Region "Open and Close Project Group"

    Public Function GetTargetProjectName(ByVal projectId As Integer) As String
        'Executes the following sql...
        'SELECT TargetProjectName from Project WHERE Id = projectId
        Dim sql As String = "SELECT TargetProjectName from Project WHERE Id = " & projectId
        Return ExecSqlReturnFirstString(sql)
    End Function

    Public Function LoadProjectsInProjectGroup(ByVal projectGroupId As Integer, Optional ByVal projectId As Integer = 0) As DataRowCollection
        Dim sql As String = "SELECT " & _
        "p.Id AS Id, " & _
        "ps.Description AS ProjectStatus, " & _
        "p.NameWithoutDirectory AS ProjectNameWithoutDirectory, " & _
        "p.VBLinesOfCode AS VBLinesOfCode, " & _
        "p.CSLinesOfCode AS CSLinesOfCode, " & _
        "p.Problems AS Problems, " & _
        "p.Notes AS Notes, " & _
        "p.CSLinesInError AS LinesInError, " & _
        "p.PctAccurate AS PctAccurate, " & _
        "p.Name AS Name, " & _
        "p.VSVersion as VSVersion, " & _
        "p.ElapsedTime, p.Comment " & _
        "FROM projectgroup AS pg, project AS p, projectgroupproject AS pgp, projectstatus AS ps" & _
        " WHERE pg.id=" & projectGroupId & _
        " And pg.id=pgp.projectgroupid" & _
        " And pgp.projectid=p.id" & _
        " And p.projectstatusid=ps.id"

        ' For an Integer, Nothing is 0, so the default lists every project in the group. A nonzero
        ' id narrows the result to that single project's row.
        If projectId <> Nothing Then sql &= " and p.id=" & projectId

        Return ExecSqlReturnDataRows(sql)
    End Function

    ''' <summary>
    ''' Copies only the membership rows, pairing each project of the original group with
    ''' newProjectGroupId. The projectgroup row for the new id is not created here, and the original
    ''' group's rows are left unchanged.
    ''' </summary>
    Public Sub SaveProjectGroupAs(ByVal origProjectGroupId As Integer, ByVal newProjectGroupId As Integer)
        Dim sql As String = "INSERT INTO projectgroupproject (projectgroupid, projectid)" & _
        " SELECT " & newProjectGroupId & ", projectid" & _
        " FROM projectgroupproject WHERE projectgroupid = " & origProjectGroupId

        execSql(sql)
    End Sub

    Public Sub UpdateProjectGroupName(ByVal projectGroupId As Integer, ByVal newName As String)
        Dim sql As String = "UPDATE projectgroup SET name = " & SqlString(newName) & " WHERE id = " & projectGroupId
        execSql(sql)
    End Sub

    Public Function GetProjectData(ByVal projectId As Integer) As DataRowCollection
        ' Rows from XmlToDataRows for this project's "project" name take priority. The database is
        ' queried only when that call yields no rows.
        Dim drc As DataRowCollection = XmlToDataRows(XmlFileName(projectId, "project"))

        If drc.Count = 0 Then
            drc = modDatabaseCommon.ExecSqlReturnDataRows("SELECT NameWithoutDirectory, Name, ProjectStatusId, TargetDirectory, TargetProjectName, TargetFileName, VSVersion from project where Id=" & projectId)

        End If

        Return drc
    End Function

    Public Function GetFileData(ByVal projectId As Integer) As DataRowCollection
        Dim drc As DataRowCollection = XmlToDataRows(XmlFileName(projectId, "files"))

        ' The fallback lists only files whose action is 'Convert' and sorts them by full Name.
        If drc.Count = 0 Then
            Dim sql As String = "select Id, Name, NameWithoutDirectory, VBLinesOfCode, CSLinesOfCode, CSLinesInError, PctAccurate, Notes, Problems, Errors" & _
                " from [file]" & _
                " where id in (select fileid from projectfile where projectid = " & projectId & ") and action='Convert'" & _
                " order by Name"
            drc = modDatabaseCommon.ExecSqlReturnDataRows(sql)
        End If

        Return drc
    End Function

    Public Function GetNotesData(ByVal projectId As Integer) As DataRowCollection
        'WARNING: This routine is also used to read in the file that contains all notes data,
        'so be sure to add any new data that needs to be displayed there also.
        Dim drc As DataRowCollection = XmlToDataRows(XmlFileName(projectId, "notes"))

        ' The fallback sorts by severity id, then file name, then C# line.
        If drc.Count = 0 Then
            Dim sql As String = "SELECT n.Id, ns.Description as Severity, nt.ShortDescription, " & _
                "f.NameWithoutDirectory AS [File], n.LineNbr AS [C# Line Nbr]" & _
                ", n.AfterLineText AS [C# Line After], n.VBLineNbr AS [VB Line Nbr], n.vblinetext AS [VB Line Text]" & _
                ", nt.LongDescription, f.Name, f.Id as FileId, n.Worked" & _
                " FROM [File] AS f, ConversionNote AS n, ConversionNoteType AS nt, ConversionNoteSeverity AS ns " & _
                " WHERE n.ProjectId = " & projectId & " And f.Id = n.FileId" & _
                " And nt.Id = n.conversionnotetypeid" & _
                " And ns.Id = nt.conversionnoteseverityid" & _
                " ORDER BY ns.id, f.namewithoutdirectory, n.LineNbr"
            drc = modDatabaseCommon.ExecSqlReturnDataRows(sql)
        End If

        Return drc
    End Function

    Public Function GetProblemData(ByVal projectId As Integer) As DataRowCollection
        Dim drc As DataRowCollection = XmlToDataRows(XmlFileName(projectId, "problems"))

        If drc.Count = 0 Then
            ' ImageIndex comes from the severity row, so every problem of one severity gets the
            ' same image index.
            Dim sql As String = "SELECT Problem.Id, ProblemSeverity.ImageIndex, ProblemSeverity.Description AS Severity, ProblemType.ShortDescription AS Description, [File].NameWithoutDirectory AS [File]" & _
                ", Problem.LineNumber AS Line, Problem.Line AS [LineText], Problem.LongDescription AS [CompleteDescription], [File].Name, [File].Id as FileId, Problem.Worked as Worked " & _
                "FROM [File], Problem, ProblemSeverity, ProblemType WHERE Problem.ProjectId = " & projectId & " And [File].Id = Problem.FileId" & _
                " And ProblemType.Id = Problem.ProblemTypeId" & _
                " And ProblemSeverity.Id = ProblemType.ProblemSeverityId" & _
                " ORDER BY ProblemSeverity.Id, [File].NameWithoutDirectory, Problem.LineNumber"

            drc = modDatabaseCommon.ExecSqlReturnDataRows(sql)
        End If

        Return drc
    End Function

    Public Function GetErrorsData(ByVal projectId As Integer) As DataRowCollection
        Dim drc As DataRowCollection = XmlToDataRows(XmlFileName(projectId, "errors"))

        ' The fallback joins project only to compare each error's pass number with FinalPassNbr,
        ' so errors from earlier passes are dropped.
        If drc.Count = 0 Then
            Dim sql As String = "SELECT c.Id, cs.Description AS Severity, ct.errorcode AS [Error Nbr], c.filename AS [File]," & _
            " c.ErrorText AS [Error Message], c.LineNbr AS [C# Line Nbr]," & _
            " c.BeforeLineText AS [C# Line Text], c.VBLineNbr AS [VB Line Nbr]" & _
            ", c.vblinetext AS [VB Line Text], f.Name, f.Id as FileId, c.Worked" & _
            " FROM [File] AS f, CompilerError AS c, CompilerErrorType AS ct, CompilerErrorSeverity AS cs, project AS p" & _
            " WHERE c.ProjectId = " & projectId & " And f.Id = c.FileId" & _
            " And ct.Id = c.compilererrortypeid" & _
            " And cs.Id = ct.compilererrorseverityid" & _
            " And p.id = c.projectid" & _
            " And c.passnbr = p.finalpassnbr" & _
            " ORDER BY cs.id, ct.errorcode, f.namewithoutdirectory, c.LineNbr"

            drc = modDatabaseCommon.ExecSqlReturnDataRows(sql)
        End If

        Return drc
    End Function

    Function GetMostRecentlyConvertedProjects(Optional ByVal maxProjects As Integer = -1) As DataRowCollection
        ' A maxProjects of -1 leaves out the Top clause and returns all projects, newest
        ' conversion first. For example, 5 builds "select Top 5 Id, ...".
        Dim sql As String = "select " & IIf(maxProjects = -1, "", "Top " & maxProjects) & " Id, NameWithoutDirectory, LastConvertedDate, VSVersion, VBLinesOfCode,CSLinesOfCode, Notes, Problems, Errors, Name from Project order by LastConvertedDate desc"

        Return modDatabaseCommon.ExecSqlReturnDataRows(sql)
    End Function
#End Region

#Region "Update Problem, Note and Error Info for Xml, Worked"
    ''' <summary>
    ''' tableName is put into the SQL as given, so it must name a table with Worked and Id columns.
    ''' The notes, problems and errors loaders read Worked from ConversionNote, Problem and
    ''' CompilerError, which fit this.
    ''' </summary>
    Public Sub UpdateWorked(ByVal tableName As String, ByVal problemId As Integer, ByVal worked As Boolean)
        Dim sql As String = "UPDATE " & tableName & " set worked = " & BoolToSql(worked) & " WHERE id = " & problemId
        execSql(sql)
    End Sub
#End Region

#Region "Switch between Access and SQL Server Databases"

    Function SwitchToSqlServer() As Boolean
        ' The flag is set before the database is closed and reopened, and settings are saved only
        ' after OpenDatabase succeeds. On failure the flag goes back to False and nothing is
        ' saved.
        ApplicationSettings.IsSqlServer = True

        CloseDatabase()
        If OpenDatabase() Then
            ApplicationSettings.SaveSettings()

            If HasCommandLineArguments Then
            End If

            Return True
        Else
            ApplicationSettings.IsSqlServer = False
            Return False
        End If
    End Function

    Function SwitchToAccess() As Boolean
        ' Mirrors SwitchToSqlServer: on failure IsSqlServer goes back to True and settings stay
        ' unsaved. Only this switch shows a confirmation message.
        ApplicationSettings.IsSqlServer = False

        CloseDatabase()
        If OpenDatabase() Then
            ApplicationSettings.SaveSettings()

            MsgBox("Now Using Access", MsgBoxStyle.Information, "LorneRex Message")
            Return True
        Else
            ApplicationSettings.IsSqlServer = True
            Return False
        End If
    End Function
#End Region

#Region "Conversion results"

    ''' <summary>
    ''' Results of a finished conversion; LastConvertedDate becomes now.
    ''' </summary>
    Public Sub UpdateProjectConversionStats(ByVal projectId As Integer, ByVal vbLinesOfCode As Integer, ByVal csLinesOfCode As Integer, ByVal csLinesInError As Integer, ByVal notes As Integer, ByVal problems As Integer, ByVal errors As Integer, ByVal pctAccurate As Double, ByVal elapsedSeconds As Double, ByVal finalPassNbr As Integer)
        ' The OleDb ? markers are positional, so the values must stay in the same order as the
        ' markers, with projectId last for the WHERE. Now sets LastConvertedDate from the local
        ' clock at the moment of the call.
        ModOleDb.ExecSql("UPDATE Project SET VBLinesOfCode = ?, CSLinesOfCode = ?, CSLinesInError = ?, Notes = ?, Problems = ?, Errors = ?, PctAccurate = ?, ElapsedTime = ?, FinalPassNbr = ?, LastConvertedDate = ? WHERE Id = ?",
            vbLinesOfCode, csLinesOfCode, csLinesInError, notes, problems, errors, pctAccurate, elapsedSeconds, finalPassNbr, Now, projectId)
    End Sub
#End Region

#Region "Compiler error types"

    ''' <summary>
    ''' CompilerErrorSeverity ids given to new compiler error types: errors are High, warnings Low.
    ''' </summary>
    Public Const COMPILER_ERROR_SEVERITY_ID As Integer = 2
    Public Const COMPILER_WARNING_SEVERITY_ID As Integer = 4

    ''' <summary>
    ''' Id of the CompilerErrorType row of a C# error number ("CS0103"), added when the number is new.
    ''' </summary>
    Public Function GetCompilerErrorTypeId(ByVal errorNumber As String, ByVal isWarning As Boolean) As Integer
        ' Looks up the code first and inserts only when the lookup gives 0, so each error code
        ' gets a single row across calls. A later isWarning value does not change the severity of
        ' a row that already exists.
        Try
            ' A null error number is turned into an empty string, so the lookup and insert always
            ' get a non-null parameter.
            If errorNumber Is Nothing Then errorNumber = ""
            Dim id As Integer = ExecSqlReturnFirstInt("SELECT Id FROM CompilerErrorType WHERE ErrorCode = ?", errorNumber)
            If id <> 0 Then Return id
            Return ExecInsertReturnId("INSERT INTO CompilerErrorType (ErrorCode, CompilerErrorSeverityId) VALUES (?, ?)",
                errorNumber, IIf(isWarning, COMPILER_WARNING_SEVERITY_ID, COMPILER_ERROR_SEVERITY_ID))
        Catch ex As Exception
            HandleException(ex)
            Return 0
        End Try
    End Function
#End Region
#Region "Screens"
    ''' <summary>
    ''' The severity of a kind of problem (ProblemType.ProblemSeverityId).
    ''' </summary>
    Public Function GetIssuePriority(ByVal kind As ProblemTypes) As Severity
        ' The enum value is sent as an integer id, and the ProblemSeverityId read back is cast
        ' straight to Severity. The two enums' numbers must therefore match the ProblemType and
        ' severity ids in the database.
        Return CType(ExecSqlReturnFirstInt("SELECT ProblemSeverityId FROM ProblemType WHERE Id = ?", CInt(kind)), Severity)
    End Function
#End Region
End Module
