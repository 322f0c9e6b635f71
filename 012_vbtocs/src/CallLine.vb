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
    ''' A MsgBox call needs System.Windows.Forms, which the file's using lines must know before
    ''' any line is written.
    ''' </summary>
    Protected Overrides Function Parse() As Boolean
        If File IsNot Nothing AndAlso ApplicationSettings.ConvertMsgBoxFunction AndAlso WordAt(FirstStatementTokenIndex()) = "MSGBOX" Then
            If New MsgBoxFunction().Match(Tokens, FirstStatementTokenIndex()) Then
                File.HasMsgBoxCalls = True
                File.NeedsWindowsForms = True
            End If
        End If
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
            ' ".Method()" inside a With block.
            If w = "." Then Return True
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
        ' MsgBox(text) becomes MessageBox.Show(text).
        If ApplicationSettings.ConvertMsgBoxFunction Then
            Dim mb As New MsgBoxFunction
            If mb.Match(Tokens, first) AndAlso mb.EndPos = last Then Return mb.ToTargetLanguage("") & ";"
        End If
        ' The end of the callee: a dotted name, member accesses and indexed parts.
        Dim i As Integer = first
        Dim calleeEnd As Integer = first
        While i <> -1
            Dim t As Token = Token(i)
            If t.IsLeftParenToken Then
                Dim rp As RightParenToken = CType(t, LeftParenToken).MatchingRightParenToken
                ' "F(Sub(x)": the call goes on after a multi-line lambda, closed by its "End Sub)".
                If rp Is Nothing AndAlso OpensMultiLineLambda() Then Return TokensToTargetLanguage(first, last) & ";"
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
            ' "F" or "obj.M" alone: the call needs its empty argument list (a name resolved to a
            ' method may bring it already).
            If Token(calleeEnd).IsRightParenToken OrElse callee.EndsWith(")") Then Return callee & ";"
            Return callee & "();"
        End If
        ' "F x, y": the arguments follow without parentheses.
        If callee.EndsWith("()") Then callee = callee.Substring(0, callee.Length - 2)
        Return callee & "(" & TokensToTargetLanguage(NextLogicalTokenIndex(calleeEnd), last) & ");"
    End Function

End Class
