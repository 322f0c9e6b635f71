''' <summary>
''' An XML literal (&lt;a&gt;...&lt;/a&gt;), which C# builds by parsing its text.
''' </summary>
Public NotInheritable Class XMLToken
    Inherits ValueToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal logicalLineTokenCollection As LogicalLineTokenCollection, ByVal logicalLineIndex As Integer, ByVal value As String, ByVal isInAttribute As Boolean, ByVal pos As Integer)
        MyBase.New(logicalLineTokenCollection, logicalLineIndex, value, isInAttribute, pos)
    End Sub

    Public Overrides Function IsXMLToken() As Boolean
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The literal's text goes into a C# verbatim string, where each quote is written doubled.
        ' For <a x="1"/>, this gives XElement.Parse(@"<a x=""1""/>"). Backslashes need no
        ' escaping.
        Return "System.Xml.Linq.XElement.Parse(@""" & Value.Replace("""", """""") & """)"
    End Function

End Class
