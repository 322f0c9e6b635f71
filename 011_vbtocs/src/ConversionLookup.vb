''' <summary>
''' Maps keyword tokens to version-availability labels held in one shared dictionary, built lazily
''' by GetKeywordDictionary on first use and shared by every instance. Each instance stores one
''' upper-cased key. Its predicate methods first check that the key exists and then compare its
''' label, either exactly or by substring. Translate returns the label, or an "Unknown Token"
''' message when the key is absent. The shared TranslateKeywords instead scans free text for every
''' key it contains and joins their labels with "|". Set_KeywordDict replaces the table for all
''' instances.
''' </summary>
Public NotInheritable Class ConversionLookup
    ''' <summary>
    ''' Upper-cased by the constructor so it can match the upper-case keys under the dictionary's
    ''' default case-sensitive comparer.
    ''' </summary>
    Public _lookupKey As String

    Private Shared Function GetKeywordDictionary() As Dictionary(Of String, String)

        ' The table is built only when it is Nothing, so later calls return the same instance,
        ' including one installed through Set_KeywordDict.
        If _keywordDict Is Nothing Then
            _keywordDict = New Dictionary(Of String, String)

            ' Add throws ArgumentException on a duplicate key, so every key here must stay
            ' distinct.
            With _keywordDict
                .Add("CLASS", "VB.NET Only")
                .Add("COMPOUND_CA", "VB.NET Only")
                .Add("COMPOUND_STR", "VB.NET Only")
                .Add("CONSTRAINT", "VB.NET Only")
                .Add("CONTAINER", "VB.NET Only")
                .Add("MUST_OVERRI", "VB.NET Only")
                .Add("NAME_PREFIX", "VB.NET Only")
                .Add("NOT_NUMBER", "VB.NET Only")
                .Add("NOT_OVERRID", "VB.NET Only")
                .Add("OVERRIDABL", "VB.NET Only")
                .Add("OVERRIDDEN", "VB.NET Only")
                .Add("PARTIAL", "VB.NET >= 7.0")
                .Add("PRIVATE", "VB.NET Only")
                .Add("PROTECTED", "VB.NET Only")
                .Add("PROTOTYPE", "VB.NET Only")
                .Add("REQUIRED", "VB.NET Only")
                .Add("SESSION", "VB.NET Only")
                .Add("SHADOW", "VB.NET Only")
                .Add("SHARED", "VB.NET Only")
                .Add("STATIC_PROPERT", "VB.NET Only")
                .Add("STATIC", "VB.NET >= 7.0")
                .Add("STRUCTURE", "VB.NET Only")
                .Add("USERIDX", "VB.NET Only")
                .Add("USING", "VB.NET >= 7.0")
                .Add("WITH_EVENTS", "VB.NET Only")
                .Add("WRITE_ONLY", "VB.NET Only")
                .Add("KW_RUNTIME_CO", "VB.NET > 7.1")
                ' Multi-word keys overlap shorter ones: text containing "PARTIAL SUB" also
                ' contains "PARTIAL", so TranslateKeywords appends both labels.
                .Add("PARTIAL FUNCTION", "VB.NET >= 7.0")
                .Add("PARTIAL SUB", "VB.NET >= 7.0")
                .Add("KEY_30", "")
                .Add("KEY_31", "VB.NET Only")
                .Add("KEY_32", "VB.NET >= 7.0")
            End With
        End If
        Return _keywordDict
    End Function

    ''' <summary>
    ''' Passing Nothing makes the next GetKeywordDictionary call rebuild the default table.
    ''' </summary>
    Private Shared Sub Set_KeywordDict(ByVal value As Dictionary(Of String, String))
        _keywordDict = value
    End Sub

    Private Shared _keywordDict As Dictionary(Of String, String)

    Public Sub New(ByVal lookupKey As String)
        ' A Nothing key throws NullReferenceException here, and ToUpper uses the current culture.
        Me._lookupKey = lookupKey.ToUpper
    End Sub

    Public Function IsVBNetOnly() As Boolean
        ' Matches the whole description exactly; IsLaterThanVBNet71 below uses a substring match
        ' instead.
        If GetKeywordDictionary.ContainsKey(Me._lookupKey) AndAlso GetKeywordDictionary()(Me._lookupKey) = "VB.NET Only" Then
            Return True
        End If
        Return False
    End Function

    Public Function IsVBNet70OrLater() As Boolean
        ' Exact comparison: "static" becomes "STATIC" and returns True, while "CLASS" returns
        ' False.
        If GetKeywordDictionary.ContainsKey(Me._lookupKey) AndAlso GetKeywordDictionary()(Me._lookupKey) = "VB.NET >= 7.0" Then
            Return True
        End If
        Return False
    End Function

    Public Function IsLaterThanVBNet71() As Boolean

        ' Substring test rather than equality; among the shown entries only KW_RUNTIME_CO's label
        ' contains this text.
        If GetKeywordDictionary.ContainsKey(Me._lookupKey) AndAlso GetKeywordDictionary()(Me._lookupKey).Contains("VB.NET > 7.1") Then
            Return True
        End If
        Return False
    End Function

    Public Function HasMarkerTwo() As Boolean

        If GetKeywordDictionary.ContainsKey(Me._lookupKey) AndAlso GetKeywordDictionary()(Me._lookupKey).Contains("") Then
            Return True
        End If
        Return False
    End Function

    Public Function Translate() As String

        ' For example, New ConversionLookup("foo").Translate returns "Unknown Token: FOO".
        If GetKeywordDictionary.ContainsKey(Me._lookupKey) Then
            Return GetKeywordDictionary()(Me._lookupKey)
        Else
            Return "Unknown Token: " & Me._lookupKey
        End If
    End Function

    ''' <summary>
    ''' Unlike the instance methods, the text is not upper-cased before matching. For example,
    ''' "PRIVATE SHARED" yields "VB.NET Only|VB.NET Only", and repeated labels are not removed.
    ''' </summary>
    Public Shared Function TranslateKeywords(ByVal text As String) As String
        Dim verStr As String = String.Empty
        For Each Key As String In GetKeywordDictionary.Keys
            If InStr(text, Key) > 0 Then
                ' The separator is added only between labels, so text with no matching key returns
                ' String.Empty.
                If verStr.Length > 0 Then verStr &= "|"
                verStr &= GetKeywordDictionary()(Key)
            End If
        Next
        Return verStr
    End Function
End Class
