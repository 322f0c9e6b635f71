''' <summary>
''' The C# compiler errors reported for one file.
''' </summary>
Public Class CompilerErrorCollection
    Inherits VBConverterObject

    Private m_Contents As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property Contents() As ArrayList
        Get
            ' The list is made on first read, so Add, Clear and ContentsCount never meet Nothing,
            ' even after the setter stored Nothing.
            If m_Contents Is Nothing Then m_Contents = New ArrayList
            Return m_Contents
        End Get
        Set(ByVal Value As ArrayList)
            m_Contents = Value
        End Set
    End Property

    Public Sub Add(ByVal ce As Object)
        ' Nothing is dropped, so ContentsCount counts only real errors.
        If ce Is Nothing Then Return
        Contents.Add(ce)
    End Sub

    Public Sub Clear()
        Contents.Clear()
    End Sub

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As Object
        Get
            ' An index outside 0 to ContentsCount - 1 raises the ArrayList's out-of-range
            ' exception.
            Return Contents(i)
        End Get
    End Property

End Class
