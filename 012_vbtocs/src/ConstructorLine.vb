''' <summary>
''' Sub New: a C# constructor named after its type. A leading MyBase.New(...) or Me.New(...) call
''' in the body becomes ": base(...)" or ": this(...)"; Shared Sub New is the static constructor.
''' </summary>
Public Class ConstructorLine
    Inherits RoutineLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim cl As ClassLine = ContainingClassLine()
        If cl IsNot Nothing AndAlso (Parent Is cl OrElse SignificantParent() Is cl) Then cl.ConstrustorLines.Add(Me)
    End Sub

    Public Overrides Function IsConstructorLine() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            Return GetType(SubToken)
        End Get
    End Property

    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        Return New ConstructorNameToken(t)
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.WordsAfterModifiers("SUB", "NEW")
        End Get
    End Property

    Public Function IsStaticConstructor() As Boolean
        If Modifiers IsNot Nothing AndAlso Modifiers.IsShared Then Return True
        Return IsInModule()
    End Function

    ''' <summary>
    ''' The name of the type the constructor builds.
    ''' </summary>
    Public Function TypeName() As String
        For Each l As LogicalLine In ContainingLines()
            If l.IsTypeLine AndAlso Not l.IsNamespaceLine Then Return CType(l, TypeLine).Name.ToTargetLanguage("")
            If l.IsModuleLine Then Return CType(l, ModuleLine).Name.ToTargetLanguage("")
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The first statement of the body when it calls MyBase.New, MyClass.New or Me.New.
    ''' </summary>
    Private Function ConstructorCallLine() As LogicalLine
        For Each l As LogicalLine In LogicalLines.Contents
            If Not l.IsSignificant Then Continue For
            If l.StartsWithWords("MYBASE", ".", "NEW") OrElse l.StartsWithWords("ME", ".", "NEW") OrElse l.StartsWithWords("MYCLASS", ".", "NEW") Then Return l
            Return Nothing
        Next
        Return Nothing
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sb As New System.Text.StringBuilder
        Dim attrs As String = LeadingAttributesToTargetLanguage()
        If attrs <> "" Then sb.Append(attrs & vbCrLf)
        If IsStaticConstructor() Then
            sb.Append("static " & TypeName() & "()")
            Return sb.ToString()
        End If
        Dim mods As String = RoutineModifiersToTargetLanguage()
        If mods <> "" Then sb.Append(mods & " ")
        sb.Append(TypeName() & "(" & ArgumentsToTargetLanguage() & ")")
        Dim callLine As LogicalLine = ConstructorCallLine()
        If callLine IsNot Nothing Then
            Dim keyword As String = "this"
            If callLine.WordAt(callLine.FirstStatementTokenIndex()) = "MYBASE" Then keyword = "base"
            Dim lp As Integer = callLine.IndexOfFirstTokenType(GetType(LeftParenToken), 0)
            Dim args As String = "()"
            If lp <> -1 Then args = callLine.TokensToTargetLanguage(lp, callLine.LastLogicalTokenIndex())
            sb.Append(" : " & keyword & args)
            callLine.ShouldIgnore = True
        End If
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Field initializers that C# cannot keep at the field go to the start of each instance
    ''' constructor.
    ''' </summary>
    Public Overrides Function ToTargetLanguageComplete() As String
        Dim s As String = MyBase.ToTargetLanguageComplete()
        If s = "" OrElse IsStaticConstructor() Then Return s
        Dim cl As ClassLine = ContainingClassLine()
        If cl IsNot Nothing Then
            Dim init As String = cl.ClassVariableInitializationToTargetLanguage()
            If init <> "" Then s &= vbCrLf & init.TrimEnd()
            ' Without InitializeComponent the constructor attaches the Handles subs.
            If cl.InitializeComponentSubLine() Is Nothing Then
                Dim wiring As String = SubLine.HandlesWiringToTargetLanguage(cl)
                If wiring <> "" Then s &= vbCrLf & wiring
            End If
        End If
        Return s
    End Function

End Class
