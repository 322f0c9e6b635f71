''' <summary>
''' A compiler error (of the VB project or of the converted C# code) tied to the VB file it came
''' from. The wrapped CodeDom error is CompilerError.
''' </summary>
Public MustInherit Class CompilerErrorAbstract
    Inherits VBConverterObject

    Private m_CompilerError As System.CodeDom.Compiler.CompilerError
    Private m_Project As VBProjectFile
    Private m_VBFile As VBFile
    Protected m_LineText As String = ""

    Protected Sub New()
    End Sub

    Protected Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
        m_CompilerError = ce
        m_Project = project
        m_VBFile = FindVBFile()
    End Sub

    Public ReadOnly Property CompilerError() As System.CodeDom.Compiler.CompilerError
        Get
            Return m_CompilerError
        End Get
    End Property

    Public ReadOnly Property Project() As VBProjectFile
        Get
            Return m_Project
        End Get
    End Property

    Public ReadOnly Property VBFile() As VBFile
        Get
            Return m_VBFile
        End Get
    End Property

    Public Function ErrorText() As String
        If m_CompilerError Is Nothing Then Return ""
        Return m_CompilerError.ErrorText
    End Function

    Public Function LineText() As String
        If m_LineText Is Nothing Then Return ""
        Return m_LineText
    End Function

    Public Overridable Function LogicalLine() As LogicalLine
        Return Nothing
    End Function

    Public Overridable Function ShouldIgnore() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Writes the error to the database; the kinds that are recorded override it.
    ''' </summary>
    Public Overridable Sub Insert()
    End Sub

    ''' <summary>
    ''' The file the error names is either a VB file of the project or the C# file made from one.
    ''' Full paths are compared first (ignoring case), then the bare file names.
    ''' </summary>
    Private Function FindVBFile() As VBFile
        Try
            If m_Project Is Nothing OrElse m_CompilerError Is Nothing Then Return Nothing
            ' A script project compiles its one file from memory.
            If m_Project.IsVBScriptProject() Then
                For Each f As VBFile In m_Project.VbFiles.Values
                    Return f
                Next
            End If
            Dim errorFile As String = m_CompilerError.FileName
            If errorFile Is Nothing OrElse errorFile = "" Then Return Nothing
            Dim errorFullName As String = Path.GetFullPath(VBFileObject.LocalPath(errorFile)).ToUpper()
            For Each f As VBFile In m_Project.VbFiles.Values
                If f.FileName Is Nothing Then Continue For
                If Path.GetFullPath(VBFileObject.LocalPath(f.FileName)).ToUpper() = errorFullName Then Return f
                If Path.GetFullPath(VBFileObject.LocalPath(f.CompleteTargetFileName())).ToUpper() = errorFullName Then Return f
            Next
            Dim errorName As String = Path.GetFileName(VBFileObject.LocalPath(errorFile)).ToUpper()
            For Each f As VBFile In m_Project.VbFiles.Values
                If f.FileName Is Nothing Then Continue For
                If f.FileNameWithoutDirectory().ToUpper() = errorName Then Return f
                If Path.GetFileName(VBFileObject.LocalPath(f.CompleteTargetFileName())).ToUpper() = errorName Then Return f
            Next
            Return Nothing
        Catch ex As Exception
            HandleException(ex)
            Return Nothing
        End Try
    End Function

End Class
