''' <summary>
''' One fix of a target line: the text before and after, and how many candidate lines were used
''' and left. Kept in TargetLine.Fixes.
''' </summary>
Public Class CompilerErrorFix
    Inherits VBConverterObject

    Public CompilerError As CompilerError
    Public TextBefore As String = ""
    Public TextAfter As String = ""
    Public NbrUsedLines As Integer
    Public NbrAvailableLines As Integer

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Carries the fix onto its compiler error, whose row (written by CompilerError.Insert) holds
    ''' the before and after text, the line counts and the fix method.
    ''' </summary>
    Public Sub Update()
        If CompilerError IsNot Nothing Then CompilerError.UpdateFrom(Me)
    End Sub

End Class
