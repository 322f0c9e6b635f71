''' <summary>
''' Keyword cache built from the public types of every referenced assembly: each namespace (and
''' each of its dotted prefixes), each type name and each full type name maps to the references
''' that declare it, in reference order.
''' </summary>
Public Class KeywordCache2
    Implements IKeywordCache

    Private m_Keywords As New Hashtable

    Public Function Contains(ByVal keyword As String) As Boolean Implements IKeywordCache.Contains
        If keyword Is Nothing Then Return False
        Return m_Keywords.ContainsKey(keyword)
    End Function

    Public Function GetAssemblyRefrences(ByVal keyword As String) As ArrayList Implements IKeywordCache.GetAssemblyRefrences
        If keyword Is Nothing Then Return New ArrayList
        Dim r As ArrayList = CType(m_Keywords(keyword), ArrayList)
        If r Is Nothing Then Return New ArrayList
        Return r
    End Function

    Public Sub PopulateFrom(ByVal pr As VBProjectFile) Implements IKeywordCache.PopulateFrom
        m_Keywords = New Hashtable
        If pr Is Nothing Then Return
        Dim refs As New ArrayList(pr.References.Contents)
        ' Every VB project references the core library (System.Console, System.Math, ...)
        ' without listing it.
        Dim hasCore As Boolean = False
        For Each ar As AssemblyReference In refs
            If String.Compare(ar.AssemblyName, "mscorlib", True) = 0 OrElse String.Compare(ar.Name, "mscorlib", True) = 0 Then hasCore = True
        Next
        If Not hasCore Then
            Dim core As New AssemblyReference
            core.Name = "mscorlib"
            core.AssemblyName = "mscorlib"
            core.Project = pr
            refs.Insert(0, core)
        End If
        For Each ar As AssemblyReference In refs
            Try
                Dim ea As ExternalAssembly = ar.ExternalAssembly
                If ea Is Nothing Then Continue For
                For Each ns As String In ea.Namespaces.Keys
                    Dim parts() As String = ns.Split("."c)
                    Dim prefix As String = ""
                    For Each p As String In parts
                        prefix = If(prefix = "", p, prefix & "." & p)
                        AddKeyword(p, ar)
                        AddKeyword(prefix, ar)
                    Next
                    For Each t As System.Type In CType(ea.Namespaces(ns), ArrayList)
                        AddKeyword(t.Name, ar)
                        AddKeyword(t.FullName, ar)
                    Next
                Next
            Catch ex As Exception
                HandleException(ex)
            End Try
        Next
    End Sub

    Private Sub AddKeyword(ByVal keyword As String, ByVal ar As AssemblyReference)
        If keyword Is Nothing OrElse keyword = "" Then Return
        ' Generic type names carry their arity ("List`1"); the name alone is what code writes.
        Dim tick As Integer = keyword.IndexOf("`"c)
        If tick > 0 Then keyword = keyword.Substring(0, tick)
        keyword = keyword.Replace("+"c, "."c).ToUpper()
        Dim refs As ArrayList = CType(m_Keywords(keyword), ArrayList)
        If refs Is Nothing Then
            refs = New ArrayList
            m_Keywords.Add(keyword, refs)
        End If
        If Not refs.Contains(ar) Then refs.Add(ar)
    End Sub

End Class
