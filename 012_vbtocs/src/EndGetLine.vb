''' <summary>
''' End Get: closes the get block.
''' </summary>
Public Class EndGetLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndGetLine() As Boolean
        Return True
    End Function

    Public Overrides Function IsEndRoutineLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("END", "GET")
        End Get
    End Property

    ''' <summary>
    ''' A Get that stands in a returnValue variable for the property name returns it at the end.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim s As String = MyBase.ToTargetLanguage(qualifier)
        If StartingLine IsNot Nothing AndAlso StartingLine.IsPropertyGetLine Then
            Dim gl As PropertyGetLine = CType(StartingLine, PropertyGetLine)
            If gl.GenerateReturnVariable AndAlso gl.GenerationNecessary Then
                Dim last As LogicalLine = PreviousSigificantLine()
                If last Is Nothing OrElse Not (last.IsReturnLine OrElse last.IsExitRoutineLine) Then s = "return returnValue;" & vbCrLf & s
            End If
        End If
        Return s
    End Function

End Class
