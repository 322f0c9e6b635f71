''' <summary>
''' The handler expression of an AddHandler or RemoveHandler statement, e.g. "AddressOf
''' Button1_Click" or a lambda.
''' </summary>
Public Class DelegateTokenCollection
    Inherits TokenCollection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

    ''' <summary>
    ''' The C# delegate expression: AddressOf is dropped, and a method name that is not qualified
    ''' gets qualifier in front of it (e.g. "this").
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim first As Token = FirstLogicalToken()
        Dim tc As New TokenCollection
        Dim isAddressOf As Boolean = first IsNot Nothing AndAlso first.IsAddressOfToken()
        For Each t As Token In Contents
            If isAddressOf AndAlso t Is first Then Continue For
            tc.Add(t)
        Next
        Dim s As String = tc.ToTargetLanguage("").Trim()
        If isAddressOf AndAlso qualifier <> "" AndAlso InStr(s, ".") = 0 Then s = qualifier & "." & s
        Return s
    End Function

End Class
