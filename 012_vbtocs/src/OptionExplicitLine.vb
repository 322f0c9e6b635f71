''' <summary>
''' Option Explicit On/Off; the file remembers it to report Option Explicit Off.
''' </summary>
Public Class OptionExplicitLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("OPTION", "EXPLICIT")
        End Get
    End Property

    Public Overrides Function IsOptionExplicitLine() As Boolean
        Return True
    End Function

    Protected Overrides Function Parse() As Boolean
        If File IsNot Nothing Then File.OptionExplicitLine = Me
        Return True
    End Function
    ''' <summary>
    ''' "Option X Off" turns the option off; "Option X" and "Option X On" turn it on.
    ''' </summary>
    Public Function IsOff() As Boolean
        Return WordAt(LastLogicalTokenIndex()) = "OFF"
    End Function

    ''' <summary>
    ''' C# has no such option; nothing is written.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
