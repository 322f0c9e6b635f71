''' <summary>
''' Holds the NamespaceLine declarations that share one namespace name, as
''' NamespaceIndexedCollection groups them. It also carries per-namespace collections of modules and
''' classes.
''' </summary>
Public NotInheritable Class NamespaceLineCollection
    Inherits LogicalLineCollection

    Private m_Modules As ModuleLineCollection
    Private m_Classes As ClassLineCollection

    Public Sub New()
        MyBase.New()
    End Sub


    Public Property Modules() As ModuleLineCollection
        Get
            ' Created on first read, so a getter returns Nothing only in the middle of no call:
            ' even after the setter stores Nothing, the next read creates a fresh empty
            ' collection.
            If IsNothing(m_Modules) Then m_Modules = New ModuleLineCollection
            Return m_Modules
        End Get
        Set(ByVal Value As ModuleLineCollection)
            m_Modules = Value
        End Set
    End Property

    Public Property Classes() As ClassLineCollection
        Get
            If IsNothing(m_Classes) Then m_Classes = New ClassLineCollection
            Return m_Classes
        End Get
        Set(ByVal Value As ClassLineCollection)
            m_Classes = Value
        End Set
    End Property

End Class
