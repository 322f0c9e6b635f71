' Keyed collection backed by a Hashtable that is created on first access through Contents. Add
' skips Nothing items and, as Hashtable.Add does, throws on a duplicate key. The collection
' overload copies each entry of another collection under that same rule. Keys returns a new
' ArrayList copy, so callers can add entries while enumerating it.
Imports System
Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports Microsoft.CSharp
Imports System.Collections

Public Class VBConverterIndexedObjectCollection
Inherits VBConverterObject

    Private m_Contents As Hashtable
    Public Property Contents() As Hashtable
        Get
            ' Because of this lazy creation, reading Contents never yields Nothing, even after the
            ' setter was given Nothing.
            If IsNothing(m_Contents) Then
                m_Contents = New Hashtable
            End If
            Return m_Contents
        End Get
        Set(ByVal Value As Hashtable)
            m_Contents = Value
        End Set
    End Property

    Public Sub New()
    End Sub

    Public Overrides Function ToString() As String
        ' Reports only the count, e.g. "Collection With 3 Objects".
        Return "Collection With " & ContentsCount & " Objects"
    End Function

    Public Sub Add(ByVal key As String, ByVal item As Object)
        If IsNothing(item) = False Then
            Contents.Add(key, item)
        End If
    End Sub

    Public Sub Add(ByVal collection As VBConverterIndexedObjectCollection)
        Dim key As String
        If IsNothing(collection) = False Then
            Dim ienum As IEnumerator
            ienum = collection.Keys.GetEnumerator
            Do While ienum.MoveNext
                key = CType(ienum.Current, String)
                Add(key, collection.Item(key))
            Loop
        End If
    End Sub

    Public Overridable ReadOnly Property Contains(ByVal key As String) As Boolean
        Get
            If Contents.Contains(key) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public Overridable ReadOnly Property Item(ByVal key As String) As Object
        Get
            ' A missing key gives Nothing from the Hashtable rather than an exception.
            Return Contents.Item(key)
        End Get
    End Property

    Public ReadOnly Property Keys() As ArrayList
        Get
            Return New ArrayList(Contents.Keys)
        End Get
    End Property

    Public ReadOnly Property ContentsCount() As Integer
        Get
            Return Contents.Count
        End Get
    End Property

End Class
