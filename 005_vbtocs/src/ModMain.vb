''' <summary>
''' Members the converter engine and the converter processes share: exception logging, the
''' project being converted, and pieces of generated C# used by several line classes.
''' </summary>
Public Module ModMain

    ''' <summary>
    ''' The project being converted in this process; Nothing outside a conversion.
    ''' </summary>
    Public CurrentProject As Object

    ''' <summary>
    ''' Every Exit and Continue line made while parsing, so labels for them can be generated
    ''' later.
    ''' </summary>
    Public ExitAndContinueLines As New LogicalLineCollection

    ''' <summary>
    ''' Hands a value from a converter event back to the engine in the same process (the worker
    ''' answers GetCurrentAssyId through it).
    ''' </summary>
    Public IntDropoff As Integer

    Private ReadOnly m_LogLock As New Object

    Public Sub HandleException(ByVal ex As Exception)
        HandleException(CurrentProject, ex)
    End Sub

    ''' <summary>
    ''' Adds the exception to the exception log (method, project file and text, separated by
    ''' tabs; the rest of the text on the following lines), which the Exceptions screen reads.
    ''' On a thread running a window's message loop the program also shows it in a message box;
    ''' converter processes and the console program stay silent.
    ''' </summary>
    Public Sub HandleException(ByVal project As Object, ByVal ex As Exception)
        Try
            If ex Is Nothing Then Return
            Debug.WriteLine(ex.ToString)

            Dim methodName As String = ""
            If ex.TargetSite IsNot Nothing Then methodName = ex.TargetSite.Name
            Dim projectName As String = ProjectFileNameOf(project)
            Dim text As String = ex.ToString.Replace(vbTab, " ").Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)

            SyncLock m_LogLock
                Using sw As New IO.StreamWriter(ModCommon.ExceptionLogPath, True)
                    sw.Write(methodName.Replace(vbTab, " ") & vbTab & projectName.Replace(vbTab, " ") & vbTab)
                    For Each line As String In Split(text, vbCr)
                        sw.Write(line & vbCrLf)
                    Next
                End Using
            End SyncLock
        Catch ex2 As Exception
            Debug.WriteLine(ex2.ToString)
        End Try
        Try
            If ex IsNot Nothing AndAlso Application.MessageLoop Then
                Cursor.Current = Cursors.Default
                Application.DoEvents()
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "LorneRex Error")
            End If
        Catch ex3 As Exception
            Debug.WriteLine(ex3.ToString)
        End Try
    End Sub

    Private Function ProjectFileNameOf(ByVal project As Object) As String
        If project Is Nothing Then Return ""
        Try
            Return CStr(project.FileName)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Marks a branch the code never expects to reach.
    ''' </summary>
    Public Sub ShouldntGetHere()
        Debug.WriteLine("Unexpected branch reached: " & Environment.StackTrace)
    End Sub

    ''' <summary>
    ''' A writer for a converted file, replacing an existing (even read-only) file. A file locked
    ''' by another process is tried five times; Nothing when it cannot be opened.
    ''' </summary>
    Public Function NewStreamWriter(ByVal fileName As String, ByVal project As Object) As IO.StreamWriter
        Dim tries As Integer = 0
        Do
            Try
                If IO.File.Exists(fileName) Then
                    Dim attributes As IO.FileAttributes = IO.File.GetAttributes(fileName)
                    If (attributes And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then
                        IO.File.SetAttributes(fileName, attributes And Not IO.FileAttributes.ReadOnly)
                    End If
                End If
                Return New IO.StreamWriter(fileName, False, System.Text.Encoding.UTF8)
            Catch ex As IO.IOException
                tries += 1
                If tries >= 5 Then
                    HandleException(project, ex)
                    Return Nothing
                End If
                Threading.Thread.Sleep(500)
            Catch ex As Exception
                HandleException(project, ex)
                Return Nothing
            End Try
        Loop
    End Function

    ''' <summary>
    ''' True when the project has a problem of critical severity; such a project is not converted.
    ''' </summary>
    Public Function HasCriticalProblems(ByVal projectId As Integer) As Boolean
        Try
            Dim sql As String = "SELECT COUNT(*) FROM Problem p, ProblemType pt" &
                " WHERE p.ProblemTypeId = pt.Id AND pt.ProblemSeverityId = ? AND p.ProjectId = ?"
            Return ModDatabaseCommon.ExecSqlReturnFirstInt(sql, CRITICAL_PROBLEM_SEVERITY, projectId) > 0
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ProblemSeverity id of critical problems.
    ''' </summary>
    Public Const CRITICAL_PROBLEM_SEVERITY As Integer = 1

    ''' <summary>
    ''' Statements put after InitializeComponent() in the constructor of a form that VB code uses
    ''' through its default instance.
    ''' </summary>
    Public Function DefaultInstanceInitialization() As String
        Return vbCrLf &
            "//Added to support default instance behavior in C#" & vbCrLf &
            "if (defaultInstance == null)" & vbCrLf &
            "defaultInstance = this;"
    End Function

    ''' <summary>
    ''' Members giving a C# form the default instance of a VB form; FORM_NAME stands for the
    ''' class name.
    ''' </summary>
    Public Function DefaultInstanceRegion() As String
        Return vbCrLf &
            "#region Default Instance" & vbCrLf &
            vbCrLf &
            "private static FORM_NAME defaultInstance;" & vbCrLf &
            vbCrLf &
            "/// <summary>" & vbCrLf &
            "/// Added by the VB.Net to C# Converter to support default instance behavior in C#" & vbCrLf &
            "/// </summary>" & vbCrLf &
            "public static FORM_NAME Default" & vbCrLf &
            "{" & vbCrLf &
            "get" & vbCrLf &
            "{" & vbCrLf &
            "if (defaultInstance == null || defaultInstance.IsDisposed)" & vbCrLf &
            "{" & vbCrLf &
            "defaultInstance = new FORM_NAME();" & vbCrLf &
            "defaultInstance.FormClosed += new System.Windows.Forms.FormClosedEventHandler(defaultInstance_FormClosed);" & vbCrLf &
            "}" & vbCrLf &
            vbCrLf &
            "return defaultInstance;" & vbCrLf &
            "}" & vbCrLf &
            "set" & vbCrLf &
            "{" & vbCrLf &
            "defaultInstance = value;" & vbCrLf &
            "}" & vbCrLf &
            "}" & vbCrLf &
            vbCrLf &
            "static void defaultInstance_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)" & vbCrLf &
            "{" & vbCrLf &
            "defaultInstance = null;" & vbCrLf &
            "}" & vbCrLf &
            vbCrLf &
            "#endregion"
    End Function

End Module
