''' <summary>
''' With object: C# has no With; the ".member" references inside name the object.
''' </summary>
Public Class WithLine
    Inherits AggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsWithLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("WITH")
        End Get
    End Property

    ''' <summary>
    ''' The object the block's ".member" references stand for: the expression itself when it is a
    ''' plain (dotted) name, else the variable the block declares for it.
    ''' </summary>
    Public Function WithObjectName() As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If i <> -1 AndAlso i = LastLogicalTokenIndex() AndAlso (Token(i).IsIdentifierToken OrElse Token(i).IsIdentifierReferenceToken) Then Return Token(i).ToTargetLanguage("")
        Return "withObject" & LineNumber.ToString()
    End Function

    ''' <summary>
    ''' What the With object stands for, so that ".member" references resolve: the type after New,
    ''' or what the last name of the expression resolves to (a variable, a property, a method
    ''' whose result is the object). Nothing when it cannot be told.
    ''' </summary>
    Public Function WithObjectDefinition() As IIdentifierDefinition
        Try
            Dim first As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
            Dim last As Integer = LastLogicalTokenIndex()
            If first = -1 Then Return Nothing
            If Token(first).IsNewToken Then
                Dim tn As TypeToken = TryCast(Token(first).NextLogicalToken, TypeToken)
                If tn Is Nothing Then Return Nothing
                If tn.Definition Is Nothing Then tn.ResolveIdentifier(True)
                Return tn.Definition
            End If
            Dim depth As Integer = 0
            Dim lastName As IdentifierReferenceToken = Nothing
            Dim indexed As Boolean = False
            For i As Integer = first To last
                Dim t As Token = Token(i)
                If Not IsLogical(t) Then Continue For
                If t.IsLeftParenToken Then
                    If depth = 0 AndAlso lastName IsNot Nothing Then indexed = True
                    depth += 1
                ElseIf t.IsRightParenToken Then
                    depth -= 1
                ElseIf depth = 0 AndAlso t.IsIdentifierReferenceToken Then
                    lastName = CType(t, IdentifierReferenceToken)
                    indexed = False
                End If
            Next
            If lastName Is Nothing Then Return Nothing
            If lastName.Definition Is Nothing Then lastName.ResolveIdentifier(True)
            Dim def As IIdentifierDefinition = lastName.Definition
            If def Is Nothing Then Return Nothing
            If indexed AndAlso Not (def.IsMethod OrElse def.IsRoutineNameToken) Then Return Nothing
            Return def
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function IsPlainName() As Boolean
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Return i <> -1 AndAlso i = LastLogicalTokenIndex() AndAlso (Token(i).IsIdentifierToken OrElse Token(i).IsIdentifierReferenceToken)
    End Function

    ''' <summary>
    ''' A plain name needs no block; any other object is held in a variable inside a block.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            Return Not IsPlainName()
        End Get
    End Property

    Public Overrides Function ToTargetLanguageComplete() As String
        Dim s As String = MyBase.ToTargetLanguageComplete()
        If IsPlainName() OrElse s = "" Then Return s
        Return s & vbCrLf & "var " & WithObjectName() & " = " & TokensToTargetLanguage(NextLogicalTokenIndex(FirstStatementTokenIndex()), LastLogicalTokenIndex()) & ";"
    End Function

    ''' <summary>
    ''' With a plain name there is nothing to write.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            Return MyBase.ShouldConvertToTargetLanguage AndAlso Not IsPlainName()
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
