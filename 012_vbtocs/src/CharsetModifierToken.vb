''' <summary>
''' Ansi, Unicode or Auto in a Declare statement. C# states the character set in the DllImport
''' attribute (CharSet = CharSet.X), so the keyword itself writes nothing.
''' </summary>
Public MustInherit Class CharsetModifierToken
    Inherits ModifierToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCharsetModifierToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The CharSet member of System.Runtime.InteropServices this modifier stands for.
    ''' </summary>
    Public Function CharSetName() As String
        Return "CharSet." & Keyword
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
