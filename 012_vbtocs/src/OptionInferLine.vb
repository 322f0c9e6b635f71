''' <summary>
''' Option Infer On/Off: sets whether the file infers the types of local variables.
''' </summary>
Public Class OptionInferLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("OPTION", "INFER")
        End Get
    End Property

    ''' <summary>
    ''' The file infers local types unless the option is Off.
    ''' </summary>
    Protected Overrides Function Parse() As Boolean
        If File IsNot Nothing Then File.OptionInfer = Not IsOff()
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
