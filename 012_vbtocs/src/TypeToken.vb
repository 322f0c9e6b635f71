''' <summary>
''' A reference to a type, e.g. the name after As, New, Inherits or in a Catch clause. Its type is
''' what it names.
''' </summary>
Public Class TypeToken
    Inherits IdentifierReferenceToken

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

    Private m_ResolveTried As Boolean

    Public Overrides Function IsTypeToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A type name's type is the type it names (resolving it on first use).
    ''' </summary>
    Public Overrides Property Type() As IIdentifierDefinition
        Get
            ' Resolved once on first use; a name that does not resolve is not tried again.
            If Definition Is Nothing AndAlso Not m_ResolveTried Then
                m_ResolveTried = True
                ResolveIdentifier(True)
            End If
            If Definition Is Me Then Return Nothing
            Return Definition
        End Get
        Set(ByVal Value As IIdentifierDefinition)
            Definition = Value
        End Set
    End Property

    Public Overrides Function SystemType() As System.Type
        Dim d As IIdentifierDefinition = Type
        If d Is Nothing Then Return Nothing
        Return d.SystemType()
    End Function

    Public Overrides Function DefaultPropertyType() As IIdentifierDefinition
        Dim d As IIdentifierDefinition = Type
        If d Is Nothing Then Return Nothing
        Return d.DefaultPropertyType()
    End Function

    Public Overrides Function IsEnum() As Boolean
        Dim d As IIdentifierDefinition = Type
        Return d IsNot Nothing AndAlso d.IsEnum()
    End Function

    Public Overrides Function IsStruct() As Boolean
        Dim d As IIdentifierDefinition = Type
        Return d IsNot Nothing AndAlso d.IsStruct()
    End Function

    ''' <summary>
    ''' Visual Basic type names with a C# keyword are written as that keyword (Integer is int,
    ''' String is string, Date is DateTime...), others as names.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        Dim s As String = TokenClassifier.TargetTypeName(Value)
        If s = "" Then Return MyBase.ToTargetLanguage(qualifier)
        If NeedsQuestionMark() Then s &= "?"
        Return s
    End Function

End Class
