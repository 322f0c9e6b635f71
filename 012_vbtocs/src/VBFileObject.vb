''' <summary>
''' A VB source file held as its text lines. The lines are read once, when the object is built
''' (or by ReadFile), and parsing works on m_Lines from then on.
''' </summary>
Public Class VBFileObject
    Inherits VBConverterObject

    Protected m_Lines As ArrayList
    Private m_FileName As String
    Private m_IsVBScriptFile As Boolean
    Private m_OptionInfer As Boolean = True

    Public Sub New()
        MyBase.New()
        m_Lines = New ArrayList
    End Sub

    ''' <summary>
    ''' fileName is the path as the project gives it; a relative path is resolved against the
    ''' current directory. With readFile the lines are read at once.
    ''' </summary>
    Public Sub New(ByVal fileName As String, ByVal readFile As Boolean, ByVal isVBScriptFile As Boolean)
        MyBase.New()
        m_Lines = New ArrayList
        m_FileName = fileName
        m_IsVBScriptFile = isVBScriptFile
        If readFile Then Me.ReadFile()
    End Sub

    Public Property FileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal value As String)
            m_FileName = value
        End Set
    End Property

    ''' <summary>
    ''' The file name without its folder. Both separators count, since project files write paths
    ''' with backslashes.
    ''' </summary>
    Public Function FileNameWithoutDirectory() As String
        If m_FileName Is Nothing Then Return ""
        Dim i As Integer = m_FileName.LastIndexOfAny(New Char() {"\"c, "/"c})
        Return m_FileName.Substring(i + 1)
    End Function

    ''' <summary>
    ''' Full path of the folder holding the file, ending with a directory separator.
    ''' </summary>
    Public Function Directory() As String
        If m_FileName Is Nothing OrElse m_FileName = "" Then Return ""
        Dim d As String = Path.GetDirectoryName(Path.GetFullPath(LocalPath(m_FileName)))
        If d Is Nothing Then Return ""
        If Not d.EndsWith(Path.DirectorySeparatorChar) Then d &= Path.DirectorySeparatorChar
        Return d
    End Function

    Public Overridable Function IsVBScriptFile() As Boolean
        Return m_IsVBScriptFile
    End Function

    Public Function LinesCount() As Integer
        If m_Lines Is Nothing Then Return 0
        Return m_Lines.Count
    End Function

    ''' <summary>
    ''' Text of line index (0-based).
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As String
        Get
            Return CStr(m_Lines(index))
        End Get
    End Property

    ''' <summary>
    ''' Option Infer of the file: the project's setting, changed by an Option Infer statement of
    ''' the file when it is parsed.
    ''' </summary>
    Public Property OptionInfer() As Boolean
        Get
            Return m_OptionInfer
        End Get
        Set(ByVal value As Boolean)
            m_OptionInfer = value
        End Set
    End Property

    ''' <summary>
    ''' The text lines of the file (Strings). The line splitters replace them before parsing.
    ''' </summary>
    Public Property Lines() As ArrayList
        Get
            If m_Lines Is Nothing Then m_Lines = New ArrayList
            Return m_Lines
        End Get
        Set(ByVal value As ArrayList)
            m_Lines = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the file into m_Lines, one entry per text line (CR LF, LF or CR end a line). With
    ''' returnContents the whole text is also handed back in contents. A missing file leaves no
    ''' lines.
    ''' </summary>
    Public Overridable Sub ReadFile(Optional ByVal returnContents As Boolean = False, Optional ByRef contents As String = "")
        m_Lines = New ArrayList
        Try
            If m_FileName Is Nothing OrElse m_FileName = "" Then Return
            Dim fullName As String = LocalPath(m_FileName)
            If Not File.Exists(fullName) Then Return
            Dim text As String
            ' Detects a byte order mark; files without one are read in the system code page, as
            ' the VB IDE saves them.
            Using sr As New StreamReader(fullName, System.Text.Encoding.Default, True)
                text = sr.ReadToEnd()
            End Using
            Using rdr As New StringReader(text)
                Dim line As String = rdr.ReadLine()
                While line IsNot Nothing
                    m_Lines.Add(line)
                    line = rdr.ReadLine()
                End While
            End Using
            If returnContents Then contents = text
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Project files write paths with backslashes; on a system whose separator differs they are
    ''' turned into that separator before the file system is asked.
    ''' </summary>
    Public Shared Function LocalPath(ByVal fileName As String) As String
        If fileName Is Nothing Then Return Nothing
        If Path.DirectorySeparatorChar <> "\"c Then Return fileName.Replace("\"c, Path.DirectorySeparatorChar)
        Return fileName
    End Function

End Class
