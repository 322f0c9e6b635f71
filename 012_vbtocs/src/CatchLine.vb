''' <summary>
''' Catch [ex As T] [When condition]: "catch (T ex)".
''' </summary>
Public Class CatchLine
    Inherits TryBlockLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        If f IsNot Nothing Then f.CatchLines.Add(Me)
    End Sub

    Public Overrides Function IsCatchLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("CATCH")
        End Get
    End Property

    ''' <summary>
    ''' "catch", "catch (T ex)" and, with When, "catch (T ex) when (condition)".
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim s As String = "}" & vbCrLf & "catch"
        Dim nameIndex As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim whenIndex As Integer = IndexOfWord("WHEN", 0)
        If nameIndex <> -1 AndAlso nameIndex <> whenIndex Then
            Dim asIndex As Integer = IndexOfWord("AS", nameIndex)
            Dim typeEnd As Integer = LastLogicalTokenIndex()
            If whenIndex <> -1 Then typeEnd = whenIndex - 1
            Dim exceptionType As String = "System.Exception"
            If asIndex <> -1 AndAlso asIndex < typeEnd Then exceptionType = TokensToTargetLanguage(asIndex + 1, typeEnd)
            s &= " (" & exceptionType & " " & Token(nameIndex).ToTargetLanguage("") & ")"
        End If
        If whenIndex <> -1 Then s &= " when (" & TokensToTargetLanguage(whenIndex + 1, LastLogicalTokenIndex()) & ")"
        Return s
    End Function

    ''' <summary>
    ''' What the Catch's variable stands for in its block when it is named name: the exception type
    ''' it is declared with (Exception without As); Nothing for another name.
    ''' </summary>
    Public Function VariableType(ByVal name As String) As IIdentifierDefinition
        Dim nameIndex As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If nameIndex = -1 OrElse String.Compare(Token(nameIndex).Value, name, True) <> 0 Then Return Nothing
        Dim asIndex As Integer = IndexOfWord("AS", nameIndex)
        Dim t As IdentifierReferenceToken = If(asIndex = -1, Nothing, TryCast(Token(NextLogicalTokenIndex(asIndex)), IdentifierReferenceToken))
        If t Is Nothing Then Return ExternalType.InstanceFor(GetType(Exception))
        If t.Definition Is Nothing Then t.ResolveIdentifier(True)
        Return t.Definition
    End Function

End Class
