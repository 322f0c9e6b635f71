''' <summary>
''' The identifiers defined in a scope (a block or a project), keyed by name without regard to
''' case. One name may have several definitions (overloads); the first one added answers a
''' lookup.
''' </summary>
Public Class IdentifierIndexedCollection
    Inherits VBConverterObject

    Private m_Contents As Hashtable

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Upper-cased name to the ArrayList of defining tokens with that name.
    ''' </summary>
    Public Property Contents() As Hashtable
        Get
            If m_Contents Is Nothing Then m_Contents = New Hashtable
            Return m_Contents
        End Get
        Set(ByVal Value As Hashtable)
            m_Contents = Value
        End Set
    End Property

    Private Shared Function KeyFor(ByVal name As String) As String
        If name Is Nothing Then Return ""
        name = name.Trim()
        ' [Name] escapes a keyword; it is the same identifier.
        If name.StartsWith("[") AndAlso name.EndsWith("]") AndAlso name.Length > 1 Then name = name.Substring(1, name.Length - 2)
        Return name.ToUpper()
    End Function

    Public Sub Add(ByVal identifier As IdentifierToken)
        If identifier Is Nothing OrElse identifier.Value Is Nothing Then Return
        Dim key As String = KeyFor(identifier.Value)
        Dim defs As ArrayList = CType(Contents(key), ArrayList)
        If defs Is Nothing Then
            defs = New ArrayList
            Contents.Add(key, defs)
        End If
        If Not defs.Contains(identifier) Then defs.Add(identifier)
    End Sub

    Public Function ContainsIdentifier(ByVal name As String) As Boolean
        Return Contents.ContainsKey(KeyFor(name))
    End Function

    ''' <summary>
    ''' Every definition with this name; an empty list when there is none.
    ''' </summary>
    Public Function DefinitionsNamed(ByVal name As String) As ArrayList
        Dim defs As ArrayList = CType(Contents(KeyFor(name)), ArrayList)
        If defs Is Nothing Then Return New ArrayList
        Return defs
    End Function

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    ''' <summary>
    ''' Resolves term when its identifier (or identifier, when given) is defined here: the
    ''' term's Definition becomes the first definition of that name.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal term As Term, Optional ByVal identifier As String = "") As Boolean
        Get
            Try
                If term Is Nothing Then Return False
                Dim name As String = identifier
                If name Is Nothing OrElse name = "" Then name = term.Identifier
                Dim defs As ArrayList = CType(Contents(KeyFor(name)), ArrayList)
                If defs Is Nothing OrElse defs.Count = 0 Then Return False
                term.Definition = CType(defs(0), IIdentifierDefinition)
                Return True
            Catch ex As Exception
                HandleException(ex)
                Return False
            End Try
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal name As String) As Boolean
        Get
            Return ContainsIdentifier(name)
        End Get
    End Property

End Class
