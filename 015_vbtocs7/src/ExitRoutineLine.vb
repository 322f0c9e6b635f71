''' <summary>
''' Base for Exit Sub, Function and Property, emitting a plain return and deciding whether the exit
''' is written at all.
''' </summary>
Public MustInherit Class ExitRoutineLine
    Inherits ExitAggregrateLine


    Protected Sub New()
    End Sub

    Protected Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        Return
    End Sub
    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        Return "return;"
    End Function
    Public Overrides Function IsExitRoutineLine() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Skipped after another exit or a return, since it could not be reached. When a label follows,
    ''' the walk goes through a chain of inlinable error handlers: past each handler's end, an Exit
    ''' leading to another label continues the walk, the routine's end drops this exit, and any
    ''' other line keeps it. Exceptions are reported and keep the line.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage As Boolean
        Get
            Try
                Dim pre As LogicalLine = PreviousLogicalLine
                If pre Is Nothing Then Return True

                If _
                    pre.IsExitRoutineLine OrElse
                    pre.IsReturnLine Then Return False

                Dim nextLine As LogicalLine = NextSigificantLine()

                If nextLine IsNot Nothing AndAlso nextLine.IsLabelLine Then
                    Dim l As LabelLine = CType(nextLine, LabelLine)
                    Do
                        If _
                            l.ErrorHandlerLineRange Is Nothing OrElse
                            Not l.ErrorHandlerLineRange.CanBeInlined OrElse l.ErrorHandlerLineRange.EndingLine Is Nothing Then Exit Do
                        Dim line2 As LogicalLine = l.ErrorHandlerLineRange.EndingLine.NextSigificantLine

                        If line2 Is Nothing Then Exit Do
                        If line2.IsEndRoutineLine Then Return False
                        If Not line2.IsExitRoutineLine Then Exit Do
                        line2 = line2.NextSigificantLine
                        If Not line2.IsLabelLine Then Exit Do
                        l = CType(line2, LabelLine)
                    Loop
                End If
                Return True
            Catch ex As Exception
                HandleException(ex)
                Return True
            End Try
        End Get
    End Property

End Class
