''' <summary>
''' A statement that calls a method ("Call F(x)", "F(x)", "obj.M", "F x, y"): "F(x);". C# needs
''' the argument parentheses VB lets a call leave out.
''' </summary>
Public Class CallLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsCallLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' "Call ..." or a statement starting with a name, Me, MyBase or MyClass.
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Dim i As Integer = u.FirstStatementTokenIndex()
            If i = -1 Then Return False
            Dim w As String = u.WordAt(i)
            If w = "CALL" OrElse w = "ME" OrElse w = "MYBASE" OrElse w = "MYCLASS" Then Return True
            Dim t As Token = u.Token(i)
            ' "CType(x, T).M()" and the like call a member of a converted value.
            If t.IsConversionFunctionToken OrElse w = "CTYPE" OrElse w = "DIRECTCAST" OrElse w = "TRYCAST" Then Return True
            Return t.IsIdentifierToken OrElse t.IsIdentifierReferenceToken OrElse t.IsTypeNameToken
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim first As Integer = FirstStatementTokenIndex()
        If WordAt(first) = "CALL" Then first = NextLogicalTokenIndex(first)
        If first = -1 Then Return ""
        Dim last As Integer = LastLogicalTokenIndex()
        ' The end of the callee: a dotted name, member accesses and indexed parts.
        Dim i As Integer = first
        Dim calleeEnd As Integer = first
        While i <> -1
            Dim t As Token = Token(i)
            If t.IsLeftParenToken Then
                Dim rp As RightParenToken = CType(t, LeftParenToken).MatchingRightParenToken
                If rp Is Nothing Then Exit While
                calleeEnd = rp.LogicalLineIndex
                i = NextLogicalTokenIndex(calleeEnd)
                If i <> -1 AndAlso Token(i).Value <> "." AndAlso Not Token(i).IsLeftParenToken Then Exit While
                Continue While
            End If
            If t.Value = "." OrElse t.Value = "!" Then
                calleeEnd = i
                i = NextLogicalTokenIndex(i)
                Continue While
            End If
            If i <> first AndAlso Token(calleeEnd).Value <> "." AndAlso Token(calleeEnd).Value <> "!" Then Exit While
            calleeEnd = i
            i = NextLogicalTokenIndex(i)
        End While
        Dim callee As String = TokensToTargetLanguage(first, calleeEnd)
        If calleeEnd >= last Then
            ' "F" or "obj.M" alone: the call needs its empty argument list.
            If Token(calleeEnd).IsRightParenToken Then Return callee & ";"
            Return callee & "();"
        End If
        ' "F x, y": the arguments follow without parentheses.
        Return callee & "(" & TokensToTargetLanguage(NextLogicalTokenIndex(calleeEnd), last) & ");"
    End Function

End Class
