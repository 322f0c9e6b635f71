''' <summary>
''' Indexes namespace declarations by upper-cased dotted name, with each key mapping to a
''' NamespaceLineCollection of the NamespaceLines added under that name. NamespaceLine.Parse
''' registers each declaration under its parent-qualified name. When a declaration is added, its
''' name may be rewritten to the casing of an earlier declaration of the same namespace or, failing
''' that, of a longer namespace that begins with it. Contains and Item upper-case their keys, so
''' lookups ignore case, and ResolveTerm binds a term to the first non-null declaration in its
''' bucket.
''' </summary>
Public NotInheritable Class NamespaceIndexedCollection
    Inherits VBConverterIndexedObjectCollection

    Public Overloads Sub Add(ByVal nameSpaceName As String)
        Try
            ' The entry is only added when the name is absent, so repeated calls with the same
            ' name in any casing leave the entry as it is.
            If Not Me.Contains(nameSpaceName) Then Me.Add(nameSpaceName, Nothing)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Overloads Sub Add(ByVal nameSpaceName As String, ByVal nameSpaceLine As NamespaceLine)
        Try
            If nameSpaceName Is Nothing Then Return

            If Not Me.Contains(nameSpaceName) Then
                ' For the first declaration of a name, an empty bucket is created under the
                ' upper-cased key.
                MyBase.Add(nameSpaceName.ToUpper, New NamespaceLineCollection)
            End If

            Dim nameSpaces As NamespaceLineCollection = Me.Item(nameSpaceName)
            Dim foundNamespaceName As Boolean = False

            'Insure the casing is the same for any new namspaces same as the other ones
            For Each ns As NamespaceLine In nameSpaces.Contents
                ' Copies the casing of the first earlier declaration whose text differs, so a new
                ' 'system.web' becomes 'System.Web' if that was seen first. If every earlier
                ' declaration already matches exactly, the flag stays False and the prefix search
                ' below still runs.
                If Not ns Is Nothing AndAlso ns.Name.Value <> nameSpaceLine.Name.Value Then
                    nameSpaceLine.Name.Value = ns.Name.Value
                    foundNamespaceName = True
                    Exit For
                End If
            Next

            'If we encountered Namespace Integration.ForFusion then there is an implied namespace Integration.  See if a full blown version is there.
            '  If a full blown version of Integration is there (namespace Integration ... ), then 
            '  make sure the casing names are the same if it is found.  We want this for the namespaces as well
            If foundNamespaceName = False AndAlso Not nameSpaceLine Is Nothing Then
                For Each nsString As String In nameSpaceLine.Project.Namespaces.Contents.Keys
                    ' Like with '.*' matches keys of longer namespaces under this name; for the
                    ' name 'Integration' it matches the key 'INTEGRATION.FORFUSION'. The stored
                    ' keys are upper-case, so the pattern is upper-cased too.
                    If nsString Like nameSpaceName.ToUpper & ".*" Then
                        Dim nss As NamespaceLineCollection = nameSpaceLine.Project.Namespaces.Item(nsString)
                        For Each ns As NamespaceLine In nss.Contents
                            ' Takes as many leading characters of the longer name as the new name
                            ' has, so 'integration' against 'Integration.ForFusion' gives
                            ' 'Integration'. The jump stops the search at the first change.
                            If nameSpaceLine.Name.Value <> Left(ns.Name.Value, nameSpaceLine.Name.Value.Length) Then
                                nameSpaceLine.Name.Value = Left(ns.Name.Value, nameSpaceLine.Name.Value.Length)
                                GoTo addNamespaceLine
                            End If
                        Next
                    End If
                Next
            End If

addNamespaceLine:
            ' Both the normal path and the jump reach this line and append the declaration, so one
            ' name can hold several declarations.
            nameSpaces.Add(nameSpaceLine)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Function ResolveTerm(ByVal term As Term) As Boolean
        Try
            Dim s As String = term.Identifier.ToUpper
            If Not Me.Contains(s) Then Return False
            Dim ns As NamespaceLineCollection = Me.Item(s)
            If ns.ContentsCount = 0 Then Return False
            ' Null entries in the bucket are skipped. The first real declaration's name token
            ' becomes the term's definition.
            For Each n As NamespaceLine In ns.Contents
                If Not n Is Nothing Then
                    term.Definition = n.Name
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Keys are stored upper-cased, so the lookup key is upper-cased first. A null key yields False
    ''' without reaching the base collection.
    ''' </summary>
    Default Public Overrides ReadOnly Property Contains(ByVal key As String) As Boolean
        Get
            Try
                If key Is Nothing Then Return False
                Return MyBase.Contains(key.ToUpper)
            Catch ex As Exception
                HandleException(ex)
                Return False
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Uses the same upper-casing as Contains. A null key or a failing lookup yields Nothing.
    ''' </summary>
    Public Overrides ReadOnly Property Item(ByVal key As String) As Object
        Get
            Try
                If key Is Nothing Then Return Nothing
                Return MyBase.Item(key.ToUpper)
            Catch ex As Exception
                HandleException(ex)
                Return Nothing
            End Try
        End Get
    End Property

End Class
