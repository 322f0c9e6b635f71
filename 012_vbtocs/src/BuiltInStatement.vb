''' <summary>
''' Base of the VB built-in calls that convert to a C# statement of their own (MsgBox ...). Match
''' looks for the call at StartPos of a token collection; ParseExpression reads its arguments and
''' ParseEndingPos the index of its last token.
''' </summary>
Public MustInherit Class BuiltInStatement
    Inherits VBConverterObject

    Public AllTokens As TokenCollection
    Public StartPos As Integer
    Public EndPos As Integer = -1
    Private m_Arguments As ArgumentCollection

    Protected Sub New()
        MyBase.New()
    End Sub

    Public MustOverride Function Match(ByVal tc As TokenCollection, ByVal startPos As Integer) As Boolean

    Public Function FirstToken() As Token
        Return AllTokens.Token(StartPos)
    End Function

    ''' <summary>
    ''' True when the token at StartPos is the name, in any case.
    ''' </summary>
    Public Function IsStatementNamed(ByVal name As String) As Boolean
        Dim t As Token = FirstToken()
        Return t IsNot Nothing AndAlso t.Value IsNot Nothing AndAlso t.Value.ToUpper = name.ToUpper
    End Function

    ''' <summary>
    ''' The index of the next logical token after index, or -1.
    ''' </summary>
    Private Function NextIndex(ByVal index As Integer) As Integer
        For i As Integer = index + 1 To AllTokens.ContentsCount - 1
            If TokenCollection.IsLogical(AllTokens.Token(i)) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The token range of the arguments: inside the parentheses after the name ("MsgBox(x)"), or
    ''' up to the last logical token when they follow without them ("MsgBox x").
    ''' </summary>
    Private Sub ArgumentRange(ByRef startIndex As Integer, ByRef endIndex As Integer, ByRef lastIndex As Integer)
        Dim i As Integer = NextIndex(StartPos)
        startIndex = -1
        endIndex = -1
        lastIndex = StartPos
        If i = -1 Then Return
        Dim t As Token = AllTokens.Token(i)
        If t.IsLeftParenToken Then
            Dim rp As RightParenToken = CType(t, LeftParenToken).MatchingRightParenToken
            If rp Is Nothing Then Return
            startIndex = i + 1
            endIndex = rp.LogicalLineIndex - 1
            lastIndex = rp.LogicalLineIndex
            Return
        End If
        Dim last As Token = AllTokens.LastLogicalToken()
        startIndex = i
        endIndex = last.LogicalLineIndex
        lastIndex = endIndex
    End Sub

    Public Function NbrCallingArguments() As Integer
        Dim s, e, l As Integer
        ArgumentRange(s, e, l)
        If s = -1 OrElse e < s Then Return 0
        Return New ArgumentCollection(AllTokens, s, e).ContentsCount()
    End Function

    ''' <summary>
    ''' Reads the arguments of the call.
    ''' </summary>
    Public Sub ParseExpression()
        Dim s, e, l As Integer
        ArgumentRange(s, e, l)
        If s = -1 OrElse e < s Then
            m_Arguments = New ArgumentCollection
        Else
            m_Arguments = New ArgumentCollection(AllTokens, s, e)
        End If
    End Sub

    ''' <summary>
    ''' Sets EndPos to the index of the call's last token.
    ''' </summary>
    Public Sub ParseEndingPos()
        Dim s, e, l As Integer
        ArgumentRange(s, e, l)
        EndPos = l
    End Sub

    Public Function CallingArgument(ByVal index As Integer) As CallingArgumentTokenCollection
        If m_Arguments Is Nothing Then ParseExpression()
        If index < 0 OrElse index >= m_Arguments.ContentsCount Then Return Nothing
        Return CType(m_Arguments.Contents(index), CallingArgumentTokenCollection)
    End Function

End Class
