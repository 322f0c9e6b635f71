''' <summary>
''' Tree node holding a label and links to its parent, siblings, first and last child, plus a
''' Children list. Neither constructor fills these links, so callers must wire them.
''' </summary>
Public Class Node

    Public Label As String
    Public Parent As Node
    Public PreviousSibling As Node
    Public Depth As Integer
    Protected IsExpanded As Boolean
    Public Style As NodeStyle
    Public IsVisible As Boolean
    Protected Attributes As Hashtable
    Protected Properties As Hashtable
    Public FirstChild As Node
    Public LastChild As Node
    Public NextSibling As Node
    Public Children As ArrayList

    Sub New()
        MyBase.New()
    End Sub

    Sub New(ByVal text As String)
        Me.New()
        Label = text

    End Sub
End Class
