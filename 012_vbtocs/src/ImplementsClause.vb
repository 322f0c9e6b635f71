''' <summary>
''' One entry of an Implements list, "IFoo.Bar" or "IList(Of T)": its interface reference tokens.
''' </summary>
Public Class ImplementsClause
    Inherits TokenCollection

    ' The line's own tokens the clause was made from.
    Private m_SourceTokens As New ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Each identifier among tokens startIndex..endIndex becomes an InterfaceReferenceToken;
    ''' other tokens (generic parentheses, Of) are kept as they are.
    ''' </summary>
    Public Sub New(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        Me.New()
        For i As Integer = startIndex To endIndex
            Dim t As Token = tokens.Token(i)
            If Not IsLogical(t) Then Continue For
            m_SourceTokens.Add(t)
            If TypeOf t Is InterfaceReferenceToken Then
                Add(t)
            ElseIf t.IsIdentifierReferenceToken() Then
                Add(New InterfaceReferenceToken(t))
            Else
                Add(t)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The i-th interface reference of the clause.
    ''' </summary>
    Default Public Shadows ReadOnly Property Item(ByVal i As Integer) As InterfaceReferenceToken
        Get
            Dim n As Integer = 0
            For Each t As Token In Contents
                If TypeOf t Is InterfaceReferenceToken Then
                    If n = i Then Return CType(t, InterfaceReferenceToken)
                    n += 1
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The implementing member is not a use of a variable with that name.
    ''' </summary>
    Public Sub RemoveFromIdentifierReferenceTokens()
        For Each t As Token In m_SourceTokens
            If t.IsIdentifierReferenceToken() Then t.RemoveFromIdentifierReferenceTokens()
        Next
    End Sub

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return GenericTypeTokenCollection.GenericTokensToTargetLanguage(Contents).Trim()
    End Function

End Class
