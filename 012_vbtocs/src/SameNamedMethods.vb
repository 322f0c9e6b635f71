''' <summary>
''' The name tokens of the methods that share one name (overloads), e.g. every constructor of a
''' class under "New".
''' </summary>
Public Class SameNamedMethods
    Inherits VBConverterObject

    Public Name As String
    Private m_Contents As New ArrayList

    Public Sub New(ByVal name As String)
        MyBase.New()
        Me.Name = name
    End Sub

    Public ReadOnly Property Contents() As ArrayList
        Get
            Return m_Contents
        End Get
    End Property

    Public Sub Add(ByVal methodName As Token)
        If methodName Is Nothing OrElse m_Contents.Contains(methodName) Then Return
        m_Contents.Add(methodName)
    End Sub

    Public Function ContentsCount() As Integer
        Return m_Contents.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As Token
        Get
            Return CType(m_Contents(i), Token)
        End Get
    End Property

End Class
