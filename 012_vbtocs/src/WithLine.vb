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
