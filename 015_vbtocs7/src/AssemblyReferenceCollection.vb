' Holds a project's assembly references and answers lookups against them: finding a reference by
' name, removing one by file name, merging their namespaces into one table, locating a type
' definition and resolving a term. Term resolution goes through a keyword cache that maps
' upper-cased keywords to candidate references. PopulateKeywordCache must fill that cache from a
' project file before lookups can succeed, and after ClearKeywordCache every ResolveTerm call
' returns False until it is populated again. The namespace table is built once and is rebuilt only
' after the setter assigns Nothing.
Imports vbtocsdll7

Public NotInheritable Class AssemblyReferenceCollection
    Inherits VBConverterObjectCollection
    Private m_Namespaces As Hashtable

    Public Sub New()
        MyBase.New()
    End Sub 'New

    Public Sub ClearKeywordCache()
        _keywordCache = Nothing
    End Sub

    Public Property Namespaces As Hashtable
        Get
            Try
                ' Built lazily on first read; when two assemblies declare the same namespace key,
                ' the reference that comes first in Contents wins because later duplicates are
                ' skipped.
                If IsNothing(m_Namespaces) Then
                    m_Namespaces = New Hashtable
                    Dim ea As ExternalAssembly
                    For Each ar As AssemblyReference In Contents
                        ea = ar.ExternalAssembly
                        If Not (ea Is Nothing) Then
                            For Each key As String In ea.Namespaces.Keys
                                If Not m_Namespaces.Contains(key) Then m_Namespaces.Add(key, ea.Namespaces(key))
                            Next
                        End If
                    Next
                End If
                Return m_Namespaces
            Catch ex As Exception
                ' On failure the partly filled table is returned as is, and it will not be rebuilt
                ' on the next read.
                HandleException(ex)
                Return m_Namespaces
            End Try
        End Get
        Set(ByVal Value As Hashtable)
            m_Namespaces = Value
        End Set
    End Property


    <CLSCompliant(False)>
    Private _keywordCache As IKeywordCache = New KeywordCache2

    Public Sub PopulateKeywordCache(pr As VBProjectFile)
        ' A cache removed by ClearKeywordCache is recreated here, so populating after a clear
        ' works.
        If _keywordCache Is Nothing Then _keywordCache = New KeywordCache2
        _keywordCache.PopulateFrom(pr)
    End Sub


    Public Function ContainsAssemblyNamed(name As String) As Boolean
        Return Not GetAssemblyNamed(name) Is Nothing
    End Function


    Public Function GetAssemblyNamed(name As String) As AssemblyReference
        For Each asser As AssemblyReference In Contents
            ' Case and surrounding spaces are ignored on both sides, so " System.Data " matches
            ' "system.data".
            If Trim(asser.Name.ToUpper()) = Trim(name.ToUpper()) Then
                Return asser
            End If
        Next
        Return Nothing
    End Function


    Public Function RemoveAssembly(fileName As String) As Boolean
        ' Only the last backslash-separated segment is compared, so "C:\a\Foo.dll" removes the
        ' first reference whose path ends in "foo.dll", whatever its folder; at most one reference
        ' is removed.
        Dim f() As String = Split(fileName, "\")
        Dim removeThis As AssemblyReference
        Dim term As String = f(f.Length - 1).ToUpper()
        Dim removem As New ArrayList
        For Each removeThis In Contents
            Dim s() As String = Split(removeThis.FileName, "\")
            If s(s.Length - 1).ToUpper() = term Then
                removem.Add(removeThis)
                Exit For
            End If
        Next
        If removem.Count > 0 Then
            Contents.Remove(removem(0))
            RemoveAssembly = True
        Else
            RemoveAssembly = False
        End If

    End Function

    Default Public ReadOnly Property ResolveTerm(term As Term, Optional identifier As String = "") As Boolean
        Get
            Dim r As ArrayList
            Dim keyword As String
            Try
                r = Nothing
                keyword = term.Text.ToUpper()


                If _keywordCache Is Nothing Then Return False

                ' The term's own text is tried before the identifier, and the first key found
                ' decides which candidate list is searched.
                If _keywordCache.Contains(keyword) Then
                    r = _keywordCache.GetAssemblyRefrences(keyword)
                ElseIf _keywordCache.Contains(identifier.ToUpper()) Then
                    r = _keywordCache.GetAssemblyRefrences(identifier.ToUpper())
                Else
                    Return False
                End If

                Dim i As Integer = 0
                For Each asser As AssemblyReference In r
                    If (Not asser.ExternalAssembly Is Nothing) AndAlso asser.ExternalAssembly.ResolveTerm(term, identifier) Then
                        ' A reference that resolves the term is swapped to the front of the
                        ' returned list; for example, a match at index 2 trades places with index
                        ' 0.
                        If (i > 0) Then
                            Dim asserTemp As AssemblyReference = r(0)
                            r(0) = r(i)
                            r(i) = asserTemp
                        End If
                        Return True
                    End If
                    i += 1
                Next
                Return False

            Catch ex As Exception
                HandleException(ex)
                Return False
            End Try
        End Get
    End Property

    Private Function ResolveType(ByVal t As System.Type, ByVal term As Term, ByVal identifier As String) As Boolean
        Dim et As New ExternalType(t)
        Return et.ResolveTerm(term, identifier)
    End Function


    Public Function DefinitionForType(typeName As String) As IIdentifierDefinition
        Try
            Dim t As System.Type = Nothing
            For Each reference As AssemblyReference In Contents
                ' A lookup that throws is ignored, so one failing reference does not stop the
                ' search; the first assembly that defines typeName wins, otherwise Nothing is
                ' returned.
                If (t Is Nothing) Then
                    Try
                        t = reference.ExternalAssembly.Assembly.GetType(typeName)
                        If Not t Is Nothing Then
                            Return New ExternalType(t)
                        End If
                    Catch ex As Exception

                    End Try
                End If
            Next
            Return Nothing
        Catch ex As Exception
            HandleException(ex)
            Return Nothing
        End Try
    End Function


End Class 'AssemblyReferenceCollection
