''' <summary>
''' Carries only links to the next and previous node, both Nothing until set.
''' </summary>
Friend NotInheritable Class ListNode
    Public [Next] As ListNode
    Public Previous As ListNode
End Class
