Option Strict Off
Option Explicit On

Public Module ModPrintReports
    Public Sub PrintProjectsInGroup(ByVal projectGroupId As Integer, ByVal reportType As ProjectReportType)
        Try
            Dim reportTitle As String
            Dim reportSubTitle As String
            Dim orderByString As String
            reportTitle = ""
            reportSubTitle = ""
            orderByString = ""
            ' orderByString goes into the SQL unchanged. A reportType outside these cases leaves
            ' it empty, the query ends in a bare ORDER BY, and the database error is passed to
            ' HandleException.
            Select Case reportType
                Case ProjectReportType.ByConversionTime
                    reportTitle = "Projects by Conversion Time"
                    reportSubTitle = "All projects in this list are shown, ordered by conversion time (largest first)."
                    orderByString = "ElapsedTime desc"
                Case ProjectReportType.ByLinesOfCode
                    reportTitle = "Projects by Lines of Code"
                    reportSubTitle = "All projects in this list are shown, ordered by lines of code (largest first)."
                    orderByString = "p.VBLinesOfCode desc"
                Case ProjectReportType.ByNbrErrors
                    reportTitle = "Projects by Nbr of " & TargetLanguageName & " Compiler Errors"
                    reportSubTitle = "All projects in this list are shown, ordered by the number of C# compiler errors (largest first)."
                    orderByString = "p.Errors desc"
                Case ProjectReportType.ByNbrNotes
                    reportTitle = "Projects by Nbr of Conversion Notes"
                    reportSubTitle = "All projects in this list are shown, ordered by the number of conversion notes (largest first)."
                    orderByString = "p.Notes desc"
                Case ProjectReportType.ByNbrProblems
                    reportTitle = "Projects by Nbr of Potential Problems"
                    reportSubTitle = "All projects in this list are shown, ordered by the number of potential conversion problems (largest first)."
                    orderByString = "p.Problems desc"
                Case ProjectReportType.ByProjectName
                    reportTitle = "Projects by Project Name"
                    reportSubTitle = "All projects in this list are shown, ordered by the project name."
                    orderByString = "p.Name"
                Case ProjectReportType.ByProjectStatus
                    reportTitle = "Projects by Project Status"
                    reportSubTitle = "All projects in this list are shown, ordered by the project status."
                    orderByString = "ps.Description"
            End Select

            Dim sql As String
            ' projectGroupId is an Integer, so only digits reach the query text.
            sql = "SELECT ps.Description AS ProjectStatus, ps.ImageIndex AS Image_Index, p.Name AS ProjectName, p.NameWithoutDirectory AS ProjectNameWithoutDirectory, p.VBLinesOfCode AS [VB Lines], p.CSLinesOfCode AS [C# Lines], p.Problems AS Problems, p.Errors AS [C# Compiler Errors], p.Notes AS Notes, p.CSLinesInError AS LinesInError, elapsedTime" & _
                  " FROM project AS p, projectstatus AS ps, projectgroup AS pg, projectgroupproject AS pgp" & _
                  " WHERE p.projectstatusid=ps.id and pg.id = " & projectGroupId.ToString & " And pg.id = pgp.projectgroupid And pgp.projectid = p.id ORDER BY " & orderByString

            Dim dt As DataTable
            dt = ExecSqlReturnDataTable(sql)
            dt.TableName = "printTable"

            '*** Get total elapsed time for all projects in this list
            Dim ProjectRow As DataRow
            Dim dblTotalTime As Double
            Dim totalElapsedString As String

            dblTotalTime = 0
            For Each ProjectRow In dt.Rows
                Try
                    ' The query selects elapsedTime. A DataRow lookup by name falls back to a
                    ' case-insensitive match, so "ElapsedTime" finds it. Rows whose value is
                    ' DBNull or not convertible are skipped by the empty Catch.
                    dblTotalTime += CType(ProjectRow("ElapsedTime"), Double)
                Catch
                End Try
            Next

            totalElapsedString = ""
            ' The total is rounded to whole seconds, so 3725.6 gives 3726 and prints "01:02:06".
            ' One day or more prints with a day part, such as "1.02:00:00". A total beyond Integer
            ' range throws OverflowException and no report prints.
            Dim ts As New TimeSpan(0, 0, CType(System.Math.Round(dblTotalTime), Integer))
            totalElapsedString = ts.ToString

            Dim parms As Hashtable
            parms = New Hashtable
            parms.Add("projectListName", GetProjectGroupName(projectGroupId))
            parms.Add("title", reportTitle)
            parms.Add("subTitle", reportSubTitle)
            parms.Add("totalElapsedString", totalElapsedString)
            PrintReport("Projects.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' There is no Try here, so an exception from GetGroupProblems or PrintReport goes to the
    ''' caller.
    ''' </summary>
    Public Sub PrintGroupProblems(ByVal projectGroupId As Integer, ByVal reportType As GroupProblemsReportType)
        Dim reportTitle As String
        Dim orderByString As String
        Dim reportSubTitle As String
        reportTitle = ""
        orderByString = ""
        reportSubTitle = ""
        Select Case reportType
            Case GroupProblemsReportType.ByProjectName
                reportTitle = "Potential Problems by Project Name"
                reportSubTitle = "All potential conversion problems in this project list are shown, ordered by project name."
                orderByString = "ProjectNameWithoutDirectory"
            Case GroupProblemsReportType.BySeverity
                reportTitle = "Potential Problems by Severity"
                reportSubTitle = "All potential conversion problems in this project list are shown. The highest severity problems are listed first."
                orderByString = "Severity"
            Case GroupProblemsReportType.ByType
                reportTitle = "Potential Problems by Type"
                reportSubTitle = "All potential conversion problems in this project list are shown, ordered by problem type."
                orderByString = "Problem"
        End Select

        Dim parms As Hashtable
        parms = New Hashtable
        parms.Add("projectListName", GetProjectGroupName(projectGroupId))
        parms.Add("title", reportTitle)
        parms.Add("subTitle", reportSubTitle)

        Dim dt As DataTable
        dt = GetGroupProblems(projectGroupId, orderByString)
        dt.TableName = "printTable"
        PrintReport("GroupProblems.frx", parms, dt)
    End Sub

    Public Sub PrintGroupNotes(ByVal projectGroupId As Integer, ByVal reportType As GroupNotesReportType)
        Dim reportTitle As String
        Dim orderByString As String
        Dim reportSubTitle As String
        reportTitle = ""
        orderByString = ""
        reportSubTitle = ""
        Select Case reportType
            Case GroupNotesReportType.ByProjectName
                reportTitle = "Conversion Notes by Project Name"
                reportSubTitle = "All conversion notes in this project list are shown, ordered by project name."
                orderByString = "p.NameWithoutDirectory"
            Case GroupNotesReportType.BySeverity
                reportTitle = "Conversion Notes by Severity"
                reportSubTitle = "All conversion notes in this project list are shown. The highest severity conversion notes are listed first."
                orderByString = " cns.Id"
            Case GroupNotesReportType.ByType
                reportTitle = "Conversion Notes by Type"
                reportSubTitle = "All conversion notes in this project list are shown, ordered by conversion note type."
                orderByString = "cnt.ShortDescription"
        End Select

        Dim parms As Hashtable
        parms = New Hashtable
        parms.Add("projectListName", GetProjectGroupName(projectGroupId))
        parms.Add("title", reportTitle)
        parms.Add("subTitle", reportSubTitle)

        Dim dt As DataTable
        dt = GetGroupNotes(projectGroupId, orderByString)
        ' A Nothing table ends the call quietly with no report.
        If dt Is Nothing Then Exit Sub
        dt.TableName = "printTable"
        PrintReport("GroupNotes.frx", parms, dt)
    End Sub

    Public Sub PrintGroupErrors(ByVal projectGroupId As Integer, ByVal reportType As GroupErrorsReportType)
        Try
            Dim reportTitle As String
            Dim orderByString As String
            Dim reportSubTitle As String
            reportTitle = ""
            orderByString = ""
            reportSubTitle = ""
            Select Case reportType
                Case GroupErrorsReportType.ByProjectName
                    reportTitle = TargetLanguageName & " Compiler Errors by Project Name"
                    orderByString = "p.ProjectNameWithoutDirectory"
                    reportSubTitle = "All C# compiler errors in this project list are shown, ordered by project name."
                Case GroupErrorsReportType.ByErrorCode
                    reportTitle = TargetLanguageName & " Compiler Errors by Error Code"
                    reportSubTitle = "All C# compiler errors in this project list are shown, ordered by error code."
                    orderByString = "e.[error nbr]"
            End Select

            Dim parms As Hashtable
            parms = New Hashtable
            parms.Add("projectListName", GetProjectGroupName(projectGroupId))
            parms.Add("title", reportTitle)
            parms.Add("subTitle", reportSubTitle)

            Dim dt As DataTable
            dt = GetGroupErrors(projectGroupId, orderByString)
            dt.TableName = "printTable"
            FixProjectErrorsDataTable(dt)
            PrintReport("GroupErrors.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Public Sub PrintGroupAllIssues(ByVal projectGroupId As Integer, ByVal reportType As GroupAllIssuesReportType)
        Try
            Dim reportTitle As String
            Dim orderByString As String
            Dim reportSubTitle As String
            reportTitle = ""
            orderByString = ""
            reportSubTitle = ""
            Select Case reportType
                Case GroupAllIssuesReportType.ByProjectName
                    reportTitle = "All Issues by Project Name"
                    reportSubTitle = "All potential conversion problems, conversion notes, and C# compiler errors in this project list are shown, ordered by project name."
                    orderByString = "ProjectNameWithoutDirectory"
                Case GroupAllIssuesReportType.BySeverity
                    reportTitle = "All Issues by Severity"
                    reportSubTitle = "All potential conversion problems, conversion notes, and C# compiler errors in this project list are shown.  The highest severity issues are listed first."
                    orderByString = "Severity"
            End Select

            Dim parms As Hashtable
            parms = New Hashtable
            parms.Add("projectListName", GetProjectGroupName(projectGroupId))
            parms.Add("title", reportTitle)
            parms.Add("subTitle", reportSubTitle)

            Dim dt As DataTable
            dt = GetGroupAllIssues(projectGroupId, orderByString)
            dt.TableName = "printTable"
            FixProjectErrorsDataTable(dt)
            PrintReport("GroupAllIssues.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Public Sub PrintCompilerError(ByVal compilerErrorId As Integer)
        Try
            Dim sql As String
            Dim dr As DataRow
            Dim parms As New Hashtable
            sql = "SELECT ces.Description, ce.ErrorNumber, p.Name as projectName, f.Name, ce.ErrorText, ce.VBLineNbr, ce.VBLineText, ce.LineNbr, ce.AfterLineText" & _
              " FROM CompilerError ce, [File] f, CompilerErrorType cet, CompilerErrorSeverity ces, Project p" & _
              " WHERE ce.CompilerErrorTypeId = cet.Id " & _
              " and cet.CompilerErrorSeverityId = ces.Id " & _
              " and ce.ProjectId = p.Id " & _
              " and ce.FileId = f.Id " & _
              " and  ce.Id = " & compilerErrorId
            dr = ExecSqlReturnFirstRow(sql)
            ' The indexes follow the SELECT column order, so reordering the columns there means
            ' reordering these.
            parms.Add("severity", dr(0))
            parms.Add("type", dr(1))
            parms.Add("projectName", dr(2))
            parms.Add("fileName", dr(3))
            parms.Add("description", dr(4))
            parms.Add("vbLineNbr", dr(5))
            parms.Add("vbLine", dr(6))
            parms.Add("csLineNbr", dr(7))
            parms.Add("csLine", dr(8))
            parms.Add("title", "C# Compiler Error")
            parms.Add("subTitle", "Details about this " & "C# compiler error are shown.")
            PrintReport("Error.frx", parms, Nothing)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Public Sub PrintProblem(ByVal problemId As Integer)
        Try
            Dim sql As String
            Dim dr As DataRow
            Dim parms As New Hashtable
            sql = "SELECT ps.Description, pt.ShortDescription, pr.Name as ProjectName, f.Name, p.LongDescription, p.LineNumber, p.Line" & _
              " FROM Problem p, [File] f, ProblemType pt, ProblemSeverity ps, Project pr " & _
              " WHERE p.FileId = f.Id " & _
              " and p.ProblemTypeId = pt.Id " & _
              " and pt.ProblemSeverityId = ps.Id " & _
              " and p.ProjectId = pr.Id " & _
              " and p.Id = " & problemId
            dr = ExecSqlReturnFirstRow(sql)
            parms.Add("severity", dr(0))
            parms.Add("type", dr(1))
            parms.Add("projectName", dr(2))
            parms.Add("fileName", dr(3))
            parms.Add("description", dr(4))
            parms.Add("title", "Potential Conversion Problem")
            parms.Add("subTitle", "Details about this potential conversion problem are shown.")
            ' A stored line number of 0 prints as blank rather than 0. A DBNull value here makes
            ' CType throw, and the error is handled without showing the report.
            If CType(dr(5), Integer) = 0 Then
                parms.Add("vbLineNbr", "")
            Else
                parms.Add("vbLineNbr", dr(5))
            End If
            parms.Add("vbLine", dr(6))

            PrintReport("Problem.frx", parms, Nothing)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintConversionNote(ByVal conversionNoteId As Integer)
        Try
            Dim sql As String
            Dim dr As DataRow
            Dim parms As New Hashtable
            sql = "SELECT cns.Description, cnt.ShortDescription, p.name as ProjectName, f.name, cnt.LongDescription, cn.VBLineNbr, cn.VBLineText, cn.LineNbr, cn.AfterLineText" & _
              " FROM ConversionNote cn, [FILE] f, ConversionNoteType cnt, ConversionNoteSeverity cns, Project p " & _
              " WHERE cn.FileId = f.Id  " & _
              " and cn.ConversionNoteTypeId = cnt.Id " & _
              " and cnt.ConversionNoteSeverityId = cns.Id " & _
              " and cn.ProjectId = p.Id " & _
              " and cn.Id = " & conversionNoteId
            dr = ExecSqlReturnFirstRow(sql)
            parms.Add("title", "Conversion Note")
            parms.Add("subTitle", "Details about this conversion note")
            parms.Add("severity", dr(0))
            parms.Add("type", dr(1))
            parms.Add("projectName", dr(2))
            parms.Add("fileName", dr(3))
            parms.Add("description", dr(4))
            parms.Add("vbLineNbr", dr(5))
            parms.Add("vbLine", dr(6))
            parms.Add("csLineNbr", dr(7))
            parms.Add("csLine", dr(8))

            PrintReport("Note.frx", parms, Nothing)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintFilesInProject(ByVal projectId As Integer, ByVal projectFileName As String)
        Try
            Dim parms As New Hashtable
            parms.Add("projectName", projectFileName)
            parms.Add("title", "Files in Project")
            parms.Add("subTitle", "All files converted or copied by this project are shown.")
            Dim dt As DataTable
            dt = GetFilesInProject(projectId)
            dt.TableName = "printTable"
            ' Action is filled only for rows that have a FileName. .VB and .CLS files in any case
            ' become Convert and all other files become Copy. Rows with a DBNull FileName keep
            ' Action empty.
            dt.Columns.Add("Action")
            Dim totLinesVB, totLinesCS As Integer
            Dim totProblems, totNotes, totErrors As Integer
            totLinesVB = 0
            totLinesCS = 0
            totProblems = 0
            totNotes = 0
            totErrors = 0
            Dim row As DataRow
            For Each row In dt.Rows
                If Not IsDBNull(row("VBLinesOfCode")) Then totLinesVB += CType(row("VBLinesOfCode"), Integer)
                If Not IsDBNull(row("CSLinesOfCode")) Then totLinesCS += CType(row("CSLinesOfCode"), Integer)
                If Not IsDBNull(row("Problems")) Then totProblems += CType(row("Problems"), Integer)
                If Not IsDBNull(row("Notes")) Then totNotes += CType(row("Notes"), Integer)
                If Not IsDBNull(row("Errors")) Then totErrors += CType(row("Errors"), Integer)
                If Not IsDBNull(row("FileName")) Then
                    If row("FileName").ToString.ToUpper Like "*.VB" OrElse row("FileName").ToString.ToUpper Like "*.CLS" Then
                        row("Action") = "Convert"
                    Else
                        row("Action") = "Copy"
                    End If
                End If
            Next

            PrintReport("FilesInProject.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintProblemsBySeverity(ByVal projectId As Integer, ByVal projectFileName As String, Optional ByVal fileId As Integer = 0)
        Try
            Dim dt As DataTable
            dt = GetProblemsBySeverity(projectId, fileId)
            dt.TableName = "printTable"
            Dim parms As New Hashtable
            parms.Add("projectName", projectFileName)
            parms.Add("title", "Potential Problems by Severity")
            parms.Add("subTitle", "All potential conversion problems for this project are shown.  The highest severity problems are listed first.")
            PrintReport("Problems.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintProblemsByType(ByVal projectId As Integer, ByVal projectFileName As String, Optional ByVal fileId As Integer = 0)
        Try
            Dim dt As DataTable
            dt = GetProblemsByType(projectId, fileId)
            dt.TableName = "printTable"
            Dim parms As New Hashtable
            parms.Add("projectName", projectFileName)
            parms.Add("title", "Potential Problems by Problem Type")
            parms.Add("subTitle", "All potential conversion problems for this project are shown, ordered by problem type.")
            PrintReport("Problems.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintProblemsByFile(ByVal projectId As Integer, ByVal projectFileName As String)
        Try
            Dim dt As DataTable
            dt = GetProblemsByFile(projectId)
            dt.TableName = "printTable"
            Dim parms As New Hashtable
            parms.Add("projectName", projectFileName)
            parms.Add("title", "Potential Problems by File")
            parms.Add("subTitle", "All potential conversion problems for this project are shown, ordered by file and line number.")
            PrintReport("Problems.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintNotesBySeverity(ByVal projectId As Integer, ByVal projectFileName As String, Optional ByVal fileId As Integer = 0)
        Try
            Dim dt As DataTable
            dt = GetNotesBySeverity(projectId, fileId)
            dt.TableName = "printTable"
            Dim parms As New Hashtable
            parms.Add("projectName", projectFileName)
            parms.Add("title", "Conversion Notes by Severity")
            parms.Add("subTitle", "All conversion notes for this project are shown. The highest severity conversion notes are listed first.")
            PrintReport("Notes.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintNotesByType(ByVal projectId As Integer, ByVal projectFileName As String, Optional ByVal fileId As Integer = 0)
        Try
            Dim dt As DataTable
            dt = GetNotesByType(projectId, fileId)
            dt.TableName = "printTable"
            Dim parms As New Hashtable
            parms.Add("projectName", projectFileName)
            parms.Add("title", "Conversion Notes by Note Type")
            parms.Add("subTitle", "All conversion notes for this project are shown, ordered by conversion note type.")
            PrintReport("Notes.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintNotesByFile(ByVal projectId As Integer, ByVal projectFileName As String)
        Try
            Dim dt As DataTable
            dt = GetNotesByFile(projectId)
            dt.TableName = "printTable"
            Dim parms As New Hashtable
            parms.Add("projectName", projectFileName)
            parms.Add("title", "Conversion Notes by File")
            parms.Add("subTitle", "All conversion notes for this project are shown, ordered by file and line number.")
            PrintReport("Notes.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintCompilerErrorsByErrorCode(ByVal projectId As Integer, ByVal projectFileName As String, Optional ByVal fileId As Integer = 0)
        Try
            Dim dt As DataTable
            dt = GetCompilerErrorsByErrorCode(projectId, fileId)
            FixProjectErrorsDataTable(dt)
            dt.TableName = "printTable"
            Dim parms As New Hashtable
            parms.Add("projectName", projectFileName)
            parms.Add("title", TargetLanguageName & " Compiler Errors by Error Code")
            parms.Add("subTitle", "C# compiler errors for this project are shown, ordered by error code.")
            PrintReport("Errors.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintCompilerErrorsByFile(ByVal projectId As Integer, ByVal projectFileName As String)
        Try
            Dim dt As DataTable
            dt = GetCompilerErrorsByFile(projectId)
            FixProjectErrorsDataTable(dt)
            dt.TableName = "printTable"
            Dim parms As New Hashtable
            parms.Add("projectName", projectFileName)
            parms.Add("title", TargetLanguageName & " Compiler Errors by File")
            parms.Add("subTitle", "C# compiler errors for this project are shown, ordered by file and line number.")
            PrintReport("Errors.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintCombinedReportBySeverity(ByVal projectId As Integer, ByVal projectFileName As String)
        Try
            Dim parms As New Hashtable
            Dim dt As DataTable
            dt = GetCombinedReportBySeverity(projectId)
            FixProjectErrorsDataTable(dt)
            dt.TableName = "printTable"
            parms.Add("projectName", projectFileName)
            parms.Add("title", "All Issues by Severity")
            parms.Add("subTitle", "All potential problems, conversion notes, and compiler errors for this project are shown.  The highest severity issues are listed first.")
            PrintReport("AllIssues.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub PrintCombinedReportByFile(ByVal projectId As Integer, ByVal projectFileName As String)
        Try
            Dim parms As New Hashtable
            Dim dt As DataTable
            dt = GetCombinedReportByFile(projectId)
            FixProjectErrorsDataTable(dt)
            dt.TableName = "printTable"
            parms.Add("projectName", projectFileName)
            parms.Add("title", "All Issues by File")
            parms.Add("subTitle", "All potential problems, conversion notes, and compiler errors for this project are shown, ordered by file and line number.")
            PrintReport("AllIssues.frx", parms, dt)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shortens File to the path below the C# output folder and strips whitespace in both line-text
    ''' columns. It expects File, "C# Line Text" and VBLineText columns. A DBNull File makes CStr
    ''' throw. A Nothing table is left alone.
    ''' </summary>
    Private Sub FixProjectErrorsDataTable(ByVal dt As DataTable)
        If dt Is Nothing Then Exit Sub
        Dim row As DataRow
        Dim fileName As String
        Dim ccspos As Integer
        For Each row In dt.Rows
            ' The upper-cased copy is only used for matching. The stored value keeps its case
            ' because Mid works on the original text.
            fileName = CStr(row("File")).ToUpper
            ' Like treats the backslash literally. Mid from 4 drops the three characters "CS\".
            If fileName Like "CS\*" Then
                row("File") = Mid(row("File").ToString, 4)
            Else
                ' Only the first "\CS\" counts. Example: "D:\Out\CS\Forms\Main.cs" gives ccspos 7,
                ' and Mid from 11 leaves "Forms\Main.cs".
                ccspos = InStr(fileName, "\CS\")
                If ccspos > 0 Then
                    row("File") = Mid(CStr(row("File")), ccspos + 4)
                End If
            End If
            row("C# Line Text") = StripWhitespace(row("C# Line Text").ToString)
            row("VBLineText") = StripWhitespace(row("VBLineText").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Builds a four-column table pairing each VB line with the C# line the cross-reference maps it
    ''' to. C# lines with no VB counterpart get blank VB cells, and whatever C# remains is appended
    ''' at the end.
    ''' </summary>
    Public Sub PrintSideBySideCode(ByVal vbFileName As String, ByVal targetDirectory As String, ByVal targetFileName As String)
        Try
            MouseBusy()
            Dim sql As String
            sql = "select linecrossref from linecrossref where vbfilename=" & _
                SqlString(vbFileName)
            Dim lineCrossRef As String
            ' The cross-reference is a comma-separated list of integers, read two at a time below.
            lineCrossRef = ExecSqlReturnFirstString(sql)

            Dim vbToCsLineRanges() As String
            vbToCsLineRanges = New String() {}

            ' An empty cross-reference leaves no pairs, so after the header block the whole rest
            ' of the C# file is listed with blank VB cells.
            If lineCrossRef <> "" Then
                vbToCsLineRanges = Split(lineCrossRef, ",")
            End If

            If vbToCsLineRanges Is Nothing Then
                Exit Sub
            End If
            Dim vbFileLines() As String
            Dim csFileLines() As String
            vbFileLines = New String() {}
            csFileLines = New String() {}

            Try
                Dim textReader As System.IO.StreamReader
                textReader = New System.IO.StreamReader(vbFileName)
                ' Lines are split on CR LF only, so a file with bare LF endings becomes one
                ' element. If reading fails, the error is reported and the VB side stays empty
                ' while the report still prints.
                vbFileLines = Split(textReader.ReadToEnd, vbCrLf)
                textReader.Close()
                textReader = Nothing
            Catch ex As Exception
                HandleException(ex)
            End Try

            Try

                Dim fileName As String
                fileName = targetDirectory & targetFileName
                ' When the C# file is missing, the path is retried with My Project swapped for
                ' Properties. If that file is also missing, the C# side stays empty.
                If Not System.IO.File.Exists(fileName) Then
                    fileName = Replace(fileName, "\CS\My Project\", "\CS\Properties\")
                End If
                If System.IO.File.Exists(fileName) Then
                    Dim textReader As System.IO.StreamReader
                    textReader = New System.IO.StreamReader(fileName)
                    csFileLines = Split(textReader.ReadToEnd, vbCrLf)
                    textReader.Close()
                    textReader = Nothing
                End If
            Catch ex As Exception
                HandleException(ex)
            End Try

            Dim dt As DataTable
            dt = New DataTable("printTable")
            dt.Columns.Add("VBLineNbr")
            dt.Columns.Add("VBLineText")
            dt.Columns.Add("CSLineNbr")
            dt.Columns.Add("CSLineText")

            ' csFileLineNbr is the last 1-based C# line accounted for. lastCsLineAdded is the last
            ' line printed by the header block and never changes after it.
            Dim csFileLineNbr As Integer
            csFileLineNbr = 0

            ' vbFileOffset counts the continuation lines printed so far and is added to every
            ' later VB index.
            Dim vbFileOffset As Integer
            vbFileOffset = 0

            Dim lastCsLineAdded As Integer
            lastCsLineAdded = 0

            'Start off by printing any initial imports, etc.
            For i = 0 To vbFileLines.Length - 1
                Dim vbLineText As String
                vbLineText = vbFileLines(i)
                Dim csLineText As String
                csLineText = ""
                If i < csFileLines.Length Then
                    csLineText = csFileLines(i)
                End If
                ' The header rows pair line i on both sides while VB Imports faces C# using, or
                ' while both lines are blank. The first other line ends the block.
                If vbLineText.Trim.ToUpper Like "IMPORTS *" AndAlso _
                   csLineText.Trim.ToUpper Like "USING *" Then
                    'do nothing
                ElseIf vbLineText.Trim <> "" OrElse csLineText.Trim <> "" Then
                    Exit For
                End If

                ' The header is matched line for line, so both sides share one number.
                dt.Rows.Add(New Object() {i + 1, vbLineText, i + 1, csLineText})
                csFileLineNbr = i + 1
                lastCsLineAdded = i + 1
            Next

            For i = 0 To vbToCsLineRanges.Length - 1 Step 2
                Dim vbEndLineNbr As Integer
                Dim csStartLineNbr As Integer

                csStartLineNbr = CType(vbToCsLineRanges(i), Integer)
                vbEndLineNbr = CType(vbToCsLineRanges(i + 1), Integer)

                Dim vbLineText As String
                Dim csLineText As String
                Dim csLineNbr As String

                ' Pairs whose first value does not exceed the header length are skipped, so lines
                ' already printed by the header block are not printed twice.
                If csStartLineNbr > lastCsLineAdded Then
                    ' C# lines between the previous mapped line and this one get rows with blank
                    ' VB cells. csFileLineNbr moves past each k even when no row is added.
                    For k As Integer = csFileLineNbr + 1 To vbEndLineNbr - 1
                        If k <= csFileLines.Length - 1 Then
                            dt.Rows.Add(New Object() {"", "", k, csFileLines(k - 1)})
                        End If
                        csFileLineNbr = k
                    Next

                    If csStartLineNbr - 1 <= vbFileLines.Length - 1 Then
                        vbLineText = vbFileLines(csStartLineNbr - 1 + vbFileOffset)
                        csLineNbr = ""
                        csLineText = ""
                        ' A second value of 0, or one past the end of the C# file, leaves both C#
                        ' cells blank.
                        If vbEndLineNbr - 1 <= csFileLines.Length - 1 AndAlso vbEndLineNbr <> 0 Then
                            csLineNbr = vbEndLineNbr.ToString
                            csLineText = csFileLines(vbEndLineNbr - 1)
                        End If
                        dt.Rows.Add(New Object() {csStartLineNbr + vbFileOffset, vbLineText, csLineNbr, csLineText})
                        ' A VB line ending in " _" continues on the next physical line, and each
                        ' continuation gets its own row with blank C# cells.
                        Do While vbLineText Like "* _" AndAlso csStartLineNbr + vbFileOffset <= vbFileLines.Length - 1
                            vbFileOffset += 1
                            vbLineText = vbFileLines(csStartLineNbr - 1 + vbFileOffset)
                            dt.Rows.Add(New Object() {csStartLineNbr + vbFileOffset, vbLineText, "", ""})
                        Loop
                    End If
                    ' A second value of 0 leaves csFileLineNbr unchanged, so those C# lines are
                    ' still printed by a later gap or by the tail loop.
                    If vbEndLineNbr <> 0 Then
                        csFileLineNbr = vbEndLineNbr
                    End If
                End If
            Next

            'End of file - append rest of C# code
            For i = csFileLineNbr + 1 To csFileLines.Length
                ' Prints every line after csFileLineNbr. Nothing is added when it already reaches
                ' the end of the file.
                dt.Rows.Add(New Object() {"", "", i, csFileLines(i - 1)})
            Next

            Dim parms As Hashtable
            parms = New Hashtable
            parms.Add("fileName", vbFileName)
            MouseNormal()
            PrintReport("rptSideBySide", parms, dt)

        Catch ex As Exception
            MouseNormal()
            HandleException(ex)
            MsgBox("Error - Can't Print Side by Side Code Report", MsgBoxStyle.Exclamation, "Can't Print Side by Side Report")
        End Try
    End Sub

    ''' <summary>
    ''' The footer is added to the caller's Hashtable, so passing one that already holds a "footer"
    ''' key makes Add throw, and no report is shown.
    ''' </summary>
    Public Sub PrintReport(ByVal reportFileName As String, ByVal parms As Hashtable, ByVal dt As DataTable)
        Try
            Dim key As String
            '*** Set parmeters
            parms.Add("footer", "LorneRex VB.Net to C# Converter, Version " & ProgramVersion)
            '*** Display report
            Using report As New FastReport.Report
                report.Load(ApplicationStartupPath() & "reports\" & reportFileName)
                ' The table is registered as printTable whatever its TableName is. With a Nothing
                ' table the report gets parameters only, as the single-item reports use.
                If Not dt Is Nothing Then report.RegisterData(dt, "printTable")
                ' Every Hashtable entry becomes a report parameter under its own key, so these
                ' keys are the names the report file sees.
                For Each key In parms.Keys
                    report.SetParameterValue(key, parms(key))
                Next
                report.Show()
            End Using
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

End Module

' The order of the reports a group or project list can be printed in (the Select Cases above).
Public Enum ProjectReportType
    ByProjectName
    ByProjectStatus
    ByLinesOfCode
    ByNbrProblems
    ByNbrNotes
    ByNbrErrors
    ByConversionTime
End Enum

Public Enum GroupProblemsReportType
    ByProjectName
    BySeverity
    ByType
End Enum

Public Enum GroupNotesReportType
    ByProjectName
    BySeverity
    ByType
End Enum

Public Enum GroupErrorsReportType
    ByProjectName
    ByErrorCode
End Enum

Public Enum GroupAllIssuesReportType
    ByProjectName
    BySeverity
End Enum
