''' <summary>
''' A reference of the project to an assembly: Name as the project lists it, AssemblyName (the
''' simple name), FileName (the hint path, "" for framework assemblies).
''' </summary>
Public Class AssemblyReference
    Inherits VBConverterObject

    Public Name As String = ""
    Public AssemblyName As String = ""
    Public FileName As String = ""
    ''' <summary>
    ''' True for references added while fixing errors, not listed by the VB project.
    ''' </summary>
    Public ManuallyAdded As Boolean
    Public Project As VBProjectFile

    Private m_ExternalAssembly As ExternalAssembly
    Private m_LoadTried As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The referenced assembly, loaded on first use from the hint path when the file exists, else
    ''' by name. Nothing when it cannot be loaded on this machine.
    ''' </summary>
    Public ReadOnly Property ExternalAssembly() As ExternalAssembly
        Get
            If Not m_LoadTried Then
                m_LoadTried = True
                Dim asm As System.Reflection.Assembly = Nothing
                Try
                    Dim localFile As String = VBFileObject.LocalPath(FileName)
                    If localFile IsNot Nothing AndAlso localFile <> "" AndAlso File.Exists(localFile) Then
                        asm = System.Reflection.Assembly.LoadFrom(localFile)
                    End If
                Catch ex As Exception
                    asm = Nothing
                End Try
                If asm Is Nothing Then
                    Dim n As String = AssemblyName
                    If n Is Nothing OrElse n = "" Then n = Name
                    If n IsNot Nothing AndAlso n <> "" Then
                        Try
#Disable Warning BC40000
                            asm = System.Reflection.Assembly.LoadWithPartialName(n)
#Enable Warning BC40000
                        Catch ex As Exception
                            asm = Nothing
                        End Try
                    End If
                End If
                If asm IsNot Nothing Then m_ExternalAssembly = New ExternalAssembly(asm)
            End If
            Return m_ExternalAssembly
        End Get
    End Property

    ''' <summary>
    ''' The assembly's file as the compiler takes it: the hint path when it exists, else the
    ''' location of the loaded assembly, else the name with ".dll".
    ''' </summary>
    Public Function CompilerReference() As String
        Dim localFile As String = VBFileObject.LocalPath(FileName)
        If localFile IsNot Nothing AndAlso localFile <> "" AndAlso File.Exists(localFile) Then Return localFile
        Dim ea As ExternalAssembly = ExternalAssembly
        If ea IsNot Nothing AndAlso ea.Assembly.Location <> "" Then Return ea.Assembly.Location
        Dim n As String = AssemblyName
        If n Is Nothing OrElse n = "" Then n = Name
        Return n & ".dll"
    End Function

End Class
