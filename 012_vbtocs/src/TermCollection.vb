''' <summary>
''' The terms of a dotted identifier in order, or the references (terms) that use a definition.
''' </summary>
Public Class TermCollection
    Inherits VBConverterObject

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

    Public Sub Add(ByVal t As Term)
        If t Is Nothing Then Return
        If Not Contents.Contains(t) Then Contents.Add(t)
    End Sub

    Public Sub Remove(ByVal t As Term)
        Contents.Remove(t)
    End Sub

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As Term
        Get
            If i < 0 OrElse i >= Contents.Count Then Return Nothing
            Return CType(Contents(i), Term)
        End Get
    End Property

    ''' <summary>
    ''' True when the name starts with the Global qualifier ("Global.System.IO").
    ''' </summary>
    Public Function IsGlobal() As Boolean
        If Contents.Count = 0 Then Return False
        Return String.Compare(Item(0).IdentifierText(), "Global", True) = 0
    End Function

    ''' <summary>
    ''' The modifiers of the most visible declaration among the lines holding these references
    ''' (Public over Protected over Friend over Private); Nothing when no such line has modifiers.
    ''' A class used by a public member must itself be public in C#.
    ''' </summary>
    Public Function HighestVisibility() As ModifierTokenCollection
        Dim best As ModifierTokenCollection = Nothing
        Dim bestRank As Integer = -1
        For Each t As Term In Contents
            Dim l As LogicalLine = t.LogicalLine
            If l Is Nothing Then Continue For
            Dim mods As ModifierTokenCollection = Nothing
            Try
                mods = l.Modifiers
            Catch ex As Exception
                mods = Nothing
            End Try
            If mods Is Nothing Then Continue For
            ' A Sub, Function, Property or Event declared without a visibility is Public in VB.
            If Not mods.IsVisibilitySpecified() AndAlso (l.IsRoutineLineAbstract() OrElse l.IsPropertyLine() OrElse l.IsEventLine()) Then
                mods = New ModifierTokenCollection
                mods.ForcePublic()
            End If
            Dim rank As Integer = 0
            If mods.IsPublic() Then
                rank = 3
            ElseIf mods.IsProtected() Then
                rank = 2
            ElseIf mods.IsFriend() Then
                rank = 1
            End If
            If rank > bestRank Then
                best = mods
                bestRank = rank
            End If
        Next
        Return best
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim parts As New List(Of String)
        For Each t As Term In Contents
            parts.Add(t.ToTargetLanguage(True))
        Next
        Return String.Join(".", parts.ToArray())
    End Function

End Class
