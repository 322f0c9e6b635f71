''' <summary>
''' The conversion function CObj, written as the cast (object) in C#.
''' </summary>
Public NotInheritable Class CObjToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCObjToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CObj"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "(object)"
    End Function

End Class
