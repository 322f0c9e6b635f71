Option Explicit On 



''' <summary>
''' A token that stores its own text in m_value rather than returning a fixed keyword. Subclasses
''' such as UndefinedToken build on this storage.
''' </summary>
Public Class ValueToken
    Inherits Token

    Protected m_value As String

#Region " Constructors "
    Sub New()
        MyBase.New()

    End Sub

    Sub New(ByVal s As String)
        'Caution: Does not ensure unique values.

        Me.New()

        Value = s


    End Sub

    Public Overrides Function IsValueToken() As Boolean
        Return True
    End Function

#End Region


    Public Overrides Property Value() As String
        Get
            Return m_value
        End Get
        Set(ByVal Value As String)
            m_value = Value
        End Set
    End Property

    ''' <summary>
    ''' The base constructor records the token's position. The text is then set through the
    ''' overridable Value property, so a subclass override of Value also sees constructor input.
    ''' </summary>
    Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal isInAttribute As Boolean, ByVal pos As Integer)

        MyBase.New(logicalLineTokenCollection, logicalLineIndex, isInAttribute, pos)

        Me.Value = value

    End Sub

    ''' <summary>
    ''' Builds a value token at the same line position as t, with the same collection, attribute
    ''' flag and text.
    ''' </summary>
    Sub New(ByVal t As Token)

        Me.New(t.LogicalLineTokenCollection, t.LogicalLineIndex, t.Value, t.IsInAttribute, t.PhysicalLinePos)

    End Sub

End Class
