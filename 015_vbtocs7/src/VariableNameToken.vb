''' <summary>
''' Name token of a declared variable that answers type questions from its Type: whether it is an
''' enum or a property, and its default property name. The constructor copying an existing token
''' renames it when it matches the enclosing type's name outside any routine; the other constructors
''' pass straight to the base.
''' </summary>
Public Class VariableNameToken : Inherits VariableConstantNameToken

    Public Sub New()
        MyBase.New()

    End Sub
    Public Sub New(ByVal t As Token)    '   As argument
        MyBase.New(t)
        ' Only class- or module-level variables are renamed, since a C# member cannot share its
        ' enclosing type's name; routine locals keep theirs.
        If SameNameAsEnclosingType() AndAlso IsNothing(LogicalLine.ContainingRoutineLine) Then RenameToken()


    End Sub
    Public Sub New(ByVal logicalLineTokenCollection As vbtocs7.LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal inAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, inAttribute, pos)
    End Sub
    Public Sub New(ByVal s As String)
        MyBase.New(s)
    End Sub

    Public Overrides Function IsVariableNameToken() As Boolean
        Return True
    End Function

    Public Overrides Function IsEnum() As Boolean
        If Not Type Is Nothing AndAlso
           Type.IsEnum Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Tries the type token's own default property, then the resolved type's; "" when neither has
    ''' one or on an exception, which is reported.
    ''' </summary>
    Public Overrides Function DefaultPropertyName() As String
        Try
            Dim st As String = Type.DefaultPropertyName
            If st <> "" Then Return st

            If Type.IsTypeNameToken AndAlso
               Not Type.Type Is Nothing Then
                st = Type.Type.DefaultPropertyName
                If st <> "" Then Return st
            End If
            Return ""
        Catch ex As Exception
            vbtocs7.HandleException(ex)
            Return ""
        End Try
    End Function

    Public Overrides Function IsProperty() As Boolean
        ' A variable with no type is never treated as a property.
        If Type Is Nothing Then Return False
        Return Type.IsProperty
    End Function

End Class
