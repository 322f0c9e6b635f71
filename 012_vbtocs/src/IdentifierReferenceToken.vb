''' <summary>
''' A use of a name, e.g. "Console.WriteLine" in a call. ResolveIdentifier sets its Definition and
''' the definition of each of its terms.
''' </summary>
Public Class IdentifierReferenceToken
    Inherits IdentifierToken

    Private m_CallingArguments As ArgumentCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal s As String)
        MyBase.New(s)
    End Sub

    Public Sub New(ByVal t As Token)
        MyBase.New(t)
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal inAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, inAttribute, pos)
    End Sub

    Public Overrides Function IsIdentifierReferenceToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The type of what the name resolves to (a variable's declared type, a function's return
    ''' type, ...).
    ''' </summary>
    Public Overrides Property Type() As IIdentifierDefinition
        Get
            If MyBase.Type IsNot Nothing Then Return MyBase.Type
            If Definition Is Nothing OrElse Definition Is Me Then Return Nothing
            Return Definition.Type
        End Get
        Set(ByVal Value As IIdentifierDefinition)
            MyBase.Type = Value
        End Set
    End Property

    ''' <summary>
    ''' Members reached through this name resolve in the type it stands for.
    ''' </summary>
    Public Overrides ReadOnly Property ResolveTerm(ByVal term As Term, Optional ByVal identifier As String = "", Optional ByVal includeProtected As Boolean = False) As Boolean
        Get
            Try
                Dim def As IIdentifierDefinition = Definition
                If def Is Nothing OrElse def Is Me Then Return False
                Return def.ResolveTerm(term, identifier, includeProtected)
            Catch ex As Exception
                HandleException(ex)
                Return False
            End Try
        End Get
    End Property

    ''' <summary>
    ''' The text of terms startTerm to endTerm joined with dots; an endTerm of -1 means through the
    ''' last term. E.g. for "IFoo.Changed", (0, -1) gives "IFoo.Changed" and (1, -1) "Changed".
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal startTerm As Integer, ByVal endTerm As Integer) As String
        Get
            Dim parts As String() = SplitTerms(Value)
            If endTerm < 0 OrElse endTerm > parts.Length - 1 Then endTerm = parts.Length - 1
            If startTerm < 0 Then startTerm = 0
            Dim sb As New System.Text.StringBuilder
            For i As Integer = startTerm To endTerm
                If i > startTerm Then sb.Append(".")
                sb.Append(parts(i))
            Next
            Return sb.ToString
        End Get
    End Property

    Public Function FirstTerm() As Term
        If Terms.ContentsCount = 0 Then Return Nothing
        Return Terms(0)
    End Function

    Public Function LastTerm() As Term
        If Terms.ContentsCount = 0 Then Return Nothing
        Return Terms(Terms.ContentsCount - 1)
    End Function

    ''' <summary>
    ''' Forgets the resolution, so the name is resolved afresh (or stays a plain name).
    ''' </summary>
    Public Sub DeleteDefinition()
        Definition = Nothing
        For Each trm As Term In Terms.Contents
            If trm.Definition IsNot Nothing AndAlso trm.Definition.IsTokenDefinition Then
                Try
                    Dim dit As DefiningIdentifierToken = TryCast(trm.Definition, DefiningIdentifierToken)
                    If dit IsNot Nothing Then dit.References.Remove(trm)
                Catch ex As Exception
                End Try
            End If
            trm.Definition = Nothing
            trm.ResolutionType = ModResolutionTypes.ResolutionType.UNRESOLVED
        Next
    End Sub

    ''' <summary>
    ''' The arguments in the parentheses right after the name, e.g. a and b in "F(a, b)"; empty
    ''' when no parentheses follow.
    ''' </summary>
    Public Function CallingArguments() As ArgumentCollection
        If m_CallingArguments Is Nothing Then
            Dim n As Token = NextLogicalToken()
            If n IsNot Nothing AndAlso n.IsLeftParenToken AndAlso LogicalLineTokenCollection IsNot Nothing Then
                Dim rp As RightParenToken = CType(n, LeftParenToken).MatchingRightParenToken()
                If rp IsNot Nothing AndAlso rp.LogicalLineIndex - 1 >= n.LogicalLineIndex + 1 Then
                    m_CallingArguments = New ArgumentCollection(LogicalLineTokenCollection, n.LogicalLineIndex + 1, rp.LogicalLineIndex - 1)
                End If
            End If
            If m_CallingArguments Is Nothing Then m_CallingArguments = New ArgumentCollection
        End If
        Return m_CallingArguments
    End Function

    Public Function CallingArgumentsCount() As Integer
        Return CallingArguments.ContentsCount
    End Function

End Class
