' Name token for a module declaration, which ModuleLine.CreateNameToken builds from the token
' after the Module keyword. It flags itself as a module name and resolves terms through the
' identifiers of the line it belongs to.
Imports System.Runtime.CompilerServices

Public NotInheritable Class ModuleNameToken
    Inherits AggregateNameToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(t As Token)
        MyBase.New(t)
    End Sub

    Public Overrides Function IsModuleNameToken() As Boolean
        Return True
    End Function

#Region "Token specific routines"


    '  this used to be only ModuleLine but DotNetIdentifierToken is now missing declared identifiers!
    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal inAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, inAttribute, pos)
    End Sub

    ''' <summary>
    ''' The owning logical line is cast to ModuleLine. On any other kind of line the cast throws,
    ''' the handler runs and the result is False. The identifier and includeProtected arguments are
    ''' ignored.
    ''' </summary>
    Default Public Overrides ReadOnly Property ResolveTerm(ByVal term As Term, Optional ByVal identifier As String = "", Optional ByVal includeProtected As Boolean = False) As Boolean
        Get
            Try
                With CType(LogicalLine(), ModuleLine)
                    Return .Identifiers(term)
                End With
            Catch ex As Exception
                HandleException(ex)
                Return False
            End Try
        End Get
    End Property

#End Region
End Class
