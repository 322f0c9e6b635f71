''' <summary>
''' "Declare [Ansi|Unicode|Auto] Sub|Function Name Lib "dll" [Alias "entry"] (args) [As T]": a
''' DllImport'ed static extern method.
''' </summary>
Public Class DeclareLine
    Inherits RoutineLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        ' Records on the file that it holds a DllImport declaration.
        If f IsNot Nothing Then f.NeedsInteropServices = True
    End Sub

    Public Overrides Function IsDeclareLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.KeywordAfterModifiers() = "DECLARE"
        End Get
    End Property

    Protected Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            ' A Function token anywhere on the line makes this a Function, otherwise it is a Sub.
            ' The same test chooses the name token kind and whether a return type is required.
            If Tokens.AnyTokenIs(GetType(FunctionToken)) Then Return GetType(FunctionToken)
            Return GetType(SubToken)
        End Get
    End Property

    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        If Tokens.AnyTokenIs(GetType(FunctionToken)) Then Return New FunctionNameToken(t)
        Return New SubNameToken(t)
    End Function

    Protected Overrides Function ReturnTypeRequired() As Boolean
        Return Tokens.AnyTokenIs(GetType(FunctionToken))
    End Function

    ''' <summary>
    ''' The modifiers stop before the Declare keyword.
    ''' </summary>
    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        ' The modifier range is cut just before Declare when Declare falls inside it or right
        ' after it, so "Private Declare Function F ..." keeps only Private.
        Dim d As Integer = IndexOfWord("DECLARE", startIndex)
        If d <> -1 AndAlso d <= endIndex + 1 Then endIndex = d - 1
        Return New ModifierTokenCollection(tokens, startIndex, endIndex)
    End Function

    ''' <summary>
    ''' A declaration has no body.
    ''' </summary>
    Public Overrides Function IsAggregateLogicalLine() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returns the raw text of the token after the word, quotes included, so Lib "x.dll" gives
    ''' "x.dll" in quotes; returns "" when the word is absent or nothing follows it.
    ''' </summary>
    Private Function StringAfter(ByVal word As String) As String
        Dim i As Integer = IndexOfWord(word, 0)
        If i = -1 Then Return ""
        Dim t As Token = Token(NextLogicalTokenIndex(i))
        If t Is Nothing Then Return ""
        Return t.Value
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The Lib string is copied with its quotes as the first attribute argument, and an Alias
        ' string becomes the EntryPoint.
        Dim attr As String = "[System.Runtime.InteropServices.DllImport(" & StringAfter("LIB")
        Dim entry As String = StringAfter("ALIAS")
        If entry <> "" Then attr &= ", EntryPoint = " & entry
        ' At most one CharSet is written, checked in the order Unicode, Auto, Ansi. With none of
        ' these words, DllImport keeps its default CharSet.
        If IndexOfWord("UNICODE", 0) <> -1 Then
            attr &= ", CharSet = System.Runtime.InteropServices.CharSet.Unicode"
        ElseIf IndexOfWord("AUTO", 0) <> -1 Then
            attr &= ", CharSet = System.Runtime.InteropServices.CharSet.Auto"
        ElseIf IndexOfWord("ANSI", 0) <> -1 Then
            attr &= ", CharSet = System.Runtime.InteropServices.CharSet.Ansi"
        End If
        attr &= ")]"
        ' The attribute goes on its own line above the header that HeaderToTargetLanguage builds
        ' from the return type and name.
        Return attr & vbCrLf & HeaderToTargetLanguage(ReturnTypeString(), Name.ToTargetLanguage(""))
    End Function

End Class
