''' <summary>
''' An ordered list of converter objects; base of AssemblyReferenceCollection.
''' </summary>
Public Class VBConverterObjectCollection
    Inherits VBConverterObject

    Private m_Contents As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property Contents() As ArrayList
        Get
            ' The list is created on first read, and again after Nothing is assigned, so no member
            ' here ever sees a missing list.
            If m_Contents Is Nothing Then m_Contents = New ArrayList
            Return m_Contents
        End Get
        Set(ByVal Value As ArrayList)
            m_Contents = Value
        End Set
    End Property

    Public Overridable Sub Add(ByVal o As VBConverterObject)
        ' Nothing is skipped silently; duplicates are kept.
        If o Is Nothing Then Return
        Contents.Add(o)
    End Sub

    Public Sub Remove(ByVal o As VBConverterObject)
        Contents.Remove(o)
    End Sub

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    Public ReadOnly Property Item(ByVal i As Integer) As VBConverterObject
        Get
            ' Throws for an index outside 0 to ContentsCount() - 1, or for an entry of another
            ' type in a replaced list.
            Return CType(Contents(i), VBConverterObject)
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return "Collection With " & ContentsCount() & " Objects"
    End Function

End Class
