''' <summary>
''' Throw [exception]: "throw [exception];".
''' </summary>
Public Class ThrowLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsThrowLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("THROW")
        End Get
    End Property

    ''' <summary>
    ''' Throw leaves the Case block, so it is accepted as the end of one in the C# switch.
    ''' </summary>
    Public Overrides Function IsValidCaseBlockTerminationLine() As Boolean
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        ' -1 means nothing follows Throw, the rethrow form used in a Catch: "Throw" gives
        ' "throw;".
        If i = -1 Then Return "throw;"
        ' Otherwise the rest of the line is the exception: "Throw ex" gives "throw ex;".
        Return "throw " & TokensToTargetLanguage(i, LastLogicalTokenIndex()) & ";"
    End Function

End Class
