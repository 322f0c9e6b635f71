''' <summary>
''' Function declaration: "[modifiers] ReturnType Name(arguments)". When the body assigns the
''' function's name, a returnValue variable stands in for it.
''' </summary>
Public Class FunctionLine
    Inherits FunctionOrSubLine

    Public GenerateReturnVariable As Boolean
    Public GenerationNecessary As Boolean

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsFunctionLine() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            Return GetType(FunctionToken)
        End Get
    End Property

    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        Return New FunctionNameToken(t)
    End Function

    ''' <summary>
    ''' Without an As clause a function returns Object.
    ''' </summary>
    Protected Overrides Function ReturnTypeRequired() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.KeywordAfterModifiers() = "FUNCTION"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsMultiLineLambda Then Return "delegate(" & ArgumentsToTargetLanguage() & ")"
        Return HeaderToTargetLanguage(ReturnTypeString(), Name.ToTargetLanguage(""))
    End Function

    ''' <summary>
    ''' After the opening brace, the returnValue variable when the function assigns its own name.
    ''' </summary>
    Public Overrides Function ToTargetLanguageComplete() As String
        Dim s As String = MyBase.ToTargetLanguageComplete()
        If s <> "" AndAlso GenerateReturnVariable AndAlso GenerationNecessary AndAlso Not IsBodyless() Then
            Dim rt As String = ReturnTypeString()
            s &= vbCrLf & rt & " returnValue = " & DefaultValueForType(rt, Nothing, Type) & ";"
        End If
        Return s
    End Function

End Class
