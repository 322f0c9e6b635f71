''' <summary>
''' A loaded referenced assembly: its public types grouped by namespace, and the resolution of a
''' term to one of those types.
''' </summary>
Public Class ExternalAssembly

    Private m_Assembly As System.Reflection.Assembly
    Private m_Namespaces As Hashtable
    Private m_TypesByName As Hashtable

    Public Sub New(ByVal asm As System.Reflection.Assembly)
        m_Assembly = asm
    End Sub

    Public ReadOnly Property Assembly() As System.Reflection.Assembly
        Get
            Return m_Assembly
        End Get
    End Property

    ''' <summary>
    ''' Namespace name (as declared) to the ArrayList of its public types. Types without a
    ''' namespace are left out.
    ''' </summary>
    Public ReadOnly Property Namespaces() As Hashtable
        Get
            If m_Namespaces Is Nothing Then Load()
            Return m_Namespaces
        End Get
    End Property

    ''' <summary>
    ''' The public type whose full name (nested types with ".") is name, ignoring case; Nothing
    ''' when the assembly has none.
    ''' </summary>
    Public Function TypeNamed(ByVal name As String) As System.Type
        If name Is Nothing OrElse name = "" Then Return Nothing
        If m_TypesByName Is Nothing Then Load()
        Return CType(m_TypesByName(name.ToUpper()), System.Type)
    End Function

    ''' <summary>
    ''' True when the identifier (the qualified name ending in this term, e.g. "System.Console",
    ''' or "Console" under Imports System) names a public type of the assembly; the term's
    ''' definition is then that type. The imports are those of the term's file and project.
    ''' </summary>
    Public Function ResolveTerm(ByVal term As Term, ByVal identifier As String) As Boolean
        Try
            If identifier Is Nothing OrElse identifier = "" Then identifier = term.IdentifierText()
            Dim t As System.Type = TypeNamed(identifier)
            If t Is Nothing Then
                Dim f As VBFile = Nothing
                If term.LogicalLine IsNot Nothing Then f = term.LogicalLine.File
                If f IsNot Nothing Then
                    For Each i As String In f.AllActiveImportDefinitions()
                        t = TypeNamed(i & "." & identifier)
                        If t IsNot Nothing Then Exit For
                    Next
                End If
            End If
            If t Is Nothing Then Return False
            term.Definition = ExternalType.InstanceFor(t)
            Return True
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    Private Sub Load()
        m_Namespaces = New Hashtable
        m_TypesByName = New Hashtable
        Dim types() As System.Type
        Try
            types = m_Assembly.GetExportedTypes()
        Catch ex As ReflectionTypeLoadException
            types = Array.FindAll(ex.Types, Function(x) x IsNot Nothing AndAlso x.IsPublic)
        Catch ex As Exception
            types = New System.Type() {}
        End Try
        For Each t As System.Type In types
            Dim fullName As String = t.FullName
            If fullName Is Nothing Then Continue For
            Dim tick As Integer = fullName.IndexOf("`"c)
            If tick > 0 Then fullName = fullName.Substring(0, tick)
            fullName = fullName.Replace("+"c, "."c)
            If Not m_TypesByName.ContainsKey(fullName.ToUpper()) Then m_TypesByName.Add(fullName.ToUpper(), t)
            If t.Namespace Is Nothing OrElse t.IsNested Then Continue For
            Dim list As ArrayList = CType(m_Namespaces(t.Namespace), ArrayList)
            If list Is Nothing Then
                list = New ArrayList
                m_Namespaces.Add(t.Namespace, list)
            End If
            list.Add(t)
        Next
    End Sub

End Class
