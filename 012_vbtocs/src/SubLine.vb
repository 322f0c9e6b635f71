''' <summary>
''' Sub declaration: "[modifiers] void Name(arguments)". Finalize becomes the destructor.
''' </summary>
Public Class SubLine
    Inherits FunctionOrSubLine

    ''' <summary>
    ''' The events named by a Handles clause, as written ("Button1.Click", "MyBase.Load").
    ''' </summary>
    Public HandlesClauses As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        If f IsNot Nothing Then f.SubLines.Add(Me)
        ' The designer's InitializeComponent is remembered by its class.
        If Name IsNot Nothing AndAlso Name.Value.ToUpper = "INITIALIZECOMPONENT" Then
            Dim cl As ClassLine = ContainingClassLine()
            If cl IsNot Nothing Then cl.LocalInitializeComponentSubLine = Me
        End If
    End Sub

    Public Overrides Function IsSubLine() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            Return GetType(SubToken)
        End Get
    End Property

    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        Return New SubNameToken(t)
    End Function

    ''' <summary>
    ''' A Sub line that is not Sub New, End Sub, Exit Sub or Declare Sub.
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            If u.KeywordAfterModifiers() <> "SUB" Then Return False
            Dim i As Integer = u.NextLogicalTokenIndex(u.IndexAfterModifiers())
            If u.WordAt(i) = "NEW" Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Reads "Handles a.Click, b.Click" from the token at startIndex on.
    ''' </summary>
    Public Function ParseHandles(ByVal startIndex As Integer) As Boolean
        HandlesClauses = New ArrayList
        Dim sb As New System.Text.StringBuilder
        For i As Integer = startIndex To LastLogicalTokenIndex()
            Dim t As Token = Token(i)
            If Not TokenCollection.IsLogical(t) Then Continue For
            If t.IsCommaToken Then
                If sb.Length > 0 Then HandlesClauses.Add(sb.ToString())
                sb = New System.Text.StringBuilder
            Else
                sb.Append(t.Value)
            End If
        Next
        If sb.Length > 0 Then HandlesClauses.Add(sb.ToString())
        Return HandlesClauses.Count > 0
    End Function

    ''' <summary>
    ''' The C# statements that attach the Subs with Handles clauses of the class (all its partial
    ''' declarations) to their events: "this.Button1.Click += Button1_Click;". They go at the end
    ''' of InitializeComponent, or into the constructors of a class that has none.
    ''' </summary>
    Public Shared Function HandlesWiringToTargetLanguage(ByVal cl As ClassLine) As String
        Dim sb As New System.Text.StringBuilder
        If cl Is Nothing Then Return ""
        For Each part As ClassLine In cl.AllMatchingClassLines().Contents
            For Each sl As SubLine In part.AllSubLines().Contents
                If sl.HandlesClauses Is Nothing OrElse sl.ContainingClassLine() IsNot part Then Continue For
                Dim isShared As Boolean = sl.Modifiers IsNot Nothing AndAlso sl.Modifiers.IsShared
                For Each clause As String In sl.HandlesClauses
                    Dim dot As Integer = clause.LastIndexOf("."c)
                    If dot <= 0 Then Continue For
                    Dim obj As String = clause.Substring(0, dot)
                    Dim eventName As String = clause.Substring(dot + 1)
                    Dim target As String
                    Select Case obj.ToUpper
                        Case "ME", "MYBASE", "MYCLASS"
                            target = "this." & eventName
                        Case Else
                            If isShared Then
                                target = obj & "." & eventName
                            Else
                                target = "this." & obj & "." & eventName
                            End If
                    End Select
                    If sb.Length > 0 Then sb.Append(vbCrLf)
                    sb.Append(target & " += " & sl.Name.ToTargetLanguage("") & ";")
                Next
            Next
        Next
        Return sb.ToString()
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsMultiLineLambda Then Return "delegate(" & ArgumentsToTargetLanguage() & ")"
        If IsDestructorLine() Then
            Dim tl As TypeLine = ContainingTypeLine()
            Dim typeName As String = ""
            If tl IsNot Nothing AndAlso tl.Name IsNot Nothing Then typeName = tl.Name.ToTargetLanguage("")
            Return "~" & typeName & "()"
        End If
        Return HeaderToTargetLanguage("void", Name.ToTargetLanguage(""))
    End Function

End Class
