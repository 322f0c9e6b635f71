' Fills FastReport reports from database tables and from text files, routing every report through
' ShowReport. ShowReport loads a layout file by name, registers at most one DataTable, copies each
' Hashtable entry into a report parameter, and shows the report. Most public methods choose label
' and filter strings from a selector value, fetch a DataTable, rename it to the same resource name
' that ShowReport registers, and sometimes rewrite rows first. The rewrites are the per-row fixes
' in CleanNames or the computed column in ShowColumnTotals. ImportLines reads two text files plus
' a stored list of line-number pairs and builds a side-by-side alignment table for one report. SQL
' text, column names, parameter keys, patterns and layout file names all come from StringResources
' by numeric id.
Option Strict On
Option Explicit On

Imports System.IO

Public Module ReportCommands

#Region "Period Summary Report"

  ''' <summary>
  ''' Picks three texts for the chosen period: purpose, changes and the table part of the SQL. It
  ''' queries rows for baseId and totals one column as seconds. It passes the project group name,
  ''' the two texts and the formatted total to ShowReport. Any failure, including a bad query, is
  ''' logged by the outer Catch and no report opens.
  ''' </summary>
  Public Sub ShowPeriodSummaryReport(ByVal baseId As Integer, ByVal BaseLineReportType As ReportPeriod)

    Dim sql As String
    Dim dt As DataTable

    Dim BaseLinePurpose As String
    Dim BaseLineChanges As String
    Dim BaseLineTable As String

    Try

      BaseLinePurpose = String.Empty
      BaseLineChanges = String.Empty
      BaseLineTable = String.Empty

      ' A period value with no Case leaves all three strings empty, so the SQL ends with an empty
      ' table part.
      Select Case BaseLineReportType

        Case Is = ReportPeriod.ProjectPlan
          BaseLinePurpose = StringResources.GetString(730001338)
          BaseLineChanges = StringResources.GetString(730045351)
          BaseLineTable = StringResources.GetString(730045384)

        Case Is = ReportPeriod.Schedule
          BaseLinePurpose = StringResources.GetString(729999937)
          BaseLineChanges = StringResources.GetString(730045393)
          BaseLineTable = StringResources.GetString(730045284)

        Case Is = ReportPeriod.Risks
          ' Only the Risks purpose joins two resource texts with VisualStudioVersions.Separator.
          BaseLinePurpose = StringResources.GetString(730045249) & VisualStudioVersions.Separator & StringResources.GetString(730045103)
          BaseLineChanges = StringResources.GetString(730045104)
          BaseLineTable = StringResources.GetString(730044968)

        Case Is = ReportPeriod.Market
          BaseLinePurpose = StringResources.GetString(730044988)
          BaseLineChanges = StringResources.GetString(730045034)
          BaseLineTable = StringResources.GetString(730044812)

        Case Is = ReportPeriod.Budget
          BaseLinePurpose = StringResources.GetString(730044817)
          BaseLineChanges = StringResources.GetString(730044877)
          BaseLineTable = StringResources.GetString(730044786)

        Case Is = ReportPeriod.BudgetFromTo
          BaseLinePurpose = StringResources.GetString(729999925)
          BaseLineChanges = StringResources.GetString(730044740)
          BaseLineTable = StringResources.GetString(730044572)

        Case Is = ReportPeriod.General
          BaseLinePurpose = StringResources.GetString(730000123)
          BaseLineChanges = StringResources.GetString(730044655)
          BaseLineTable = StringResources.GetString(730044453)

      End Select

      ' The query is built by concatenation: resource text, then baseId as decimal text, then more
      ' resource text, then the table string chosen above.
      sql = StringResources.GetString(730044424) & CStr(baseId) & StringResources.GetString(730046291) & BaseLineTable
      dt = DataAccess.GetTable(sql)
      ' This name matches the one ShowReport passes to RegisterData, so the layout can find the
      ' table; the other report methods rename their tables the same way.
      dt.TableName = StringResources.GetString(730046186)


      'Get total time
      Dim dblTotalTime As Double = 0
      For Each rw As DataRow In dt.Rows
        ' The per-row Try swallows conversion errors. A DBNull or non-numeric time value adds
        ' nothing instead of aborting the whole total.
        Try

          dblTotalTime = dblTotalTime + CDbl(rw.Item(StringResources.GetString(729954466)))

        Catch
        End Try
      Next

      Dim strTotalTime As String = String.Empty

      ' CInt rounds the Double to whole seconds. TimeSpan.ToString then gives hh:mm:ss, with a day
      ' part from one day up: 3725 gives 01:02:05 and 90061 gives 1.01:01:01. A total above
      ' Integer.MaxValue overflows CInt, and the outer Catch logs it.
      Dim tsp As New TimeSpan(0, 0, CInt(dblTotalTime))
      strTotalTime = tsp.ToString

      Dim hshIngParamValues As New Hashtable

      ' These three keys are the group name and two label texts. Nearly every method below reuses
      ' them, so the layouts share these parameter names.
      hshIngParamValues.Add(StringResources.GetString(730046201), vbtocs.ModDatabaseCommon.GetProjectGroupName(baseId))
      hshIngParamValues.Add(StringResources.GetString(730046147), BaseLinePurpose)
      hshIngParamValues.Add(StringResources.GetString(730046175), BaseLineChanges)
      hshIngParamValues.Add(StringResources.GetString(730045992), strTotalTime)

      ShowReport(StringResources.GetString(730046007), hshIngParamValues, dt)

    Catch expt As Exception

      ErrorLogger.LogError(expt)

    End Try

  End Sub

#End Region

#Region "Project Reports"

  ''' <summary>
  ''' Has no Try, so errors from the group name lookup, the data fetch or the table rename reach the
  ''' caller. An unmatched style passes an empty filter to GetProjectTable.
  ''' </summary>
  Public Sub ShowProjectReport(ByVal id As Integer, ByVal reportStyle As ReportStyle)

    Dim dt As DataTable
    Dim hst As Hashtable
    Dim reportGroup As String = String.Empty
    Dim reportFilter As String = String.Empty
    Dim reportItem As String = String.Empty

    Select Case reportStyle
      Case ReportStyle.Standard
        reportGroup = StringResources.GetString(730045956)
        reportItem = StringResources.GetString(730046067)
        reportFilter = StringResources.GetString(730045842)
      Case ReportStyle.Detailed
        reportGroup = StringResources.GetString(730000980)
        reportItem = StringResources.GetString(730045936)
        reportFilter = StringResources.GetString(729959958)
      Case ReportStyle.Summary
        reportGroup = StringResources.GetString(730000675)
        reportItem = StringResources.GetString(730045816)
        reportFilter = StringResources.GetString(730037075)
    End Select

    hst = New Hashtable
    hst.Add(StringResources.GetString(730046201), vbtocs.ModDatabaseCommon.GetProjectGroupName(id))
    hst.Add(StringResources.GetString(730046147), reportGroup)
    hst.Add(StringResources.GetString(730046175), reportItem)

    ' The result is used without a Nothing check, unlike in ShowStatusReport.
    dt = ProjectDataStore.GetProjectTable(id, reportFilter)
    dt.TableName = StringResources.GetString(730046186)

    ShowReport(StringResources.GetString(730045599), hst, dt)

  End Sub

  ''' <summary>
  ''' Follows the same steps as ShowProjectReport, but returns without showing anything when
  ''' GetStatusTable yields Nothing.
  ''' </summary>
  Public Sub ShowStatusReport(ByVal id As Integer, ByVal reportVariant As ReportVariant)

    Dim dt As DataTable
    Dim hst As Hashtable
    Dim reportGroup As String = String.Empty
    Dim reportFilter As String = String.Empty
    Dim reportItem As String = String.Empty

    Select Case reportVariant
      Case ReportVariant.Current
        reportGroup = StringResources.GetString(730045671)
        reportItem = StringResources.GetString(730045656)
        reportFilter = StringResources.GetString(730045548)
      Case ReportVariant.Previous
        reportGroup = StringResources.GetString(730000410)
        reportItem = StringResources.GetString(730045519)
        reportFilter = StringResources.GetString(730039292)
      Case ReportVariant.Cumulative
        reportGroup = StringResources.GetString(729994219)
        reportItem = StringResources.GetString(730039246)
        reportFilter = StringResources.GetString(730039146)
    End Select

    hst = New Hashtable
    hst.Add(StringResources.GetString(730046201), vbtocs.ModDatabaseCommon.GetProjectGroupName(id))
    hst.Add(StringResources.GetString(730046147), reportGroup)
    hst.Add(StringResources.GetString(730046175), reportItem)

    dt = ProjectDataStore.GetStatusTable(id, reportFilter)
    ' The label parameters are already built by now, but they are discarded on this early return.
    If dt Is Nothing Then
      Return
    End If
    dt.TableName = StringResources.GetString(730046186)

    ShowReport(StringResources.GetString(730039159), hst, dt)

  End Sub

  ''' <summary>
  ''' The group label starts with VisualStudioVersions.Separator. The fetched rows pass through
  ''' CleanNames before display, so the table needs the columns CleanNames edits.
  ''' </summary>
  Public Sub ShowAccountReport(ByVal id As Integer, ByVal accountKind As AccountKind)

    Dim dt As DataTable
    Dim hst As Hashtable
    Dim reportGroup As String = String.Empty
    Dim reportFilter As String = String.Empty
    Dim reportItem As String = String.Empty

    Select Case accountKind
      Case AccountKind.Income
        ' The Income and Expenses cases assign filter and item in different orders; the order has
        ' no effect.
        reportGroup = VisualStudioVersions.Separator & StringResources.GetString(730039130)
        reportFilter = StringResources.GetString(730038963)
        reportItem = StringResources.GetString(730038935)
      Case AccountKind.Expenses
        reportGroup = VisualStudioVersions.Separator & StringResources.GetString(730038841)
        reportItem = StringResources.GetString(730038812)
        reportFilter = StringResources.GetString(730038688)
    End Select

    hst = New Hashtable
    hst.Add(StringResources.GetString(730046201), vbtocs.ModDatabaseCommon.GetProjectGroupName(id))
    hst.Add(StringResources.GetString(730046147), reportGroup)
    hst.Add(StringResources.GetString(730046175), reportItem)

    dt = ProjectDataStore.GetAccountTable(id, reportFilter)
    dt.TableName = StringResources.GetString(730046186)
    CleanNames(dt)

    ShowReport(StringResources.GetString(730038708), hst, dt)

  End Sub

  ''' <summary>
  ''' Planned and Actual reuse the filter strings of the Standard and Detailed cases in
  ''' ShowProjectReport, with their own labels.
  ''' </summary>
  Public Sub ShowBudgetReport(ByVal id As Integer, ByVal budgetKind As BudgetKind)

    Dim dt As DataTable
    Dim hst As Hashtable
    Dim reportGroup As String = String.Empty
    Dim reportFilter As String = String.Empty
    Dim reportItem As String = String.Empty

    Select Case budgetKind
      Case BudgetKind.Planned
        reportGroup = StringResources.GetString(730038686)
        reportItem = StringResources.GetString(730038781)
        reportFilter = StringResources.GetString(730045842)
      Case BudgetKind.Actual
        reportGroup = StringResources.GetString(730001254)
        reportItem = StringResources.GetString(730038602)
        reportFilter = StringResources.GetString(729959958)
    End Select

    hst = New Hashtable
    hst.Add(StringResources.GetString(730046201), vbtocs.ModDatabaseCommon.GetProjectGroupName(id))
    hst.Add(StringResources.GetString(730046147), reportGroup)
    hst.Add(StringResources.GetString(730046175), reportItem)

    ' CleanNames runs after the rename. It only edits row values, so the order of these two steps
    ' does not matter.
    dt = ProjectDataStore.GetBudgetTable(id, reportFilter)
    dt.TableName = StringResources.GetString(730046186)
    CleanNames(dt)

    ShowReport(StringResources.GetString(730038313), hst, dt)

  End Sub

#End Region

#Region "Record Reports"

  ''' <summary>
  ''' Maps columns 0 to 8 of the first row of a query, by position, to nine parameter keys. It then
  ''' adds two fixed label texts and shows a layout with no data table. The row must have at least
  ''' nine columns. With no Try, a failing query or a short row raises to the caller.
  ''' </summary>
  Public Sub ShowRecordDetail(ByVal id As Integer)

    Dim rwProject As DataRow
    Dim hshIngParamValues As New Hashtable
    Dim sqlProject As String = StringResources.GetString(730038320) & CStr(id)

    rwProject = vbtocs.ModDatabaseCommon.ExecSqlReturnFirstRow(sqlProject)

    hshIngParamValues.Add(StringResources.GetString(729942411), rwProject.Item(0))
    hshIngParamValues.Add(StringResources.GetString(730040163), rwProject.Item(1))
    hshIngParamValues.Add(StringResources.GetString(730040184), rwProject.Item(2))
    hshIngParamValues.Add(StringResources.GetString(730040142), rwProject.Item(3))
    hshIngParamValues.Add(StringResources.GetString(730040159), rwProject.Item(4))
    hshIngParamValues.Add(StringResources.GetString(730039981), rwProject.Item(5))
    hshIngParamValues.Add(StringResources.GetString(730039997), rwProject.Item(6))
    hshIngParamValues.Add(StringResources.GetString(730039944), rwProject.Item(7))
    hshIngParamValues.Add(StringResources.GetString(730039960), rwProject.Item(8))
    hshIngParamValues.Add(StringResources.GetString(730046147), StringResources.GetString(729941492))
    hshIngParamValues.Add(StringResources.GetString(730046175), StringResources.GetString(730040043))

    ' Nothing as the table makes ShowReport skip RegisterData, so the layout works from parameters
    ' alone.
    ShowReport(StringResources.GetString(730040029), hshIngParamValues, Nothing)

  End Sub

  ''' <summary>
  ''' Maps columns 0 to 6 of a different query's first row to parameters, showing column 5 as empty
  ''' text when it is 0. Unlike ShowRecordDetail, any error is logged instead of raised.
  ''' </summary>
  Public Sub ShowShortRecordDetail(ByVal id As Integer)

    Try

      Dim hshIngParamValues As New Hashtable
      Dim rwProject As DataRow
      Dim sqlProject As String = StringResources.GetString(730039853) & CStr(id)

      rwProject = vbtocs.ModDatabaseCommon.ExecSqlReturnFirstRow(sqlProject)

      hshIngParamValues.Add(StringResources.GetString(729942411), rwProject.Item(0))
      hshIngParamValues.Add(StringResources.GetString(730040163), rwProject.Item(1))
      hshIngParamValues.Add(StringResources.GetString(730040184), rwProject.Item(2))
      hshIngParamValues.Add(StringResources.GetString(730040142), rwProject.Item(3))
      hshIngParamValues.Add(StringResources.GetString(730040159), rwProject.Item(4))
      hshIngParamValues.Add(StringResources.GetString(730046147), StringResources.GetString(730011926))
      hshIngParamValues.Add(StringResources.GetString(730046175), StringResources.GetString(730039607))

      ' CInt on a DBNull column 5 throws InvalidCastException. The Catch below then logs it and
      ' the report is not shown.
      If CInt(rwProject.Item(5)) = 0 Then
        hshIngParamValues.Add(StringResources.GetString(730039981), String.Empty)
      Else
        hshIngParamValues.Add(StringResources.GetString(730039981), rwProject.Item(5))
      End If

      hshIngParamValues.Add(StringResources.GetString(730039997), rwProject.Item(6))

      ShowReport(StringResources.GetString(730039670), hshIngParamValues, Nothing)

    Catch expt As Exception

      ErrorLogger.LogError(expt)

    End Try

  End Sub

  ''' <summary>
  ''' Uses the same nine positional columns and keys as ShowRecordDetail, with its own query, labels
  ''' and layout. The order of the Add calls does not matter, because a Hashtable has no order.
  ''' </summary>
  Public Sub ShowRecordSheet(ByVal id As Integer)

    Dim rwProject As DataRow
    Dim hshIngParamValues As New Hashtable
    Dim sqlProject As String = StringResources.GetString(730039620) & CStr(id)

    rwProject = vbtocs.ModDatabaseCommon.ExecSqlReturnFirstRow(sqlProject)

    hshIngParamValues.Add(StringResources.GetString(730046147), StringResources.GetString(729990582))
    hshIngParamValues.Add(StringResources.GetString(730046175), StringResources.GetString(730041225))
    hshIngParamValues.Add(StringResources.GetString(729942411), rwProject.Item(0))
    hshIngParamValues.Add(StringResources.GetString(730040163), rwProject.Item(1))
    hshIngParamValues.Add(StringResources.GetString(730040184), rwProject.Item(2))
    hshIngParamValues.Add(StringResources.GetString(730040142), rwProject.Item(3))
    hshIngParamValues.Add(StringResources.GetString(730040159), rwProject.Item(4))
    hshIngParamValues.Add(StringResources.GetString(730039981), rwProject.Item(5))
    hshIngParamValues.Add(StringResources.GetString(730039997), rwProject.Item(6))
    hshIngParamValues.Add(StringResources.GetString(730039944), rwProject.Item(7))
    hshIngParamValues.Add(StringResources.GetString(730039960), rwProject.Item(8))

    ShowReport(StringResources.GetString(730041312), hshIngParamValues, Nothing)

  End Sub

#End Region

#Region "Listings"

  ''' <summary>
  ''' Passes the caller's title and two fixed labels. It adds a text column to the totals table and
  ''' fills it per row from a pattern match on another column. The loop also adds five numeric
  ''' columns into local Integer totals.
  ''' </summary>
  Public Sub ShowColumnTotals(ByVal id As Integer, ByVal title As String)

    Dim TotalTaxes As Integer
    Dim dt As DataTable
    Dim Discounts As Integer
    Dim TotalDiscounts As Integer
    Dim hst As New Hashtable

    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), StringResources.GetString(730008810))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730041329))

    dt = ProjectDataStore.GetTotalsTable(id)
    dt.TableName = StringResources.GetString(730046186)
    ' Columns.Add with only a name creates a String column. It is added before the loop, so every
    ' row has it, with DBNull until set.
    dt.Columns.Add(StringResources.GetString(730042773))

    Dim Taxes As Integer
    Dim Total As Integer = 0
    TotalTaxes = 0
    Taxes = 0
    TotalDiscounts = 0
    Discounts = 0

    For Each rw As DataRow In dt.Rows

      If Not IsDBNull(rw.Item(StringResources.GetString(729965982))) Then
        ' Each sum skips DBNull cells. CInt rounds fractional values, and an Integer overflow
        ' throws here with no Catch in this method.
        Total += CInt(rw.Item(StringResources.GetString(729965982)))
      End If
      If Not IsDBNull(rw.Item(StringResources.GetString(729966050))) Then
        TotalTaxes += CInt(rw.Item(StringResources.GetString(729966050)))
      End If
      If Not IsDBNull(rw.Item(StringResources.GetString(729994721))) Then
        Taxes += CInt(rw.Item(StringResources.GetString(729994721)))
      End If
      If Not IsDBNull(rw.Item(StringResources.GetString(729994738))) Then
        TotalDiscounts += CInt(rw.Item(StringResources.GetString(729994738)))
      End If
      If Not IsDBNull(rw.Item(StringResources.GetString(729963316))) Then
        Discounts += CInt(rw.Item(StringResources.GetString(729963316)))
      End If

      ' Rows whose source cell is DBNull keep DBNull in the new column.
      If Not IsDBNull(rw.Item(StringResources.GetString(730043947))) Then

        ' The value is uppercased before both Like tests. A match on either pattern selects the
        ' first text, and anything else gets the second.
        If rw.Item(StringResources.GetString(730043947)).ToString.ToUpper Like StringResources.GetString(730037377) OrElse
        rw.Item(StringResources.GetString(730043947)).ToString.ToUpper Like StringResources.GetString(730029436) Then
          rw.Item(StringResources.GetString(730042773)) = StringResources.GetString(729977488)

        Else
          rw.Item(StringResources.GetString(730042773)) = StringResources.GetString(729962583)

        End If
      End If

    Next

    ShowReport(StringResources.GetString(730041138), hst, dt)

  End Sub

  ''' <summary>
  ''' Like the other listing methods, it shows the caller's title under the key used for column 2 in
  ''' the record reports. This one uses the GetTotalsTable overload that takes a number, and shares
  ''' its layout with ShowNamedListing and ShowListing.
  ''' </summary>
  Public Sub ShowNamedReport(ByVal id As Integer, ByVal title As String, ByVal number As Integer)

    Dim dt As DataTable = ProjectDataStore.GetTotalsTable(id, number)
    dt.TableName = StringResources.GetString(730046186)

    Dim hst As New Hashtable
    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), StringResources.GetString(730000980))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730041113))

    ShowReport(StringResources.GetString(730040972), hst, dt)

  End Sub

  Public Sub ShowNamedListing(ByVal id As Integer, ByVal title As String, ByVal number As Integer)

    Dim dt As DataTable = ProjectDataStore.GetProjectTable(id, number)
    dt.TableName = StringResources.GetString(730046186)

    Dim hst As New Hashtable
    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), StringResources.GetString(730040977))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730041032))

    ShowReport(StringResources.GetString(730040972), hst, dt)

  End Sub

  Public Sub ShowListing(ByVal id As Integer, ByVal title As String)

    Dim dt As DataTable = ProjectDataStore.GetStatusTable(id)
    dt.TableName = StringResources.GetString(730046186)

    Dim hst As New Hashtable
    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), StringResources.GetString(730040939))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730040906))

    ShowReport(StringResources.GetString(730040972), hst, dt)

  End Sub

  ''' <summary>
  ''' Shares its layout with ShowAlternateReport and ShowCodedList. Each of the three supplies a
  ''' different table and labels.
  ''' </summary>
  Public Sub ShowCodedReport(ByVal id As Integer, ByVal title As String, ByVal number As Integer)

    Dim dt As DataTable = ProjectDataStore.GetStatusTable(id, number)
    dt.TableName = StringResources.GetString(730046186)

    Dim hst As New Hashtable
    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), StringResources.GetString(730000410))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730040813))

    ShowReport(StringResources.GetString(730040606), hst, dt)

  End Sub

  Public Sub ShowAlternateReport(ByVal id As Integer, ByVal title As String, ByVal number As Integer)

    Dim dt As DataTable = ProjectDataStore.GetAccountTable(id, number)
    dt.TableName = StringResources.GetString(730046186)

    Dim hst As New Hashtable
    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), StringResources.GetString(730040686))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730040642))

    ShowReport(StringResources.GetString(730040606), hst, dt)

  End Sub

  Public Sub ShowCodedList(ByVal id As Integer, ByVal title As String)

    Dim dt As DataTable = ProjectDataStore.GetProjectTable(id)
    dt.TableName = StringResources.GetString(730046186)

    Dim hst As New Hashtable
    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), StringResources.GetString(730034727))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730040554))

    ShowReport(StringResources.GetString(730040606), hst, dt)

  End Sub

  ''' <summary>
  ''' Calls CleanNames before the rename, the reverse of ShowAccountReport. This is harmless, since
  ''' CleanNames only edits row values.
  ''' </summary>
  Public Sub ShowDetailReport(ByVal id As Integer, ByVal title As String, ByVal number As Integer)

    Dim dt As DataTable = ProjectDataStore.GetBudgetTable(id, number)
    CleanNames(dt)
    dt.TableName = StringResources.GetString(730046186)

    Dim hst As New Hashtable
    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), VisualStudioVersions.Separator & StringResources.GetString(730038841))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730040370))

    ShowReport(StringResources.GetString(730040398), hst, dt)

  End Sub

  Public Sub ShowDetailList(ByVal id As Integer, ByVal title As String)

    Dim dt As DataTable = ProjectDataStore.GetAccountTable(id)
    CleanNames(dt)
    dt.TableName = StringResources.GetString(730046186)

    Dim hst As New Hashtable
    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), VisualStudioVersions.Separator & StringResources.GetString(730040413))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730042302))

    ShowReport(StringResources.GetString(730040398), hst, dt)

  End Sub

  ''' <summary>
  ''' Shares its layout with ShowExtraList, and both tables pass through CleanNames first.
  ''' </summary>
  Public Sub ShowSummaryList(ByVal id As Integer, ByVal title As String)

    Dim dt As DataTable = ProjectDataStore.GetBudgetTable(id)
    CleanNames(dt)
    dt.TableName = StringResources.GetString(730046186)

    Dim hst As New Hashtable
    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), StringResources.GetString(730001254))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730042304))

    ShowReport(StringResources.GetString(730042193), hst, dt)

  End Sub

  Public Sub ShowExtraList(ByVal id As Integer, ByVal title As String)

    Dim dt As DataTable = ProjectDataStore.GetExtraTable(id)
    CleanNames(dt)
    dt.TableName = StringResources.GetString(730046186)

    Dim hst As New Hashtable
    hst.Add(StringResources.GetString(730040184), title)
    hst.Add(StringResources.GetString(730046147), StringResources.GetString(730008643))
    hst.Add(StringResources.GetString(730046175), StringResources.GetString(730042021))

    ShowReport(StringResources.GetString(730042193), hst, dt)

  End Sub

  ''' <summary>
  ''' Strips a leading part from one name column in each row and runs two other columns through
  ''' VisualStudioVersions.CleanText. A Nothing table is ignored, but a DBNull name makes CStr
  ''' throw.
  ''' </summary>
  Private Sub CleanNames(ByVal dt As DataTable)

    If dt Is Nothing Then
      Return
    End If

    Dim name As String
    Dim position As Integer

    For Each rw As DataRow In dt.Rows

      name = CStr(rw.Item(StringResources.GetString(729941693))).ToUpper()

      ' Mid is 1-based, so starting at 4 drops the first three characters when the uppercased name
      ' matches the pattern.
      If name Like StringResources.GetString(730036048) Then
        rw.Item(StringResources.GetString(729941693)) = Mid(rw.Item(StringResources.GetString(729941693)).ToString(), 4)
      Else
        ' InStr is 1-based and returns 0 when the marker is absent, leaving the name unchanged. If
        ' the marker is found at 6, the kept text starts at character 10. The position comes from
        ' the uppercased copy but is applied to the original value.
        position = InStr(name, StringResources.GetString(730041892))
        If position > 0 Then
          rw.Item(StringResources.GetString(729941693)) = Mid(CStr(rw.Item(StringResources.GetString(729941693))), position + 4)
        End If
      End If

      rw.Item(StringResources.GetString(730041905)) = VisualStudioVersions.CleanText(rw.Item(StringResources.GetString(730041905)).ToString())
      rw.Item(StringResources.GetString(730048880)) = VisualStudioVersions.CleanText(rw.Item(StringResources.GetString(730048880)).ToString())

    Next

  End Sub

#End Region

#Region "Line Comparison"

  ''' <summary>
  ''' Loads the pairs stored for fileName, then reads fileName as the left lines and folder plus
  ''' otherName as the right lines. It builds a table of left number, left text, right number and
  ''' right text for one report. Failed file reads are logged and leave that side empty, while any
  ''' later failure is logged and shown in a message box.
  ''' </summary>
  Public Sub ImportLines(ByVal fileName As String, ByVal folder As String, ByVal otherName As String)

    Dim pairs As String()
    Dim rightLines As String()
    Dim lastRight As Integer
    Dim table As DataTable
    Dim lastLeft As Integer
    Dim offset As Integer
    Dim parameters As Hashtable
    Dim storedPairs As String
    Dim sql As String
    Dim leftLines As String()
    Dim otherPath As String
    Dim leftLine As String
    Dim rightLine As String
    Dim rightNumber As Integer
    Dim leftNumber As Integer
    Dim leftText As String
    Dim rightNo As String
    Dim rightText As String

    Try

      ErrorLogger.ShowBusy()

      sql = StringResources.GetString(730041862) & vbtocs.ModDatabaseCommon.SqlString(fileName)
      storedPairs = vbtocs.ModDatabaseCommon.ExecSqlReturnFirstString(sql)

      pairs = New String() {}
      ' Empty stored text leaves pairs empty. Then only the leading block and the trailing right
      ' lines are emitted.
      If storedPairs <> String.Empty Then
        pairs = Split(storedPairs, StringResources.GetString(729954528))
      End If

      If pairs Is Nothing Then
        Return
      End If

      leftLines = New String() {}
      rightLines = New String() {}

      Dim reader As StreamReader
      Try
        reader = New StreamReader(fileName)
        leftLines = Split(reader.ReadToEnd(), StringResources.GetString(729954243))
        reader.Close()
        reader = Nothing
      Catch exRead As Exception
        ErrorLogger.LogError(exRead)
      End Try

      Dim otherReader As StreamReader
      Try
        otherPath = folder & otherName
        ' When the right file is missing, one substring replacement is tried on the path. If that
        ' also fails, rightLines stays empty and only left text appears.
        If Not File.Exists(otherPath) Then
          otherPath = Replace(otherPath, StringResources.GetString(730041920), StringResources.GetString(730041770))
        End If
        If File.Exists(otherPath) Then
          otherReader = New StreamReader(otherPath)
          rightLines = Split(otherReader.ReadToEnd(), StringResources.GetString(729954243))
          otherReader.Close()
          otherReader = Nothing
        End If
      Catch exOther As Exception
        ErrorLogger.LogError(exOther)
      End Try

      table = New DataTable(StringResources.GetString(730046186))
      table.Columns.Add(StringResources.GetString(730048864))
      table.Columns.Add(StringResources.GetString(730048880))
      table.Columns.Add(StringResources.GetString(730041788))
      table.Columns.Add(StringResources.GetString(730041740))

      lastRight = 0
      offset = 0
      lastLeft = 0

      For i As Integer = 0 To leftLines.Length - 1

        leftLine = leftLines(i)
        rightLine = String.Empty
        ' A shorter right file gives an empty right line past its end, so blank left lines there
        ' still count as matching.
        If i < rightLines.Length Then
          rightLine = rightLines(i)
        End If

        If leftLine.Trim().ToUpper() Like StringResources.GetString(730041747) AndAlso rightLine.Trim().ToUpper() Like StringResources.GetString(730041827) Then
        ElseIf leftLine.Trim() <> String.Empty OrElse rightLine.Trim() <> String.Empty Then
          Exit For
        End If

        table.Rows.Add(i + 1, leftLine, i + 1, rightLine)
        lastRight = i + 1
        lastLeft = i + 1

      Next

      ' Reads pairs as left number then right number, so a count of entries that is not even
      ' raises IndexOutOfRange. A non-numeric entry fails CInt. Both are caught by the outer
      ' Catch.
      For k As Integer = 0 To pairs.Length - 1 Step 2

        leftNumber = CInt(pairs(k))
        rightNumber = CInt(pairs(k + 1))

        ' lastLeft is set only by the leading loop, so this skips just the pairs that fall inside
        ' that copied block.
        If leftNumber > lastLeft Then

          For j As Integer = lastRight + 1 To rightNumber - 1
            If j <= rightLines.Length - 1 Then
              table.Rows.Add(String.Empty, String.Empty, j, rightLines(j - 1))
            End If
            lastRight = j
          Next

          If leftNumber - 1 <= leftLines.Length - 1 Then

            ' The left index includes offset, the count of continuation lines already emitted, so
            ' stored left numbers shift by that amount.
            leftText = leftLines(leftNumber - 1 + offset)
            rightNo = String.Empty
            rightText = String.Empty

            ' A right number of 0 means the left line has no partner, so the right cells stay
            ' empty.
            If rightNumber - 1 <= rightLines.Length - 1 AndAlso rightNumber <> 0 Then
              rightNo = rightNumber.ToString()
              rightText = rightLines(rightNumber - 1)
            End If

            table.Rows.Add(leftNumber + offset, leftText, rightNo, rightText)

            Do While leftText Like StringResources.GetString(730041853) AndAlso leftNumber + offset <= leftLines.Length - 1
              offset += 1
              leftText = leftLines(leftNumber - 1 + offset)
              table.Rows.Add(leftNumber + offset, leftText, String.Empty, String.Empty)
            Loop

          End If

          ' A zero right number does not move lastRight, so right lines after it are still emitted
          ' by a later gap fill or the final loop.
          If rightNumber <> 0 Then
            lastRight = rightNumber
          End If

        End If

      Next

      ' Appends every right line after the last used one as a right-only row, numbered from 1.
      For j As Integer = lastRight + 1 To rightLines.Length
        table.Rows.Add(String.Empty, String.Empty, j, rightLines(j - 1))
      Next

      ' This report receives only the file name, under the same key the record reports use for
      ' column 3.
      parameters = New Hashtable
      parameters.Add(StringResources.GetString(730040142), fileName)

      ' The busy indicator is cleared before the viewer opens. The Catch clears it too, so no
      ' error path after the data load leaves it showing.
      ErrorLogger.HideBusy()

      ShowReport(StringResources.GetString(730041803), parameters, table)

    Catch expt As Exception

      ErrorLogger.HideBusy()
      ErrorLogger.LogError(expt)
      MsgBox(StringResources.GetString(730041823), MsgBoxStyle.Exclamation, StringResources.GetString(730041612))

    End Try

  End Sub

#End Region

#Region "Generic Report"

  ''' <summary>
  ''' Adds a version parameter to the caller's Hashtable and loads the named layout from the reports
  ''' folder. It registers dt if one is given, sets every Hashtable entry as a report parameter and
  ''' shows the report. Errors are logged and not rethrown, so callers cannot tell whether a report
  ''' opened.
  ''' </summary>
  Public Sub ShowReport(ByVal reportFile As String, ByVal parameters As Hashtable, ByVal dt As DataTable)

    Dim key As String

    Try

      ' Changes the caller's Hashtable. Reusing a table that already holds this key makes Add
      ' throw, which is logged and stops the report, so no caller may supply this key itself.
      parameters.Add(StringResources.GetString(730041702), StringResources.GetString(730041713) & VisualStudioVersions.VersionText)

      ' Using disposes the report object once Show returns or an exception leaves the block.
      Using rpt As New FastReport.Report()

        rpt.Load(ErrorLogger.GetReportsFolder() & StringResources.GetString(730041508) & reportFile)

        If dt IsNot Nothing Then
          ' The fixed registration name is the one every caller gives its table, so all layouts
          ' look up data under one name.
          rpt.RegisterData(dt, StringResources.GetString(730046186))
        End If

        ' Hashtable order is unspecified. Each parameter is set independently, so the order has no
        ' effect.
        For Each key In parameters.Keys
          rpt.SetParameterValue(key, parameters(key))
        Next

        rpt.Show()

      End Using

    Catch expt As Exception

      ErrorLogger.LogError(expt)

    End Try

  End Sub

#End Region

End Module
