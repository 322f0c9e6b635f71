''' <summary>
''' Attributes written on a function's return type, "As &lt;XmlElement("x")&gt; String"; C# writes
''' them as a [return: ...] attribute before the method.
''' </summary>
Public Class ReturnAttributeTokenCollection
    Inherits TokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim tc As New TokenCollection
        For Each t As Token In Contents
            If t Is Nothing OrElse t.IsAttributeStartToken() OrElse t.IsAttributeEndToken() Then Continue For
            tc.Add(t)
        Next
        Dim s As String = tc.ToTargetLanguage("").Trim()
        If s = "" Then Return ""
        Return "[return: " & s & "]"
    End Function

End Class
