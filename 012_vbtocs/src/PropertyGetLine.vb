''' <summary>
''' The Get block of a property: "get". When the body assigns the property's name, a returnValue
''' variable stands in for it.
''' </summary>
Public Class PropertyGetLine
    Inherits AggregateLogicalLine

    ''' <summary>
    ''' Both flags must be True, and the base output non-empty, before ToTargetLanguageComplete adds
    ''' the returnValue declaration.
    ''' </summary>
    Public GenerateReturnVariable As Boolean
    Public GenerationNecessary As Boolean

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsPropertyGetLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' A Get keyword matches only when its parent line is a property, so a Get anywhere
            ' else is not taken as this line.
            If u.KeywordAfterModifiers() <> "GET" Then Return False
            Return u.Parent IsNot Nothing AndAlso u.Parent.IsPropertyLine
        End Get
    End Property

    Protected Overrides Function Parse() As Boolean
        Dim i As Integer = IndexAfterModifiers()
        ' The tokens from the first statement token up to just before the keyword are the
        ' modifiers; "Private Get" gives a collection holding "Private".
        If i > FirstStatementTokenIndex() Then Modifiers = New ModifierTokenCollection(Tokens, FirstStatementTokenIndex(), i - 1)
        ' Parsing fails only when no keyword follows the modifiers.
        Return i <> -1
    End Function

    Public Overrides Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        ' Only a routine-level Exit ends a Get block.
        Return l.IsExitRoutineLine
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim mods As String = ""
        If Modifiers IsNot Nothing Then mods = Modifiers.ToTargetLanguage("")
        If mods <> "" Then Return mods & " get"
        Return "get"
    End Function

    Public Overrides Function ToTargetLanguageComplete() As String
        Dim s As String = MyBase.ToTargetLanguageComplete()
        If s <> "" AndAlso GenerateReturnVariable AndAlso GenerationNecessary Then
            Dim pl As PropertyLine = ContainingPropertyLine()
            If pl IsNot Nothing Then
                Dim t As String = pl.TypeToTargetLanguage()
                ' The declaration uses the containing property's converted type and the default
                ' value DefaultValueForType gives for it, then ends with ";".
                s &= vbCrLf & t & " returnValue = " & DefaultValueForType(t, Nothing, pl.Type) & ";"
            End If
        End If
        Return s
    End Function

End Class
