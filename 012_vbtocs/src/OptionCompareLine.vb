''' <summary>
''' Option Compare Binary/Text; C# compares strings as Binary.
''' </summary>
Public Class OptionCompareLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("OPTION", "COMPARE")
        End Get
    End Property

    ''' <summary>
    ''' Option Compare Text makes string comparisons ignore case.
    ''' </summary>
    Public Function IsText() As Boolean
        Return WordAt(LastLogicalTokenIndex()) = "TEXT"
    End Function

    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
