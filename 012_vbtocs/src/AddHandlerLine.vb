''' <summary>
''' AddHandler event, handler: "event += handler;".
''' </summary>
Public Class AddHandlerLine
    Inherits HandlerLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Wraps an undefined line, passing it unchanged to the HandlerLineAbstract constructor.
    ''' </summary>
    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    ''' <summary>
    ''' True when the undefined line begins with the word ADDHANDLER.
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("ADDHANDLER")
        End Get
    End Property

    ''' <summary>
    ''' The one override this class makes: the C# operator between event and handler, += for
    ''' hooking.
    ''' </summary>
    Protected Overrides ReadOnly Property TargetOperator() As String
        Get
            Return "+="
        End Get
    End Property

End Class
