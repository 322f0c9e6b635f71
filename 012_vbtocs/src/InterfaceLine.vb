''' <summary>
''' Interface declaration: "[modifiers] interface Name". Its members are written without bodies
''' or modifiers.
''' </summary>
Public Class InterfaceLine
    Inherits TypeLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        ' The file keeps every interface declared in it; a line with no file is not recorded.
        If f IsNot Nothing Then f.InterfaceLines.Add(Me)
    End Sub

    Public Overrides Function IsInterfaceLine() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            ' The keyword TypeLine looks for to identify this kind of declaration.
            Return GetType(InterfaceToken)
        End Get
    End Property

    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        ' The declared name is rewrapped as an InterfaceNameToken.
        Return New InterfaceNameToken(t)
    End Function

    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        Return New ModifierTokenCollection(tokens, startIndex, endIndex)
    End Function

    Protected Overrides ReadOnly Property TypeKeyword() As String
        Get
            Return "Interface"
        End Get
    End Property

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches when the first word after any modifiers is Interface, e.g. "Public Interface
            ' IFoo".
            Return u.KeywordAfterModifiers() = "INTERFACE"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' TypeLine's own output comes first, then the header written with the C# keyword
        ' "interface".
        Return MyBase.ToTargetLanguage(qualifier) & TypeHeaderToTargetLanguage("interface")
    End Function

End Class
