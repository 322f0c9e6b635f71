''' <summary>
''' The name a variable, constant or argument declaration defines. Its definition is the
''' VariableConstantDefinition that holds its type and initial value.
''' </summary>
Public Class VariableConstantNameToken
    Inherits DefiningIdentifierToken

    Private m_Definition As VariableConstantDefinition
    Private m_TargetName As String = ""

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

    Public Overrides Function IsVariableConstantNameToken() As Boolean
        Return True
    End Function

    Public Shadows Property Definition() As VariableConstantDefinition
        Get
            Return m_Definition
        End Get
        Set(ByVal Value As VariableConstantDefinition)
            m_Definition = Value
        End Set
    End Property

    ''' <summary>
    ''' The declared (or inferred) type of the variable.
    ''' </summary>
    Public Overrides Property Type() As IIdentifierDefinition
        Get
            If m_Definition IsNot Nothing Then Return m_Definition.Type
            Return MyBase.Type
        End Get
        Set(ByVal Value As IIdentifierDefinition)
            If m_Definition IsNot Nothing Then
                m_Definition.Type = Value
            Else
                MyBase.Type = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' True when the name equals (ignoring case) the name of the class, structure or module it is
    ''' declared in, which C# does not allow for a member.
    ''' </summary>
    Public Function SameNameAsEnclosingType() As Boolean
        Try
            Dim ll As LogicalLine = LogicalLine()
            If ll Is Nothing Then Return False
            Dim p As LogicalLine = ll.Parent
            While p IsNot Nothing
                If p.IsClassLine OrElse p.IsStructureLine OrElse p.IsModuleLine Then
                    Dim nm As AggregateNameToken = CType(p, NamedAggregrateLogicalLine).Name
                    Return nm IsNot Nothing AndAlso String.Compare(nm.Value, Value, True) = 0
                End If
                p = p.Parent
            End While
            Return False
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gives the member another target name ("Name_Renamed"); the Visual Basic name stays, so
    ''' references still resolve to it and are written with the new name.
    ''' </summary>
    Public Sub RenameToken()
        m_TargetName = TargetName(Terms) & "_Renamed"
    End Sub

    ''' <summary>
    ''' The target name given by RenameToken; "" when the name is not renamed.
    ''' </summary>
    Public ReadOnly Property RenamedTo() As String
        Get
            Return m_TargetName
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If m_TargetName <> "" Then Return m_TargetName
        Return MyBase.ToTargetLanguage(qualifier)
    End Function

End Class
