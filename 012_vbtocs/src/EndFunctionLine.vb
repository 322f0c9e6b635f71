''' <summary>
''' End Function: closes the method body.
''' </summary>
Public Class EndFunctionLine
    Inherits EndRoutineLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndFunctionLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("END", "FUNCTION")
        End Get
    End Property

    ''' <summary>
    ''' A function that stands in a returnValue variable for its name returns it at the end.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim s As String = MyBase.ToTargetLanguage(qualifier)
        If StartingLine IsNot Nothing AndAlso StartingLine.IsFunctionLine Then
            Dim fl As FunctionLine = CType(StartingLine, FunctionLine)
            If fl.GenerateReturnVariable AndAlso fl.GenerationNecessary Then
                Dim last As LogicalLine = PreviousSigificantLine()
                If last Is Nothing OrElse Not (last.IsReturnLine OrElse last.IsExitRoutineLine) Then s = "return returnValue;" & vbCrLf & s
            End If
        End If
        Return s
    End Function

End Class
