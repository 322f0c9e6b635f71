' The program's SQL resources (My.Resources.SQL): their texts are not in the repository. Each
' property returns its own name, as the hidden strings return their ids.
Namespace My.Resources
    Friend Module SQL
        Friend ReadOnly Property SqlGroupStats() As String
            Get
                Return "SqlGroupStats"
            End Get
        End Property
    End Module
End Namespace
