''' <summary>
''' On Error Resume Next.
''' </summary>
Public Class OnErrorResumeNextLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsOnErrorResumeNextLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("ON", "ERROR", "RESUME")
        End Get
    End Property

    Public Overrides ReadOnly Property IsSignificant() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The calls and assignments after it are each wrapped in try { } catch { }. Like every On
        ' Error statement it resets the Err object.
        Dim s As String = "// On Error Resume Next: each following statement ignores its errors"
        If RoutineUsesErr() Then s &= vbCrLf & "Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();"
        Return s
    End Function

End Class
