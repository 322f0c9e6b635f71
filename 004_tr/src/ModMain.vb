' Holds the program's entry point and shared data-access helpers. Main loads tracker data first
' and then runs the tracker in uninstall mode before returning.
Imports Microsoft.VisualBasic.ControlChars
Imports System.Reflection
Imports System.Data.OleDb
Imports System.Web.HttpUtility
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DialogResult

Module ModMain

   Public getProjectTargetNamesCmd As OleDbCommand
   Public Const DELETE_COMMAND As String = ""
   Public NbrLocks As Integer
   Public CurrentProject As Object

   Public Enum ConversionNoteType
      Stub
   End Enum

   ''' <summary>
   ''' STAThread puts the main thread in a single-threaded apartment, as Windows Forms and COM
   ''' components require.
   ''' </summary>
   <STAThread()> _
   Sub Main()
      ' Data is initialized before Track runs, so tracking starts with loaded data.
      ModGetTrackerData.InitializeData()
      Tracker.Track(TrackerMode.Uninstall)
      Return
   End Sub

   Sub ExecSql(ByVal sql As String)
   End Sub

   ''' <summary>
   ''' This overload takes an explicit connection, as ExecSqlReturnDataTable's second overload does.
   ''' </summary>
   Sub ExecSql(ByVal sql As String, ByVal con As OleDbConnection)
   End Sub

   Sub DeleteProblems(ByVal projectId As Integer)
   End Sub

   Sub InsertProblem(ByVal ProjectId As Integer, ByVal problemTypeId As Integer, ByVal longDescription As String)
   End Sub

   Sub ShouldntGetHere()
      Dim msg As String = "Shouldn't get here"
   End Sub

   Sub UpdateProjectVisualStudioVersion(ByVal projectId As Integer, ByVal version As String)
   End Sub
   Sub HandleException(ByVal ex As Exception)
   End Sub
    Function ExecSqlReturnDataTable(ByVal sql As String) As DataTable
        Return Nothing
     End Function

    Function ExecSqlReturnDataTable(ByVal sql As String, ByVal con As OleDbConnection) As DataTable
        Return Nothing
    End Function

   Function NewOpenConnection() As OleDbConnection
    Return Nothing
   End Function

   ''' <summary>
   ''' Results come back through the ByRef name and vsVersion arguments instead of a return value.
   ''' </summary>
   Sub GetProjectFullNameVersion(ByVal projectId As Integer, ByRef name As String, ByRef vsVersion As String)
   End Sub

   Function XmlToDataRows(ByVal fileName As String) As DataRowCollection
      Return Nothing
   End Function

End Module
