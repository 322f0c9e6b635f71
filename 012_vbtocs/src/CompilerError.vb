' Wraps one compiler diagnostic produced when the converted target-language output is compiled. It
' maps the diagnostic back to a project VB file and a target line, then tries to rewrite that
' line. A shared table, built by reflection, maps each error number to a concrete subclass.
' CreateCompilerErrorClass uses it to build the matching subclass, or DefaultCompilerError when
' none matches. The constructor finds the file, then the target line, then snapshots the texts.
' Fix calls the overridable ShouldFix and FixLine, falls back to candidate texts held in the
' target line's AvailableLines, and records a CompilerErrorFix. The UsedLines and AvailableLines
' sets live on the TargetLine, so every error on the same line shares them. Protected helpers
' parse the error text and the line text around the reported column so subclasses can infer names,
' argument positions and types.
Option Strict Off
Option Explicit On

''' <summary>
''' Concrete subclasses need two constructors: a parameterless one, which the registry scan calls to
''' read ErrorNumber, and one taking (CompilerError, VBProjectFile), which Activator calls in
''' CreateCompilerErrorClass.
''' </summary>
Public MustInherit Class CompilerError

    Inherits VBConverterObject

    ''' <summary>
    ''' Maps error-number strings to subclass Type objects; stays Nothing until ErrorClasses is
    ''' first read.
    ''' </summary>
    Private Shared m_ErrorClasses As Hashtable
    ''' <summary>
    ''' The raw diagnostic; its Line, Column, FileName, ErrorText and ErrorNumber drive file lookup,
    ''' line lookup, parsing and persistence.
    ''' </summary>
    Public w As System.CodeDom.Compiler.CompilerError
    Public Project As VBProjectFile
    ''' <summary>
    ''' Reset to False at the start of Fix and Refix; an overriding FixLine or RefixLine sets it
    ''' True to report that it produced new text.
    ''' </summary>
    Public Fixed As Boolean
    ''' <summary>
    ''' Nothing when the file or the line number could not be resolved, so most members guard
    ''' against it before use.
    ''' </summary>
    Public TargetLine As TargetLine
    Public FixMethod As ModFixMethod.FixMethod
    ''' <summary>
    ''' Snapshot of the target line text at construction; Fix changes TargetLine.Text but not this
    ''' field, so LineText and the column helpers keep reading the original text.
    ''' </summary>
    Private m_LineText As String
    Public CompilerErrorTypeId As Integer
    Public VBFile As VBFile
    ''' <summary>
    ''' Original VB line number and trimmed text, left at 0 and "" when no logical line can be read.
    ''' </summary>
    Public VBLineNbr As Integer
    Public VBLineText As String
    ''' <summary>
    ''' Both start as the trimmed snapshot text; UpdateFrom replaces them with a fix's before and
    ''' after text.
    ''' </summary>
    Public BeforeLineText As String
    Public AfterLineText As String
    Public NbrUsedLines As Integer
    Public NbrAvailableLines As Integer
    ''' <summary>
    ''' Set by InsertConversionNote and written out only when InsertNote is called.
    ''' </summary>
    Public Note As ConversionNote


    ''' <summary>
    ''' PopulateErrorClasses calls this on an instance built with the parameterless constructor, so
    ''' overrides must not depend on w, Project or any other field.
    ''' </summary>
    Public MustOverride Function ErrorNumber() As String

    ''' <summary>
    ''' Leaves every field at its default; used by the registry scan and then chained from the main
    ''' constructor.
    ''' </summary>
    Protected Sub New()
    End Sub

    ''' <summary>
    ''' The order matters: FindTargetLine reads VBFile, and m_LineText and LogicalLine both need
    ''' TargetLine, so the file is resolved first.
    ''' </summary>
    Protected Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
        Me.New()
        Me.w = ce
        Me.Project = project

        VBFile = FindVBFile()
        TargetLine = FindTargetLine()
        If Not TargetLine Is Nothing Then
            m_LineText = TargetLine.Text
        Else
            m_LineText = ""
        End If
        ' The type id depends on both the error number and the warning flag, so a warning and an
        ' error with the same number can get different ids.
        CompilerErrorTypeId = ModDatabase.GetCompilerErrorTypeId(ce.ErrorNumber, ce.IsWarning)

        VBLineNbr = 0
        VBLineText = ""
        ' Any failure while reading the logical line is swallowed, leaving the VB line number at 0
        ' and its text empty.
        Try
            If Not LogicalLine() Is Nothing Then
                VBLineNbr = LogicalLine.OriginalLineNumber()
                VBLineText = LogicalLine().Text.Trim()
            End If
        Catch
        End Try

        BeforeLineText = Trim(m_LineText)
        AfterLineText = BeforeLineText

    End Sub

    Public Sub UpdateFrom(ByVal c As CompilerErrorFix)
        FixMethod = c.CompilerError.FixMethod
        BeforeLineText = Trim(c.TextBefore)
        AfterLineText = Trim(c.TextAfter)
        NbrUsedLines = c.NbrUsedLines
        NbrAvailableLines = c.NbrAvailableLines
        If Not Note Is Nothing AndAlso Note.UpdateAfterFix Then
            Note.AfterLineText = AfterLineText
        End If
    End Sub

    Public Overridable Function IsPostFormattingCompilerError() As Boolean
        Return False
    End Function

    Public Function VBFileId() As Integer
        If Me.VBFile Is Nothing Then
            Return 0
        Else
            Return Me.VBFile.Id
        End If
    End Function

    Public Overridable Function ShouldIgnore() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Lines that are comment statements are never rewritten; with no target line the answer is
    ''' still True, and Fix then depends on what FixLine returns.
    ''' </summary>
    Public Overridable Function ShouldFix() As Boolean
        If Not Me.TargetLine Is Nothing AndAlso Me.TargetLine.IsCommentStatement() Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Lets a subclass keep its FixLine result even when that exact text is already in the line's
    ''' UsedLines.
    ''' </summary>
    Protected Overridable Function ForceFix() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Looks up the subclass by the diagnostic's error-number string and builds it through its (ce,
    ''' project) constructor. If Activator or that constructor throws, the exception is logged and a
    ''' DefaultCompilerError is returned instead, so callers always get a non-Nothing object.
    ''' </summary>
    Public Shared Function CreateCompilerErrorClass(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile) As CompilerError

        Try
            If ErrorClasses.ContainsKey(ce.ErrorNumber) Then
                Dim t As Type = CType(ErrorClasses(ce.ErrorNumber), Type)
                Dim args() As Object = {ce, project}
                Return CType(Activator.CreateInstance(t, args), CompilerError)
            Else
                Return CType(New DefaultCompilerError(ce, project), CompilerError)
            End If
        Catch e As Exception
            HandleException(e)
            Return CType(New DefaultCompilerError(ce, project), CompilerError)
        End Try

    End Function


    ''' <summary>
    ''' The table is assigned before PopulateErrorClasses runs, so the scan's own reads of
    ''' ErrorClasses reach the same table instead of starting a second scan.
    ''' </summary>
    Public Shared ReadOnly Property ErrorClasses() As Hashtable
        Get
            If m_ErrorClasses Is Nothing Then
                m_ErrorClasses = New Hashtable
                PopulateErrorClasses()
            End If
            Return m_ErrorClasses
        End Get
    End Property

    Private Shared Sub PopulateErrorClasses()
        Dim assem As System.Reflection.Assembly = GetType(CompilerError).Assembly
        Dim t As Type
        Dim ce As CompilerError
        For Each t In GetTypes(assem)
            If t.IsSubclassOf(GetType(CompilerError)) AndAlso Not t.IsAbstract Then 'must be concrete (non-abstract) subclass
                Try
                    ' The instance exists only to read ErrorNumber. Hashtable.Add throws on a
                    ' duplicate number; that is caught and logged, so the first subclass scanned
                    ' for a number keeps it.
                    ce = CType(Activator.CreateInstance(t), CompilerError)
                    ErrorClasses.Add(ce.ErrorNumber, t)
                Catch e As Exception
                    HandleException(e)
                End Try
            End If
        Next

    End Sub

    ''' <summary>
    ''' Uses w.Line as the key into the file's target lines. A missing file or a line number of 0
    ''' gives Nothing, and any exception is logged against the project.
    ''' </summary>
    Public Function FindTargetLine() As TargetLine
        Try
            Dim sourceFile As VBFile = Me.VBFile
            If sourceFile Is Nothing Then Return Nothing
            Dim pos As Integer = Me.w.Line
            If pos = 0 Then Return Nothing
            Dim tl As TargetLine = sourceFile.TargetLine(pos)
            Return tl
        Catch e As Exception
            HandleException(Me.Project, e)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Tries ever-looser matches between the diagnostic's file name and the keys of
    ''' Project.vbFiles: a full path under the target directory, then a last-segment match with .CLS
    ''' handling, then an exact or suffix match, then a bare file-name match. When all fail it logs
    ''' the miss and returns Nothing.
    ''' </summary>
    Public Function FindVBFile() As VBFile
        'If it is not found, I log it

        'Try to find by full-name:

        If Me.Project.IsVBScriptProject() Then
            ' A VBScript project returns the first file the dictionary enumerates, without using
            ' the file name.
            For Each vbscript As VBScriptFile In Me.Project.VbFiles.Values
                Return CType(vbscript, VBFile)
            Next
        End If

        Dim f As String
        f = Me.w.FileName
        If f = "" Then
            Return Nothing
        End If

        ' A second character of ":" marks a drive-letter path such as "C:\x.cs", which is treated
        ' as a full name whatever the project type.
        Dim fullNameMayBeGivenInErrorMsg As Boolean = Me.Project.IsNotVS2003()
        If f.Length > 1 AndAlso Mid(f, 2, 1) = ":" Then
            fullNameMayBeGivenInErrorMsg = True
        End If
        If fullNameMayBeGivenInErrorMsg AndAlso Not Me.Project Is Nothing Then

            ' Example: with TargetDirectory "C:\OUT\" (7 characters) and f
            ' "C:\out\Forms\Form1.cs", Mid from 8 gives "Forms\Form1.cs". Removing the extension
            ' and the character before it, then adding ".VB", gives "FORMS\FORM1.VB".
            If f.ToUpper Like Me.Project.TargetDirectory.ToUpper & "*" Then
                f = Mid(f, Me.Project.TargetDirectory.Length + 1)
                f = Left(f.ToUpper, f.Length - TargetLanguageFileExtension.Length - 1) & ".VB" 'change extension
                ' The project keys are tried first with the .VB name and then with the same name
                ' ending in .CLS.
                If Me.Project.vbFiles.ContainsKey(f) Then
                    Return CType(Me.Project.vbFiles(f), VBFile)
                ElseIf Me.Project.vbFiles.ContainsKey(Replace(f, ".VB", ".CLS")) Then
                    Return CType(Me.Project.vbFiles(Replace(f, ".VB", ".CLS")), VBFile)
                End If
                'didn't find it by full-name, but I know that they gave me a full name.
                fullNameMayBeGivenInErrorMsg = False
            End If
        End If
        Dim vbIndex As Integer
        If fullNameMayBeGivenInErrorMsg Then
            ' When the path contains the target-language directory between backslashes, f is cut
            ' at that position to leave a project-relative remainder.
            vbIndex = InStr(f, "\" & TargetLanguageDirectory & "\")
            If vbIndex Then
                f = Mid(f, vbIndex + 4)
            End If
            ' Mid from 12 skips the 11 characters of "Properties\", so
            ' "Properties\AssemblyInfo.cs" becomes "My Project\AssemblyInfo.cs".
            If f.ToUpper Like "PROPERTIES\*" Then
                f = "My Project\" & Mid(f, 12)
            End If
        Else
            ' Only the part up to the first backslash is removed: "Forms\Form1.cs" becomes
            ' "Form1.cs", and "a\b\c.cs" becomes "b\c.cs".
            vbIndex = InStr(f, "\")
            If vbIndex Then
                f = Right(f, f.Length - vbIndex)
            End If
        End If
        ' Every path through the code above reaches here with f uppercased and ending in ".VB",
        ' which the key comparisons below rely on.
        f = Left(f.ToUpper, f.Length - TargetLanguageFileExtension.Length - 1) & ".VB"

        Dim keys() As String

        'Try to find by file-name + w/o knowledge of directory.  Look for a one-to-one match with f:
        ' -->  part of the reason I don't use Me.Project.vbFiles.ContainsKey() is because of web or control
        'generated files.  I could hit a */xyz.cls before I hit a */xyz.vb in the loop below.  Hence, I have
        'three different loops:  first, I look for a match on filename, in particular for */xyz.cls to match
        'to */abc/xyz.vb.  Note that I do not look for this needed-match with the .designer.vb generated extension.
        'Second, I look for .vb on the exact compilerError.W.Filename.  Finally, I look for a match on the
        'file name alone.


        For Each key As String In Me.Project.vbFiles.Keys
            ' Both tests compare against the last segment of f. The .CLS test rewrites the whole
            ' key, so "FORM1.CLS" becomes "FORM1.VB" and can match a file name such as
            ' "X\FORM1.VB".
            keys = f.Split("\")
            If key Like "*.CLS" AndAlso Left(key, key.Length - 3) & "VB" = keys(UBound(keys)) Then
                Return CType(Me.Project.VbFiles(key), VBFile)
            ElseIf key.ToUpper = keys(UBound(keys)) Then
                Return CType(Me.Project.VbFiles(key), VBFile)
            End If
        Next

        'didn't find it by full-name or most recent directory-name + filename.
        'Try to find by filename w/o any knowledge of any directory.
        ' -->  in particular, for control or webform generated xyz.designer.vb, the error msg does not include the designer
        'extension: for example, the file name may be Form1.Designer.vb but the error message may be "Form1.vb".

        If Not Me.Project.vbFiles.ContainsKey(f) Then
            For Each key As String In Me.Project.vbFiles.Keys
                ' The pattern "*\" & f matches a key whose last path segment is f, in any
                ' directory.
                If key = f.ToUpper OrElse key Like "*\" & f.ToUpper Then
                    Return CType(Me.Project.vbFiles(key), VBFile)
                End If
            Next
        Else
            Return CType(Me.Project.vbFiles(f), VBFile)
        End If

        'didn't find it
        For Each key As String In Me.Project.vbFiles.Keys
            ' Compares only the last path segments, so key "Forms\Sub\Form1.vb" matches f
            ' "OTHER\FORM1.VB".
            Dim keys1() As String = CType(key, String).Split("\")
            Dim keys2() As String = f.Split("\")
            If keys1(UBound(keys1)).ToUpper = keys2(UBound(keys2)) Then
                Return CType(Me.Project.VbFiles(key), VBFile)
            End If
        Next

        'still didn't find it

        If Not Me.Project Is Nothing Then
            ' Records the unresolved name against the project so the miss can be reported later.
            InsertProjectGroupProject("Compiler Error Filename Not Found", Me.Project.Id)
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' AvailableLines and UsedLines are dictionaries used as sets, with each text as both key and
    ''' value. A candidate is added only if it is in neither set, so a text already tried is never
    ''' offered again.
    ''' </summary>
    Protected Sub AddAvailableLine(ByVal line As String)
        If Not Me.TargetLine Is Nothing AndAlso Not Me.TargetLine.UsedLines.ContainsKey(line) AndAlso Not Me.TargetLine.AvailableLines.ContainsKey(line) Then
            Me.TargetLine.AvailableLines.Add(line, line)
            '' don't raise conversion status event though, because too many of them
        End If
    End Sub

    ''' <summary>
    ''' Moves a text from the candidate set to the used set; with no target line it does nothing.
    ''' </summary>
    Protected Sub AddUsedLine(ByVal line As String)
        If Not Me.TargetLine Is Nothing Then
            If Not Me.TargetLine.UsedLines.ContainsKey(line) Then
                Me.TargetLine.UsedLines.Add(line, line)
            End If
            If Me.TargetLine.AvailableLines.ContainsKey(line) Then
                Me.TargetLine.AvailableLines.Remove(line)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the replacement text, applies it to the target line and records the change. The
    ''' default error class takes the first candidate the AvailableLines enumeration yields, or
    ''' gives up. Other classes use FixLine, fall back to the first candidate when FixLine did not
    ''' set Fixed, and reject a FixLine text already in UsedLines unless ForceFix holds. Returns
    ''' Fixed, or False on any exception.
    ''' </summary>
    Public Function Fix() As Boolean

        Try

            If Not Me.ShouldFix() Then Return False

            Dim targetLineText As String = ""
            Me.Fixed = False
            Dim startTicks As Long = Now.Ticks
            Dim target As TargetLine = Me.TargetLine
            If Me.IsDefaultCompilerError() Then
                'because the error class is used to create default compiler errors
                'that have not yet been categorized, that don't have an Id to be
                'inserted into vb_compilererror.  This is because the fix class
                'was never created.
                If Not target Is Nothing AndAlso target.AvailableLines.Count > 0 Then
                    ' For Each with an immediate Exit For reads the first key the dictionary
                    ' enumerates.
                    For Each targetLineText In target.AvailableLines.Keys
                        Exit For
                    Next
                    Me.Fixed = True
                Else
                    Return False
                End If
            Else
                targetLineText = Me.FixLine()
                If Not Me.Fixed AndAlso Not target Is Nothing AndAlso target.AvailableLines.Count > 0 Then
                    For Each targetLineText In target.AvailableLines.Keys
                        Exit For
                    Next
                    Me.Fixed = True
                ElseIf Not target Is Nothing AndAlso Me.Fixed AndAlso target.UsedLines.ContainsKey(targetLineText) AndAlso Not ForceFix() Then
                    If target.AvailableLines.Count > 0 Then
                        For Each targetLineText In target.AvailableLines.Keys
                            Exit For
                        Next
                    Else
                        Return False
                    End If
                End If
            End If

            ' The chosen text is marked used even when Fixed is False, so a later attempt on this
            ' line cannot offer it again.
            Me.AddUsedLine(targetLineText)

            If Me.Fixed Then
                ' The counts are read after AddUsedLine, so they already include the text just
                ' chosen.
                Dim f As New CompilerErrorFix()
                f.TextAfter = targetLineText
                f.CompilerError = Me
                If Not Me.TargetLine Is Nothing Then
                    f.NbrAvailableLines = Me.TargetLine.AvailableLines.Count
                    f.NbrUsedLines = Me.TargetLine.UsedLines.Count
                Else
                    f.NbrUsedLines = 0
                    f.NbrAvailableLines = 0
                End If

                If Not target Is Nothing Then
                    ' TextBefore is the line's current text, which may already carry earlier
                    ' fixes, unlike m_LineText; Fixes keeps the history that LastCompilerErrorFix
                    ' reads.
                    f.TextBefore = Me.TargetLine.Text
                    Me.TargetLine.Fixes.Add(f)
                    Me.TargetLine.Text = targetLineText
                End If
                ' Fix records are persisted only outside VBScript projects.
                If Not Me.Project.IsVBScriptProject() Then
                    f.Update()
                End If
            End If

            Fix = Me.Fixed

        Catch e As Exception
            HandleException(Me.Project, e)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The base version returns the snapshot text without setting Fixed, so Refix changes nothing
    ''' unless a subclass overrides it.
    ''' </summary>
    Public Overridable Function RefixLine() As String
        Return LineText()
    End Function

    ''' <summary>
    ''' Unlike Fix, this never falls back to candidate texts or touches UsedLines. TextBefore is the
    ''' construction-time snapshot rather than the current line text, and the fix is always
    ''' persisted.
    ''' </summary>
    Public Function Refix() As Boolean

        Try

            If Me.TargetLine Is Nothing Then Return False
            Me.Fixed = False
            Dim targetLineText As String = Me.RefixLine()
            If Me.Fixed Then
                Dim f As New CompilerErrorFix()
                f.TextAfter = targetLineText
                f.TextBefore = Me.LineText()
                f.CompilerError = Me
                Me.TargetLine.Fixes.Add(f)
                Me.TargetLine.Text = targetLineText
                f.Update()
            End If

            Refix = Me.Fixed

        Catch e As Exception
            HandleException(Me.Project, e)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The base version does not set Fixed, so Fix falls back to the first candidate in
    ''' AvailableLines when there is one.
    ''' </summary>
    Public Overridable Function FixLine() As String
        Return LineText()
    End Function

    Public Function Column() As Integer
        'column seems to be more to the right than it actually is, but could vary based upon format of
        'the source code file for an indent or beginning string...
        Return Me.w.Column
    End Function

    Public Function ErrorText() As String
        Return Me.w.ErrorText
    End Function

    ''' <summary>
    ''' Zero-based word index over the error text split on single spaces; two spaces in a row yield
    ''' an empty word. Example: for "'x' is not declared", word 0 becomes "x" once the quotes are
    ''' removed, and an index past the end returns "".
    ''' </summary>
    Protected Function ErrorTextWord(ByVal wordNbr As Integer) As String
        Try
            Dim words() As String = ErrorText.Trim().Split(" ")
            If UBound(words) < wordNbr Then Return ""
            Dim word As String
            word = words(wordNbr).Trim()
            'Library's use such single quotes, as do control variable names, but they confuse things in compilerErrors, so I'll remove them.
            word = Replace(word, "'", "")

            ' VB's Replace returns Nothing for an empty input, so this turns an empty word back
            ' into "".
            If word Is Nothing Then
                word = ""
            End If
            Return word
        Catch e As Exception
            HandleException(e)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Punctuation stays attached: for an error text ending in "'Integer'.", the result is
    ''' "Integer.".
    ''' </summary>
    Protected Function LastErrorTextWord() As String
        Try
            Dim words() As String = ErrorText.Trim().Split(" ")
            Dim word As String
            word = words(UBound(words)).Trim()
            'Library's use such single quotes, as do control variable names, but they confuse things in compilerErrors, so I'll remove them.
            word = Replace(word, "'", "")
            If word Is Nothing Then
                word = ""
            End If
            Return word
        Catch e As Exception
            HandleException(e)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Column is 1-based. For "abc.def(x)" and column 5, Left takes 4 characters, giving "abc.";
    ''' column 1 or less gives "".
    ''' </summary>
    Protected Function LineBeforeColumn() As String
        Try
            If Me.Column <= 1 Then
                Return ""
            Else
                Return Left(LineText, Column - 1)
            End If
        Catch e As Exception
            HandleException(e)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Includes the character at the column: for "abc.def(x)" and column 5 it gives "def(x)".
    ''' Column 0 gives "", and any exception is logged and gives "".
    ''' </summary>
    Protected Function LineAfterColumn() As String
        Try
            If Me.Column = 0 Then
                Return ""
            Else
                Return Mid(LineText, Column)
            End If
        Catch e As Exception
            HandleException(e)
            Return ""
        End Try
    End Function

    Public Function LineText() As String
        If m_LineText Is Nothing Then Return ""
        Return m_LineText
    End Function

    ''' <summary>
    ''' Strips CompilerErrorPrefix and converts the rest; a value that is not numeric after
    ''' stripping gives 0.
    ''' </summary>
    Public Function ErrorNumberAsInteger() As Integer

        Dim e As String = Me.w.ErrorNumber
        e = Replace(e, CompilerErrorPrefix, "")
        If e Is Nothing OrElse Not IsNumeric(e) Then
            Return 0
        Else
            Return CInt(e)
        End If

    End Function
    Public Function ErrorNumberForSorting() As Integer
        'treat some errors earlier in this set or fix passes to avoid their being fixed earlier in list of a latter error
        'which later becomes uneeded after the earlier error is fixed.
        'the errors treated may vary...but the most significant of which may be:

        'a)
        'renamed 'this' to 'me', therefore eliminated another compiler error, and new line of text,
        'but the error is circumvented in compareErrorsByEntryAndLine() because the lines lengths
        'change before the error is address thanks to this error first
        'b)
        'source line too long
        'thereby avoiding many more custom and compile errors if these are fixed before the others.

        Dim n As Integer = Me.ErrorNumberAsInteger()
        ' Maps 104 to -2 and 1031 to -1, so an ascending sort puts 104 first, then 1031, then all
        ' other numbers in order.
        If n = 1031 Then
            n = -1
        ElseIf n = 104 Then
            'need to fix this earlier so that source lines are not too long, which avoids needing another compilerError
            'to fix a Reference Type to Value Type comparison design limitation
            n = -2
        End If
        Return n

    End Function

    ''' <summary>
    ''' Returns the newest fix on the shared target line, which may belong to a different error on
    ''' that line.
    ''' </summary>
    Public Function LastCompilerErrorFix() As CompilerErrorFix
        If Me.TargetLine Is Nothing Then Return Nothing
        If Me.TargetLine.Fixes Is Nothing Then Return Nothing 'maybe this should have been an exception
        If Me.TargetLine.Fixes.ContentsCount = 0 Then Return Nothing
        Return CType(Me.TargetLine.Fixes.Last, CompilerErrorFix)
    End Function

    Protected Sub ErrorFixingCompilerError(ByVal msg As String)
        Me.Project.RaiseConversionEvent(ConversionEventType.ErrorFixingCompilerError, Me, Nothing, msg)
    End Sub

    ''' <summary>
    ''' A Nothing VBFile makes the property access throw, which is caught and returned as Nothing.
    ''' </summary>
    Public Function TargetLines() As TargetLineCollection
        Try
            Return Me.VBFile.TargetLines
        Catch
            Return Nothing
        End Try
    End Function

    Public Sub PackLines()
        Dim lines As TargetLineCollection = TargetLines()
        If Not lines Is Nothing Then
            lines.PackLines()
        End If
    End Sub

    Public Function LogicalLine() As LogicalLine
        Dim t As TargetLine = Me.TargetLine
        If t Is Nothing Then Return Nothing
        Return t.LogicalLine
    End Function

    ''' <summary>
    ''' Skipped for files generated from web files and for *.DESIGNER.VB files. Notes made here are
    ''' flagged so UpdateFrom later copies the fixed text into them.
    ''' </summary>
    Protected Sub InsertConversionNote(ByVal noteType As ConversionNoteType)

        If Not Me.VBFile Is Nothing Then
            If Me.VBFile.GeneratedFromWebFile Then Exit Sub
            If Me.VBFile.FileNameWithoutDirectory().ToUpper Like "*.DESIGNER.VB" Then Exit Sub
        End If
        InsertConversionNote(noteType, Me.VBFileId, Me.Project.Id, Me.w.Line, Me.BeforeLineText, Me.AfterLineText, Me.VBLineNbr, Me.VBLineText, True)
        Me.Project.RaiseConversionEvent(ConversionEventType.ConversionNote, noteType, Nothing, "")

    End Sub

    ''' <summary>
    ''' Takes an explicit after-text that later fixes do not overwrite; unlike the one-argument form
    ''' it does not skip designer files.
    ''' </summary>
    Protected Sub InsertConversionNote(ByVal noteType As ConversionNoteType, ByVal afterLineText As String)
        If Not Me.VBFile Is Nothing AndAlso Me.VBFile.GeneratedFromWebFile Then Exit Sub
        InsertConversionNote(noteType, Me.VBFileId, Me.Project.Id, Me.w.Line, Me.BeforeLineText, afterLineText, Me.VBLineNbr, Me.VBLineText, False)
        Me.Project.RaiseConversionEvent(ConversionEventType.ConversionNote, noteType, Nothing, "")

    End Sub

    Protected Sub InsertConversionNote(ByVal noteType As ConversionNoteType, ByVal fileId As Integer, ByVal projectId As Integer, ByVal lineNbr As Integer, ByVal beforeLineText As String, ByVal afterLineText As String, ByVal vbLineNbr As Integer, ByVal vbLineText As String)
        If Not Me.VBFile Is Nothing AndAlso Me.VBFile.GeneratedFromWebFile Then Exit Sub
        InsertConversionNote(noteType, fileId, projectId, lineNbr, beforeLineText, afterLineText, vbLineNbr, vbLineText, False)
        Me.Project.RaiseConversionEvent(ConversionEventType.ConversionNote, noteType, Nothing, "")
    End Sub

    ''' <summary>
    ''' Null texts become "" before the note is built. Each call replaces Me.Note, and nothing is
    ''' stored until InsertNote runs; a failure is logged and leaves the previous note in place.
    ''' </summary>
    Private Sub InsertConversionNote(ByVal conversionNoteTypeId As ConversionNoteType, ByVal fileId As Integer, ByVal projectId As Integer, ByVal lineNbr As Integer, ByVal beforeLineText As String, ByVal afterLineText As String, ByVal vbLineNbr As Integer, ByVal vbLineText As String, ByVal updateAfterFix As Boolean)
        Try

            If beforeLineText Is Nothing Then beforeLineText = ""
            If afterLineText Is Nothing Then afterLineText = ""
            If vbLineText Is Nothing Then vbLineText = ""
            Dim cn As New ConversionNote(conversionNoteTypeId, fileId, projectId, lineNbr, beforeLineText, afterLineText, vbLineNbr, vbLineText, updateAfterFix)
            Me.Note = cn
        Catch e As Exception
            HandleException(e)
        End Try
    End Sub

    Public Sub Insert()
        Try
            ' Persists the diagnostic together with the mapped file, the compiler pass number, the
            ' before and after texts, the candidate counts and the fix method as an integer.
            InsertCompilerError(Project.Id, VBFileId(), CompilerErrorTypeId, Project.Compiler.PassNbr, Me.w.Column, Me.w.ErrorNumber, Me.w.ErrorText, Me.w.FileName, Me.w.IsWarning, Me.w.Line, Me.VBLineNbr, Me.VBLineText, Me.BeforeLineText, Me.AfterLineText, Me.NbrUsedLines, Me.NbrAvailableLines, CInt(Me.FixMethod))
        Catch e As Exception
            HandleException(e)
        End Try
    End Sub

    Public Function AvailableLineCount() As Integer
        If Me.TargetLine Is Nothing Then Return 0
        Return Me.TargetLine.AvailableLines.Count
    End Function

    Public Sub InsertNote()
        If Me.Note Is Nothing Then Return
        Me.Note.Insert()
    End Sub

    ''' <summary>
    ''' Case-insensitive match on token values across the whole logical line; an empty list is
    ''' returned when there is no logical line.
    ''' </summary>
    Protected Function TokensFor(ByVal identifier As String) As ArrayList
        Dim ret As New ArrayList
        Dim ll As LogicalLine = Me.LogicalLine
        If ll Is Nothing Then Return ret
        For Each t As Token In ll.Tokens.Contents
            If t.Value.ToUpper = identifier.ToUpper Then
                ret.Add(t)
            End If
        Next
        Return ret
    End Function

    Protected Function IdentifierReferenceTokensFor(ByVal identifier As String) As ArrayList
        Dim ret As New ArrayList
        Dim t As Token
        For Each t In Me.TokensFor(identifier)
            If t.IsIdentifierReferenceToken Then
                ret.Add(t)
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Returns the definition of the first matching reference token that has one, or Nothing.
    ''' </summary>
    Protected Function IdentifierReferenceTokenDefinitionFor(ByVal identifier As String) As IIdentifierDefinition
        Dim t As IdentifierReferenceToken
        For Each t In Me.IdentifierReferenceTokensFor(identifier)
            If t.Definition IsNot Nothing Then
                Return t.Definition
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Decided by the first reference token whose definition is a variable, argument or property. A
    ''' variable or property declared ReadOnly gives False and any other gives True; no such token
    ''' gives False. Exceptions are logged and give False.
    ''' </summary>
    Protected Function CanBePassedAsRefArgument(ByVal arg As String) As Boolean
        Try
            For Each t As IdentifierReferenceToken In Me.IdentifierReferenceTokensFor(arg)
                Dim def As IIdentifierDefinition = t.Definition
                If def IsNot Nothing AndAlso (def.isVariableNameToken OrElse def.isArgumentNameToken OrElse def.IsPropertyNameToken) Then
                    If def.IsVariableNameToken Then
                        Dim vcnt As VariableNameToken = CType(def, VariableNameToken)
                        If vcnt.Definition IsNot Nothing AndAlso vcnt.Definition.Line IsNot Nothing AndAlso vcnt.Definition.Line.Modifiers IsNot Nothing Then
                            If vcnt.Definition.Line.Modifiers.IsReadOnly Then
                                Return False
                            End If
                        End If
                    ElseIf def.IsPropertyNameToken Then
                        Dim pnt As PropertyNameToken = CType(def, PropertyNameToken)
                        If pnt.LogicalLine IsNot Nothing AndAlso CType(pnt.LogicalLine, PropertyLine).Modifiers IsNot Nothing Then
                            If CType(pnt.LogicalLine, PropertyLine).Modifiers.IsReadOnly Then
                                Return False
                            End If
                        End If
                    End If
                    Return True
                End If
            Next
            Return False
        Catch e As Exception
            HandleException(e)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' A literal's type wins. Otherwise a variable is followed to its declared type name and then
    ''' to that type's definition; only an external object with a known .NET type yields that type's
    ''' FullName. Everything else gives "object".
    ''' </summary>
    Protected Function IdentifierType(ByVal identifier As String) As String
        Dim cntype As String = ConstantType(identifier)
        If cntype <> "" Then
            Return cntype
        End If
        Dim tlf As IIdentifierDefinition = Me.IdentifierReferenceTokenDefinitionFor(identifier)
        If tlf IsNot Nothing AndAlso tlf.isVariableNameToken Then
            tlf = CType(tlf, VariableConstantNameToken).Type
            If tlf IsNot Nothing AndAlso tlf.IsTypeNameToken Then
                tlf = CType(tlf, TypeNameToken).Definition
                If tlf IsNot Nothing AndAlso tlf.IsExternalObject AndAlso tlf.Type IsNot Nothing Then
                    Return tlf.Type.FullName
                End If
            End If
        End If
        Return "object"
    End Function

    ''' <summary>
    ''' Returns target-language type names for literal text: quoted text gives "string", exactly
    ''' lowercase true or false gives "bool", numbers give "int" or, when a "." is present, "double"
    ''' (e.g. "42" gives "int", "3.5" gives "double"), and date text or DateTime.Now gives
    ''' "DateTime". Anything else gives "", meaning not a literal.
    ''' </summary>
    Private Function ConstantType(ByVal identifier As String) As String
        If identifier.Trim Like """*""" Then
            Return "string"
        ElseIf identifier = "true" OrElse identifier = "false" Then
            Return "bool"
        ElseIf IsNumeric(identifier) Then
            Dim c As String
            For i As Integer = 1 To identifier.Length
                c = Mid(identifier, i, 1)
                If Not IsDigit(c) AndAlso c <> "+" AndAlso c <> "-" AndAlso c = "." Then
                    Return "double"
                End If
            Next i
            Return "int"
        ElseIf IsDate(identifier) OrElse identifier = "DateTime.Now" Then
            Return "DateTime"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Guesses the target type of the argument starting at the error column. It tries a literal
    ''' first, then the declared type of that parameter position in the enclosing call, then the
    ''' identifier's routine return type or token type, and finally "object".
    ''' </summary>
    Protected Function ArgumentType() As String

        Try
            Dim argument As String = Me.lineAfterColumn
            Dim arg As String = Left(argument, ArgLength(argument))

            'guess the type from a constant first to avoid the need to convert
            Dim constType As String = ConstantType(arg)
            If constType <> "" Then
                Return constType
            End If

            Dim argNbr As Integer = 0
            Dim methodName As String = ""

            Me.DetermineArgNbrAndMethodName(argNbr, methodName)

            ' The first argument of StringType.MidStmtStr is treated as a string without any token
            ' lookup.
            If methodName = "StringType.MidStmtStr" AndAlso argNbr = 1 Then
                Return "string"
            ElseIf methodName <> "" Then
                ' return type of method
                For Each t As IdentifierReferenceToken In Me.IdentifierReferenceTokensFor(methodName)
                    If t.CallingArgumentsCount >= argNbr Then
                        ' argNbr is 1-based and CallingArguments is indexed from zero; the first
                        ' reference that has enough arguments decides the type.
                        Dim callingArgs As CallingArgumentTokenCollection = CType(t.CallingArguments.Item(argNbr - 1), CallingArgumentTokenCollection)
                        Return callingArgs.TypeToTargetType(False)
                    End If
                Next

            End If

            ' return type of variable
            For Each t As IdentifierReferenceToken In Me.IdentifierReferenceTokensFor(arg)
                If t.Definition IsNot Nothing Then
                    Dim logLine As LogicalLine = t.Definition.LogicalLine
                    ' When the identifier names a routine, its declared return type is used
                    ' instead of the token's type.
                    If logLine IsNot Nothing AndAlso logLine.IsRoutineLineAbstract Then
                        Return CType(logLine, RoutineLineAbstract).ReturnTypeString
                    End If
                End If
                If t.Type IsNot Nothing Then
                    Return CType(t.Type, IVBConverterObject).ToTargetLanguage("")
                End If
            Next
            Return "object"
        Catch e As Exception
            HandleException(e)
            Return "object"
        End Try

    End Function

    Private Sub DetermineArgNbrAndMethodName(ByRef argNbr As Integer, ByRef methodName As String)
        ' Passes the trimmed text left of the error column, so the scan starts at the last
        ' non-blank character.
        DetermineArgNbrAndMethodName(Me.lineBeforeColumn.Trim, argNbr, methodName)
    End Sub

    ''' <summary>
    ''' Scans right to left from the column, keeping nesting counts where a closer decrements and an
    ''' opener increments, so a positive count marks an unmatched opener. Commas at depth zero count
    ''' the arguments before the column, and x counts the characters consumed. The scan stops at the
    ''' first unmatched opener or at a depth-zero separator or operator. Example: "Foo(a, b," stops
    ''' at "(" with two commas and x = 5, giving argNbr 3 and method name "Foo".
    ''' </summary>
    Private Sub DetermineArgNbrAndMethodName(ByVal lbc As String, ByRef argNbr As Integer, ByRef methodName As String)
        Try
            Dim ch As Char ' actual character in string (one at a time)
            Dim prev As Char ' prior character in string
            Dim nxt As Char ' next character in string
            Dim parenCount As Integer
            Dim bracketCount As Integer
            Dim bracesCount As Integer
            Dim cmaCount As Integer
            Dim openQuote As Boolean ' if an open quote set true and reset to false at end of quote
            Dim i As Integer
            Dim x As Integer
            For i = lbc.Length - 1 To 0 Step -1
                ch = lbc.Chars(i)
                If i > 0 Then ' do not overwrite actual previous character with last character to avoid needlessly checking length of lbc > 1
                    prev = lbc.Chars(i - 1)
                Else
                    prev = " "
                End If
                If i < lbc.Length - 1 Then ' do not  overwrite actual next character with last character to avoid needlessly checking length of lbc > 1
                    nxt = lbc.Chars(i + 1)
                Else
                    nxt = " "
                End If
                Select Case ch
                    Case """"c
                        ' Brackets, commas and operators inside a quoted string do not affect the
                        ' counts, because each case checks openQuote.
                        openQuote = Not openQuote
                        x += 1
                        '  stop checking anything in quotes
                    Case "("c
                        If Not openQuote Then
                            parenCount += 1
                            If parenCount > 0 AndAlso bracketCount = 0 AndAlso bracesCount = 0 Then
                                Exit For
                            End If
                        End If
                        x += 1
                    Case ")"c
                        If Not openQuote Then
                            parenCount -= 1
                        End If
                        x += 1
                    Case "]"c
                        If Not openQuote Then
                            bracketCount -= 1
                        End If
                        x += 1
                    Case "["c
                        If Not openQuote Then
                            bracketCount += 1
                            If bracketCount > 0 AndAlso parenCount = 0 AndAlso bracesCount = 0 Then
                                Exit For
                            End If
                        End If
                        x += 1
                    Case "}"c
                        If Not openQuote Then
                            bracesCount -= 1
                        End If
                        x += 1
                    Case "{"c
                        If Not openQuote Then
                            bracesCount += 1
                            If bracesCount > 0 AndAlso parenCount = 0 AndAlso bracketCount = 0 Then
                                Exit For
                            End If
                        End If
                        x += 1
                    Case ","c
                        If Not openQuote AndAlso parenCount = 0 AndAlso bracketCount = 0 AndAlso bracesCount = 0 Then
                            cmaCount += 1
                        End If
                        x += 1
                    Case ":"c
                        If Not openQuote AndAlso parenCount = 0 AndAlso bracketCount = 0 AndAlso bracesCount = 0 Then
                            Exit For
                        End If
                        x += 1
                    Case "&"c
                        If Not openQuote AndAlso parenCount = 0 AndAlso bracketCount = 0 AndAlso bracesCount = 0 Then
                            Exit For
                        End If
                        x += 1
                    Case "|"c
                        If Not openQuote AndAlso parenCount = 0 AndAlso bracketCount = 0 AndAlso bracesCount = 0 Then
                            Exit For
                        End If
                        x += 1
                    Case "="c
                        ' A lone "=" ends the scan, but one that is part of "==" is passed over,
                        ' since the previous or next character is also "=".
                        If Not openQuote AndAlso prev <> "="c AndAlso nxt <> "="c AndAlso parenCount = 0 AndAlso bracketCount = 0 AndAlso bracesCount = 0 Then
                            Exit For
                        End If
                        x += 1
                    Case "!"c
                        If Not openQuote AndAlso parenCount = 0 AndAlso bracketCount = 0 AndAlso bracesCount = 0 Then
                            Exit For
                        End If
                        x += 1
                    Case "<"c
                        If Not openQuote AndAlso parenCount = 0 AndAlso bracketCount = 0 AndAlso bracesCount = 0 Then
                            Exit For
                        End If
                        x += 1
                    Case ">"c
                        If Not openQuote AndAlso parenCount = 0 AndAlso bracketCount = 0 AndAlso bracesCount = 0 Then
                            Exit For
                        End If
                        x += 1
                    Case ";"c
                        If Not openQuote AndAlso parenCount = 0 AndAlso bracketCount = 0 AndAlso bracesCount = 0 Then
                            Exit For
                        End If
                        x += 1

                    Case Else
                        ' Inside a quote, a character preceded by a backslash is counted together
                        ' with that backslash, and the extra step back makes the loop skip the
                        ' backslash.
                        If prev = "\"c Then ' added for quoted quotes
                            If openQuote Then
                                x += 1
                                i -= 1
                            End If
                        End If
                        x += 1
                End Select
            Next i
            ' Commas outside quotes and outside nested brackets are counted, so argNbr is 1-based.
            argNbr = cmaCount + 1
            ' Turns the consumed count into the length of the text before the stop character: 9 -
            ' 5 - 1 = 3 in the "Foo(a, b," example.
            x = lbc.Length - x - 1
            If x > 0 Then
                lbc = Left(lbc, x).Trim
            Else
                ' Reached when nothing precedes the stop character; lbc is then left as it was
                ' before the method name is taken.
                ShouldntGetHere()
            End If
            ' Takes as many trailing characters as IdentifierLengthBackwords returns for lbc.
            methodName = Microsoft.VisualBasic.Right(lbc, ModCSharpParsing.IdentifierLengthBackwords(lbc))

        Catch e As Exception
            HandleException(e)
        End Try
    End Sub

    ''' <summary>
    ''' Finds how a target-language term is spelled in the VB source. The VB logical line is split
    ''' on dots, parentheses and spaces, and the first piece equal to the term ignoring case is
    ''' returned, e.g. "myvar" against "MyVar.Count(1)" gives "MyVar". With no logical line or no
    ''' match it returns "".
    ''' </summary>
    Protected Function MatchingVbTerm(ByVal targetTerm As String) As String
        If Not Me.LogicalLine Is Nothing Then
            Dim args() As String
            Dim sArgs As String = Me.LogicalLine.Text
            sArgs = Replace(sArgs, ".", " ")
            sArgs = Replace(sArgs, "(", " ")
            sArgs = Replace(sArgs, ")", " ")
            args = Split(sArgs, " ")
            For Each arg As String In args
                If arg.ToUpper = targetTerm.ToUpper Then
                    Return arg
                End If
            Next
        End If
        Return "" 'nothing matched.  caller should code accordingly
    End Function

End Class
