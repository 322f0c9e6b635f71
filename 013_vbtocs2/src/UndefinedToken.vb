Option Explicit On 



''' <summary>
''' Holds a token whose kind has not been decided yet. ClassifyToken asks TokenClassifier for the
''' specific token type, passing Nothing as the second argument.
''' </summary>
Public NotInheritable Class UndefinedToken
    Inherits ValueToken

#Region " Constructors"

    Sub New()
        MyBase.New()

    End Sub

    Public Overrides Function IsUndefinedToken() As Boolean
        Return True
    End Function

    Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal isInAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, isInAttribute, pos)

    End Sub

#End Region

    Function ClassifyToken() As Token

        ' Returns the classified token from TokenClassifier. This token is not replaced here.
        Return TokenClassifier.Classify(Me, Nothing)

    End Function

End Class
