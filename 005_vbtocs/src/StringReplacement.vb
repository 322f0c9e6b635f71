''' <summary>
''' Holds one find-and-replace rule read from a tab-separated line of ten fields, and ToString
''' writes it back in the same field order with "T" or "F" for each flag. The predicate methods
''' classify the rule by its language column and search type, and Options turns the flags into
''' readable text. CreateListViewItem builds a row with an empty first column followed by five
''' subitems. UpdateListViewItem rewrites those same subitem indexes, so it expects a row made by
''' CreateListViewItem, and both store the structure in Tag.
''' </summary>
Public Structure StringReplacement

    Public IsActive As Boolean
    Public SearchType As String
    Public VbCs As String
    Public Find As String
    Public Replace As String
    Public MatchCase As Boolean
    Public IncludeComments As Boolean
    Public IncludeStringLiterals As Boolean
    Public MatchWord As Boolean
    Public SearchWebFiles As Boolean


    ''' <summary>
    ''' Keeps the raw input line exactly as given; ToString rebuilds its text from the fields and
    ''' never reads this.
    ''' </summary>
    Public Line As String

    Public Sub New(ByVal line As String)
        Me.Line = line
        Dim Fields() As String = Split(line, vbTab)
        ' A line with fewer than ten fields leaves every field at its default (False or Nothing),
        ' so it yields an inactive rule. Fields after the tenth are ignored.
        If Fields.Length > 9 Then
            Me.IsActive = StrToBool(Fields(0))
            Me.SearchType = Fields(1)
            Me.VbCs = Fields(2)
            Me.Find = Fields(3)
            Me.Replace = Fields(4)
            Me.MatchCase = StrToBool(Fields(5))
            Me.IncludeComments = StrToBool(Fields(6))
            Me.IncludeStringLiterals = StrToBool(Fields(7))
            Me.MatchWord = StrToBool(Fields(8))
            Me.SearchWebFiles = StrToBool(Fields(9))

        End If
    End Sub

    Public Overrides Function ToString() As String
        Dim s As String
        s = BoolToStr(Me.IsActive)
        s &= vbTab & Me.SearchType
        s &= vbTab & Me.VbCs
        s &= vbTab & Me.Find
        s &= vbTab & Me.Replace
        s &= vbTab & BoolToStr(Me.MatchCase)
        s &= vbTab & BoolToStr(Me.IncludeComments)
        s &= vbTab & BoolToStr(Me.IncludeStringLiterals)
        s &= vbTab & BoolToStr(Me.MatchWord)
        s &= vbTab & BoolToStr(Me.SearchWebFiles)

        Return s
    End Function
    Private Function BoolToStr(ByVal b As Boolean) As String
        If b Then
            Return "T"
        Else
            Return "F"
        End If
    End Function
    ''' <summary>
    ''' Only an exact uppercase "T" reads as True; "t", "True" or an empty string all give False.
    ''' </summary>
    Private Function StrToBool(ByVal s As String) As Boolean
        If s = "T" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function Options() As String
        Dim s As String = ""
        ' Match Case is left out for regex rules. For example, MatchCase and MatchWord on a plain
        ' text rule give "Match Case, Match Whole Word", but on a regex rule just "Match Whole
        ' Word".
        If Me.SearchType <> "Regular expression" Then
            If Me.MatchCase Then s &= "Match Case"
        End If
        If Me.IncludeComments Then
            If s <> "" Then s &= ", "
            s &= "Include Comments"
        End If
        If Me.IncludeStringLiterals Then
            If s <> "" Then s &= ", "
            s &= "Include String Literals"
        End If
        If Me.MatchWord Then
            If s <> "" Then s &= ", "
            s &= "Match Whole Word"
        End If
        If Me.SearchWebFiles Then
            If s <> "" Then s &= ", "
            s &= "Search Web Files"
        End If
        Return s
    End Function
    Public Function IsVBReplacement() As Boolean
        ' Uppercasing makes the prefix test ignore case, so "vb" also counts. If VbCs is Nothing,
        ' as after a short input line, calling ToUpper throws.
        If Me.VbCs.ToUpper Like "VB*" Then Return True
        Return False
    End Function
    Public Function IsCSharpReplacement() As Boolean
        ' Any value not starting with VB counts as C#, including an empty string.
        Return Not IsVBReplacement()
    End Function
    Public Function IsPlainTextSearch() As Boolean
        Return Me.SearchType = "Plain text"
    End Function
    Public Function IsRegexSearch() As Boolean
        Return Me.SearchType = "Regular expression"
    End Function
    Public Function IsWildcardSearch() As Boolean
        Return Me.SearchType = "Wildcards (VB Like syntax)"
    End Function

    Public Function CreateListViewItem() As ListViewItem
        Try
            Dim l As New ListViewItem("")
            l.Checked = Me.IsActive
            l.SubItems.Add(Me.SearchType)
            ' Shows only the text before the first space of the language column, e.g. "ab cd"
            ' shows "ab".
            l.SubItems.Add(Split(Me.VbCs, " ")(0))
            l.SubItems.Add(Me.Find)
            l.SubItems.Add(Me.Replace)
            l.SubItems.Add(Me.Options)
            ' Tag receives a boxed copy of the structure, so later changes to this value reach the
            ' row only through another UpdateListViewItem call.
            l.Tag = Me
            Return l
        Catch ex As Exception
            HandleException(ex)
            Return Nothing
        End Try
    End Function
    Public Sub UpdateListViewItem(ByVal l As ListViewItem)
        Try
            l.Checked = Me.IsActive
            ' A row with fewer than six subitems throws here and goes to HandleException, leaving
            ' any fields set before the failure already changed.
            l.SubItems(1).Text = Me.SearchType
            l.SubItems(2).Text = Split(Me.VbCs, " ")(0)
            l.SubItems(3).Text = Me.Find
            l.SubItems(4).Text = Me.Replace
            l.SubItems(5).Text = Me.Options
            l.Tag = Me
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

End Structure
