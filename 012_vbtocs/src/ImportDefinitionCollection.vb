''' <summary>
''' The Imports of one file, in source order.
''' </summary>
Public Class ImportDefinitionCollection
    Inherits VBConverterObject

    ''' <summary>
    ''' Created on first use by Contents.
    ''' </summary>
    Private m_Contents As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property Contents() As ArrayList
        Get
            If m_Contents Is Nothing Then m_Contents = New ArrayList
            Return m_Contents
        End Get
        Set(ByVal Value As ArrayList)
            m_Contents = Value
        End Set
    End Property

    ''' <summary>
    ''' Duplicate keys are not checked here, so the same import can be stored twice.
    ''' </summary>
    Public Sub Add(ByVal d As ImportDefinition)
        If d Is Nothing Then Return
        Contents.Add(d)
    End Sub

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    ''' <summary>
    ''' Keys compare without regard to case, as VB names do.
    ''' </summary>
    Public Function ContainsKey(ByVal key As String) As Boolean
        Return Item(key) IsNot Nothing
    End Function

    Default Public ReadOnly Property Item(ByVal key As String) As ImportDefinition
        Get
            For Each d As ImportDefinition In Contents
                ' Passing True to String.Compare ignores case, so "system.io" finds "System.IO";
                ' the first match in source order wins.
                If String.Compare(d.Key, key, True) = 0 Then Return d
            Next
            ' ContainsKey depends on this Nothing to report a missing key.
            Return Nothing
        End Get
    End Property

End Class
