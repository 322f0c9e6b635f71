''' <summary>
''' The name a declaration defines: a class, routine, variable, argument... It is its own
''' definition, and it keeps the terms that were resolved to it (its References).
''' </summary>
Public MustInherit Class DefiningIdentifierToken
    Inherits IdentifierToken

    Private m_References As TermCollection

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal s As String)
        MyBase.New(s)
    End Sub

    ''' <summary>
    ''' Takes t's place in its line: the defining token replaces the token it was made from.
    ''' </summary>
    Protected Sub New(ByVal t As Token)
        MyBase.New(t)
        If t Is Nothing Then Return
        Dim tc As LogicalLineTokenCollection = t.LogicalLineTokenCollection
        If tc Is Nothing OrElse t.LogicalLineIndex < 0 OrElse t.LogicalLineIndex >= tc.ContentsCount Then Return
        Dim there As Token = tc.Token(t.LogicalLineIndex)
        ' t itself, or the plain name that took its place when it left the line's references.
        If there Is t OrElse (there IsNot Nothing AndAlso there.GetType Is GetType(IdentifierToken) AndAlso there.PhysicalLinePos = t.PhysicalLinePos AndAlso there.Value = t.Value) Then
            tc.Replace(t.LogicalLineIndex, Me)
        End If
    End Sub

    Protected Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal inAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, inAttribute, pos)
    End Sub

    Public Overrides Function IsDefiningIdentifierToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A defining name stands for itself.
    ''' </summary>
    Public Overrides Property Definition() As IIdentifierDefinition
        Get
            Return Me
        End Get
        Set(ByVal Value As IIdentifierDefinition)
        End Set
    End Property

    ''' <summary>
    ''' The terms of identifier references that resolved to this name.
    ''' </summary>
    Public Property References() As TermCollection
        Get
            If m_References Is Nothing Then m_References = New TermCollection
            Return m_References
        End Get
        Set(ByVal Value As TermCollection)
            m_References = Value
        End Set
    End Property

    ''' <summary>
    ''' Qualified by the namespaces and named blocks that contain the declaring line, e.g.
    ''' "RootNs.Class1.Method1"; Module names are left out, as C# code reaches module members
    ''' through the module class only when it has to.
    ''' </summary>
    Public Overrides Function FullyQualifiedName() As String
        Try
            Dim s As String = Value
            Dim ll As LogicalLine = LogicalLine()
            If ll Is Nothing Then Return s
            Dim p As LogicalLine = ll.Parent
            ' A block's own name is qualified by its parents, not by itself.
            While p IsNot Nothing
                If p.IsNamedAggregateLogicalLine Then
                    Dim nal As NamedAggregrateLogicalLine = CType(p, NamedAggregrateLogicalLine)
                    If nal.Name IsNot Nothing Then s = nal.Name.Value & "." & s
                End If
                p = p.Parent
            End While
            Dim pr As VBProjectFile = Project()
            If pr IsNot Nothing AndAlso pr.RootNamespace <> "" AndAlso Not s.ToUpper.StartsWith(pr.RootNamespace.ToUpper & ".") Then
                s = pr.RootNamespace & "." & s
            End If
            Return s
        Catch ex As Exception
            HandleException(ex)
            Return Value
        End Try
    End Function

    ''' <summary>
    ''' Members of what this name's type defines, e.g. the fields of the class a variable is
    ''' declared as.
    ''' </summary>
    Default Public Overrides ReadOnly Property ResolveTerm(ByVal term As Term, Optional ByVal identifier As String = "", Optional ByVal includeProtected As Boolean = False) As Boolean
        Get
            Try
                Dim tp As IIdentifierDefinition = Type
                If tp Is Nothing OrElse tp Is Me Then Return False
                Return tp.ResolveTerm(term, identifier, includeProtected)
            Catch ex As Exception
                HandleException(ex)
                Return False
            End Try
        End Get
    End Property

    ''' <summary>
    ''' A declared name is written with the spelling of its declaration.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return MyBase.ToTargetLanguage(qualifier)
    End Function

    Public Overrides Function IsShared() As Boolean
        Dim ll As LogicalLine = LogicalLine()
        If ll Is Nothing OrElse ll.Modifiers Is Nothing Then Return False
        Return ll.Modifiers.IsShared
    End Function

End Class
