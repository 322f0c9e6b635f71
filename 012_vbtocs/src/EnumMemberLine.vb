''' <summary>
''' One member of an Enum block: "Name [= value],".
''' </summary>
Public Class EnumMemberLine
    Inherits NonAggregateLogicalLine

    Public Name As EnumMemberNameToken
    ' Set by Parse (which runs before field initializers would), 0 when there is no value.
    Private m_ValueIndex As Integer

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        If Name IsNot Nothing AndAlso Project IsNot Nothing Then Project.Identifiers.Add(Name)
    End Sub

    Public Overrides Function IsEnumMemberLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Any statement directly inside an Enum block other than its End Enum.
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            If u.Parent Is Nothing OrElse Not u.Parent.IsEnumLine Then Return False
            If u.LogicalTokenCount = 0 Then Return False
            Dim first As String = u.WordAt(u.FirstStatementTokenIndex())
            Return first <> "END" AndAlso Not first.StartsWith("#")
        End Get
    End Property

    Protected Overrides Function Parse() As Boolean
        Dim i As Integer = FirstStatementTokenIndex()
        If i = -1 Then Return False
        Name = New EnumMemberNameToken(Token(i))
        Dim eq As Integer = NextLogicalTokenIndex(i)
        If eq <> -1 AndAlso Token(eq).Value = "=" Then m_ValueIndex = NextLogicalTokenIndex(eq)
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sb As New System.Text.StringBuilder
        Dim attrs As String = LeadingAttributesToTargetLanguage()
        If attrs <> "" Then sb.Append(attrs & " ")
        sb.Append(Name.ToTargetLanguage(""))
        If m_ValueIndex > 0 Then sb.Append(" = " & TokensToTargetLanguage(m_ValueIndex, LastLogicalTokenIndex()))
        sb.Append(",")
        Return sb.ToString()
    End Function

End Class
