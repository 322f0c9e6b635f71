''' <summary>
''' #Region "name": "#region name". The lines up to #End Region are its children.
''' </summary>
Public Class RegionLine
    Inherits AggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsRegionLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("#REGION")
        End Get
    End Property

    ''' <summary>
    ''' True when an assembly attribute line sits directly in the region.
    ''' </summary>
    Public Function ContainsStandAloneAttributeLine() As Boolean
        ' Only the region's direct children are checked; attribute lines inside nested aggregates
        ' are not found.
        For Each l As LogicalLine In LogicalLines.Contents
            If l.IsStandAloneAttributeLine Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' C# #region takes no block, so no brace is placed after this line.
    ''' </summary>
    Public Overrides ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The first token after the #Region keyword is the name; when there is none, name stays
        ' "".
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim name As String = ""
        If i <> -1 Then
            name = Token(i).Value
            ' Strips the quotes of a VB string literal and turns each doubled quote back into one:
            ' "A ""big"" part" gives A "big" part.
            If name.Length >= 2 AndAlso name.StartsWith("""") AndAlso name.EndsWith("""") Then name = name.Substring(1, name.Length - 2).Replace("""""", """")
        End If
        ' TrimEnd drops the trailing space when the name is empty, leaving just "#region".
        Return ("#region " & name).TrimEnd()
    End Function

End Class
