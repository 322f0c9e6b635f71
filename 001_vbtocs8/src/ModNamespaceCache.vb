Public Module ModNamespaceCache
    Dim m_NamespaceCache As New Hashtable
    Public NamespaceCacheMatches As Integer = 0
    Public NamespaceCacheNonMatches As Integer = 0

    Public Sub AddToNamespaceCache(namespaceName As String)
        ' Like treats "." literally, so a prefix must be followed by a dot.
        If namespaceName = "System" OrElse namespaceName = "Microsoft" OrElse namespaceName Like "System.*" OrElse namespaceName Like "Microsoft.*" Then
            ' only cache those strings that we can results for (ones that begin w/ System), otherwise the code below
            ' can mistake "SystemSomething" for something in the System namespace
            If m_NamespaceCache.ContainsKey(namespaceName.ToUpper()) = False Then
                ' The first casing added wins; later spellings differing only in case are ignored.
                m_NamespaceCache.Add(namespaceName.ToUpper(), namespaceName)
            End If
        End If
    End Sub

    Public Function NamespaceCacheContains(namespaceName As String) As Boolean
        Return m_NamespaceCache.ContainsKey(namespaceName.ToUpper)
    End Function

    Public Function NamespaceCacheValue(namespaceName As String) As String
        ' Check NamespaceCacheContains first: a missing key returns Nothing, and ToString then
        ' throws.
        Return m_NamespaceCache(namespaceName.ToUpper).ToString
    End Function

    Public Sub PrintNamespaceCacheStatistics()
    End Sub

End Module
