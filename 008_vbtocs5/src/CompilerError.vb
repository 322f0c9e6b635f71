' Wraps one CodeDom compiler diagnostic raised on the converted output, works out which project VB
' file and target line it refers to, and lets a subclass chosen by error number rewrite that
' line's text. A shared registry, built by reflection over this assembly, maps each error number
' to a concrete subclass, and CreateCompilerErrorClass uses it as a factory, falling back to
' DefaultCompilerError. Fix and Refix call the overridable FixLine and RefixLine, record a
' CompilerErrorFix on the target line and replace its text. The target line's UsedLines and
' AvailableLines dictionaries stop Fix from writing the same text twice in a row. Results go
' either into a shared DataTable that DoBulkInsert copies to SQL Server, or straight through
' InsertCompilerError, while conversion notes wait on the instance until InsertNote.
Imports System.Reflection

Public MustInherit Class CompilerError
	Inherits VBConverterObject

	''' <summary>
	''' Filled lazily by ErrorClasses: each key is the ErrorNumber string of a throwaway subclass
	''' instance, and each value is the concrete Type to create for that number.
	''' </summary>
	Private Shared m_ErrorClasses As Hashtable

	''' <summary>
	''' The raw diagnostic; Line, Column, FileName, ErrorNumber and ErrorText are all read from it,
	''' so it must be set by the two-argument constructor before most members are used.
	''' </summary>
	Public CodeDomError As CodeDom.Compiler.CompilerError
	Public Project As VBProjectFile
	''' <summary>
	''' Reset to False at the start of Fix and Refix; an overriding FixLine or RefixLine sets it
	''' True so that its returned text is applied.
	''' </summary>
	Public Fixed As Boolean
	Public TargetLine As TargetLine
	Public FixMethod As ModFixMethod.FixMethod
	''' <summary>
	''' Snapshot of the target line text taken at construction; LineText and the column helpers read
	''' this, not the live TargetLine.Text, so later rewrites of the line do not move them.
	''' </summary>
	Private m_LineText As String 'original line of text

	Public CompilerErrorTypeId As Integer
	Public VBFile As VBFile
	Public VBLineNbr As Integer
	Public VBLineText As String
	''' <summary>
	''' BeforeLineText and AfterLineText both start as the trimmed snapshot, and UpdateFrom
	''' overwrites them with the texts of a recorded fix before Insert saves them.
	''' </summary>
	Public BeforeLineText As String 'target line before fix attempt
	Public AfterLineText As String 'target line after fix attempt
	Public NbrUsedLines As Integer
	Public NbrAvailableLines As Integer
	''' <summary>
	''' Set by the private InsertConversionNote; each call replaces the earlier note, so only the
	''' last one is written by InsertNote.
	''' </summary>
	Public Note As ConversionNote

	''' <summary>
	''' Shared by every instance: Insert adds rows here on the SQL Server path and DoBulkInsert
	''' sends them in one batch.
	''' </summary>
	Private Shared _DataTable As DataTable
	''' <summary>
	''' Created on the first DoBulkInsert and reused after that, together with its column mappings.
	''' </summary>
	Private Shared _SqlBulkCopy As SqlClient.SqlBulkCopy

	''' <summary>
	''' Each concrete subclass returns the compiler error number it handles; PopulateErrorClasses
	''' calls this on an instance built with no diagnostic.
	''' </summary>
	Public MustOverride Function ErrorNumber() As String

	''' <summary>
	''' Leaves every field at its default, so CodeDomError and Project are Nothing in an instance
	''' built this way.
	''' </summary>
	Protected Sub New()
	End Sub

	''' <summary>
	''' Built on first access; its column names double as destination column names, because
	''' DoBulkInsert maps each column to the column of the same name, and Insert fills rows by these
	''' names.
	''' </summary>
	Private Shared Property DataTable() As DataTable
		Get
			If _DataTable Is Nothing Then
				_DataTable = New DataTable("CompilerError")
				With _DataTable
					.Columns.Add("ProjectId", GetType(Integer))
					.Columns.Add("FileId", GetType(Integer))
					.Columns.Add("CompilerErrorTypeId", GetType(Integer))
					.Columns.Add("PassNbr", GetType(Integer))
					.Columns.Add("Column", GetType(Integer))
					.Columns.Add("ErrorNumber", GetType(String))
					.Columns.Add("ErrorText", GetType(String))
					.Columns.Add("FileName", GetType(String))
					.Columns.Add("IsWarning", GetType(Boolean))
					.Columns.Add("VBLineNbr", GetType(Integer))
					.Columns.Add("VBLineText", GetType(String))
					.Columns.Add("BeforeLineText", GetType(String))
					.Columns.Add("AfterLineText", GetType(String))
					.Columns.Add("NbrUsedLines", GetType(Integer))
					.Columns.Add("NbrAvailableLines", GetType(Integer))
					.Columns.Add("FixMethod", GetType(Integer))
					.Columns.Add("LineNbr", GetType(Integer))
				End With
			End If
			Return _DataTable
		End Get
		Set(value As DataTable)
			_DataTable = value
		End Set
	End Property

	''' <summary>
	''' SqlBulkCopy.WriteToServer sends every row in the table, so the rows must be cleared between
	''' batches or the next DoBulkInsert would send them again.
	''' </summary>
	Public Shared Sub ClearDataTableRows()
		If ApplicationSettings.IsSqlServer Then
			DataTable.Rows.Clear()
		End If
	End Sub

	''' <summary>
	''' Does nothing unless SQL Server is the store; exceptions, including ones from the server, go
	''' to HandleException and are not rethrown.
	''' </summary>
	Public Shared Sub DoBulkInsert()
		Try
			If ApplicationSettings.IsSqlServer Then
				If _SqlBulkCopy Is Nothing Then
					_SqlBulkCopy = New SqlClient.SqlBulkCopy(BulkCopyConnection)
					_SqlBulkCopy.DestinationTableName = "CompilerError"
					' Name-to-name mappings make the copy independent of the column order in the
					' destination table.
					For Each dataColumn As DataColumn In DataTable.Columns
						_SqlBulkCopy.ColumnMappings.Add(dataColumn.ColumnName, dataColumn.ColumnName)
					Next
				End If
				_SqlBulkCopy.WriteToServer(DataTable)
			End If
		Catch ex As Exception
			HandleException(ex)
		End Try
	End Sub

	''' <summary>
	''' The steps are ordered: FindTargetLine reads Me.VBFile, and LogicalLine reads Me.TargetLine,
	''' so the file must be found first and the target line second.
	''' </summary>
	Protected Sub New(ByVal ce As CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
		Me.New()
		Me.CodeDomError = ce
		Me.Project = project
		Me.VBFile = FindVBFile()
		Me.TargetLine = FindTargetLine()
		If Me.TargetLine IsNot Nothing Then
			Me.m_LineText = Me.TargetLine.Text
		Else
			Me.m_LineText = ""
		End If
		Me.CompilerErrorTypeId = GetCompilerErrorTypeId(ce.ErrorNumber, ce.IsWarning)
		Me.VBLineNbr = 0
		Me.VBLineText = ""
		' A failure while reading the logical line is swallowed, leaving VBLineNbr at 0 and
		' VBLineText empty.
		Try
			If Me.LogicalLine IsNot Nothing Then
				Me.VBLineNbr = Me.LogicalLine.OriginalLineNumber
				Me.VBLineText = Me.LogicalLine.Text.Trim
			End If
		Catch
		End Try
		Me.BeforeLineText = Trim(Me.m_LineText)
		Me.AfterLineText = Me.BeforeLineText
	End Sub

	Public Sub UpdateFrom(ByVal c As CompilerErrorFix)
		Me.FixMethod = c.CompilerError.FixMethod
		Me.BeforeLineText = Trim(c.TextBefore)
		Me.AfterLineText = Trim(c.TextAfter)
		Me.NbrUsedLines = c.NbrUsedLines
		Me.NbrAvailableLines = c.NbrAvailableLines
		If Me.Note IsNot Nothing AndAlso Me.Note.UpdateAfterFix Then
			Me.Note.AfterLineText = Me.AfterLineText
		End If
	End Sub

	''' <summary>
	''' Base hooks return fixed defaults; subclasses override them to change how the error is
	''' treated.
	''' </summary>
	Public Overridable Function IsPostFormattingCompilerError() As Boolean
		Return False
	End Function

	''' <summary>
	''' Zero stands for "no file" in the saved rows and notes.
	''' </summary>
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
	''' Comment statements are never rewritten unless a subclass overrides this.
	''' </summary>
	Public Overridable Function ShouldFix() As Boolean
		If Me.TargetLine IsNot Nothing AndAlso Me.TargetLine.IsCommentStatement Then Return False
		Return True
	End Function

	''' <summary>
	''' When a subclass returns True, Fix applies FixLine's text even if that same text was already
	''' written to the line.
	''' </summary>
	Protected Overridable Function ForceFix() As Boolean
		Return False
	End Function

	''' <summary>
	''' The diagnostic's error number selects the registered subclass, which must have a public
	''' constructor taking (CompilerError, VBProjectFile), since Activator.CreateInstance with
	''' arguments finds only public constructors. An unknown number, or any exception while creating
	''' the subclass, yields a DefaultCompilerError instead.
	''' </summary>
	Public Shared Function CreateCompilerErrorClass(ByVal ce As CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile) As CompilerError
		Try
			If ErrorClasses.ContainsKey(ce.ErrorNumber) Then
				Dim aType As Type = ErrorClasses(ce.ErrorNumber)
				Dim args() As Object = {ce, project}
				Return Activator.CreateInstance(aType, args)
			Else
				Return New DefaultCompilerError(ce, project)
			End If
		Catch ex As Exception
			HandleException(ex)
			Return New DefaultCompilerError(ce, project)
		End Try
	End Function

	Public Shared ReadOnly Property ErrorClasses() As Hashtable
		Get
			If m_ErrorClasses Is Nothing Then
				' The field is assigned before PopulateErrorClasses runs because that method adds
				' through this property; leaving it Nothing would make the getter recurse.
				m_ErrorClasses = New Hashtable
				PopulateErrorClasses()
			End If
			Return m_ErrorClasses
		End Get
	End Property

	''' <summary>
	''' Scans every type in the assembly that holds CompilerError; abstract subclasses are skipped
	''' because Activator cannot create them.
	''' </summary>
	Private Shared Sub PopulateErrorClasses()
		Dim assem As Assembly = GetType(CompilerError).Assembly
		For Each aType As Type In GetTypes(assem)
			If aType.IsSubclassOf(GetType(CompilerError)) Then
				If Not aType.IsAbstract Then
					Try
						' Each concrete subclass needs a public parameterless constructor, so
						' CodeDomError is Nothing here and ErrorNumber must not read it. A type that
						' throws is skipped. If two types return the same number, Add throws
						' for the second, so only the first is registered.
						Dim bce As CompilerError = Activator.CreateInstance(aType)
						ErrorClasses.Add(bce.ErrorNumber, aType)
					Catch ex As Exception
						HandleException(ex)
					End Try
				End If
			End If
		Next
	End Sub

	Public Function FindTargetLine() As TargetLine
		Try
			Dim aVBFile As VBFile = Me.VBFile
			If aVBFile Is Nothing Then Return Nothing
			Dim lineNbr As Integer = CodeDomError.Line
			If lineNbr = 0 Then Return Nothing
			Return aVBFile.TargetLine(lineNbr)
		Catch ex As Exception
			HandleException(Project, ex)
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' Maps the diagnostic's file name to a project VB file by trying, in order: the first file of
	''' a VBScript project, a path under TargetDirectory, a root-level key compared with the last
	''' path segment, an exact or trailing-path key, and finally last-segment matching against every
	''' key.
	''' </summary>
	Public Function FindVBFile() As VBFile
		If Project.IsVBScriptProject Then
			' The loop returns on its first element, so a VBScript project with any files always
			' gets the first file enumerated; with none it falls through to name matching.
			For Each aVbFile As VBScriptFile In Project.VbFiles.Values
				Return aVbFile
			Next
		End If
		Dim fileName As String = Me.CodeDomError.FileName
		If fileName = "" Then Return Nothing
		Dim isCommaLineInfo As Boolean = Project.IsNotVS2003
		' A drive-letter path such as "C:\..." (a colon as the second character) always takes the
		' comma-line-info route, whatever the project setting.
		If fileName.Length > 1 AndAlso Mid(fileName, 2, 1) = ":" Then isCommaLineInfo = True

		' The prefix test is case-insensitive because both sides are upper-cased. The relative
		' name loses its extension and dot (extension length plus one characters) and gains ".VB",
		' so "Forms\Main" plus a dot and extension becomes "FORMS\MAIN.VB".
		If isCommaLineInfo AndAlso Project IsNot Nothing AndAlso fileName.ToUpper Like Project.TargetDirectory.ToUpper & "*" Then
			fileName = Mid(fileName, Me.Project.TargetDirectory.Length + 1)
			fileName = Left(fileName.ToUpper, fileName.Length - TargetLanguageFileExtension.Length - 1) & ".VB"
			If Project.VbFiles.ContainsKey(fileName) Then Return Project.VbFiles(fileName)
			'If file is a cls file converted to a class file, we need to replace extension with cls
			If Project.VbFiles.ContainsKey(Replace(fileName, ".VB", ".CLS")) Then Return Project.VbFiles(Replace(fileName, ".VB", ".CLS"))
			' Neither key matched, so the name goes through the generic matching below.
			isCommaLineInfo = False
		End If

		If isCommaLineInfo Then
			' Cuts the name at the first "\<TargetLanguageDirectory>\" segment, keeping the text
			' from four characters past where it starts.
			Dim c As Integer = InStr(fileName, "\" & TargetLanguageDirectory & "\")
			If c Then fileName = Mid(fileName, c + 4)
			' "PROPERTIES\" is 11 characters, so Mid from 12 keeps the rest:
			' "Properties\AssemblyInfo" becomes "My Project\AssemblyInfo".
			If fileName.ToUpper Like "PROPERTIES\*" Then
				fileName = "My Project\" & Mid(fileName, 12)
			End If
		Else
			' Drops everything up to and including the first backslash, so "A\B\C" becomes "B\C".
			Dim p As Integer = InStr(fileName, "\")
			If p Then fileName = Right(fileName, fileName.Length - p)
		End If
		fileName = Left(fileName.ToUpper, fileName.Length - TargetLanguageFileExtension.Length - 1) & ".VB"
		' Only the last segment of the name is compared with whole keys here; a ".CLS" key matches
		' when its name with "VB" in place of "CLS" equals that segment, so "FOO.CLS" matches
		' "FOO.VB".
		For Each key As String In Project.VbFiles.Keys
			Dim vbKeys() As String = fileName.Split(New Char() {"\"})
			If key Like "*.CLS" AndAlso Left(key, key.Length - 3) & "VB" = vbKeys(UBound(vbKeys)) Then Return Project.VbFiles(key)
			If key.ToUpper = vbKeys(UBound(vbKeys)) Then Return Project.VbFiles(key)
		Next
		If Not Project.VbFiles.ContainsKey(fileName) Then
			For Each key As String In Project.VbFiles.Keys
				' A key matches when it equals the name or ends with a backslash followed by it.
				If key = fileName.ToUpper OrElse key Like "*\" & fileName.ToUpper Then
					Return Project.VbFiles(key)
				End If
			Next
		Else
			Return Project.VbFiles(fileName)
		End If

		' Last resort: any key whose final segment equals the name's final segment, whatever
		' directories come before it.
		For Each key As String In Project.VbFiles.Keys
			Dim keyParts() As String = key.Split(New Char() {"\"})
			Dim fileNameParts() As String = fileName.Split(New Char() {"\"})
			If keyParts(UBound(keyParts)).ToUpper = fileNameParts(UBound(fileNameParts)) Then
				Return Project.VbFiles(key)
			End If
		Next

		'not throwing an exception now because there is at least one instance where CodeDom.CodeCompiler gives back an incorrect file name
		If Me.Project IsNot Nothing Then
			' Records the project under a named group instead of raising, then returns Nothing, so
			' the constructor leaves TargetLine as Nothing.
			ModDatabaseCommon.InsertProjectGroupProject("Compiler Error Filename Not Found", Me.Project.Id)
		End If
		Return Nothing
	End Function

	''' <summary>
	''' Queues a candidate text for Fix to fall back on, but only when it was never written to this
	''' line and is not queued yet; both dictionaries use the text as key and value.
	''' </summary>
	Protected Sub AddAvailableLine(ByVal line As String)
		If Me.TargetLine IsNot Nothing Then
			If Not Me.TargetLine.UsedLines.ContainsKey(line) Then
				If Not Me.TargetLine.AvailableLines.ContainsKey(line) Then
					Me.TargetLine.AvailableLines.Add(line, line)
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Moves a text from the available queue to the used set, so Fix will not fall back on it
	''' again.
	''' </summary>
	Protected Sub AddUsedLine(ByVal line As String)
		If Me.TargetLine IsNot Nothing Then
			If Not Me.TargetLine.UsedLines.ContainsKey(line) Then Me.TargetLine.UsedLines.Add(line, line)
			If Me.TargetLine.AvailableLines.ContainsKey(line) Then Me.TargetLine.AvailableLines.Remove(line)
		End If
	End Sub

	''' <summary>
	''' Returns True only when a replacement text was applied. When no text is usable it returns
	''' False without touching the line, and any exception is reported and also yields False.
	''' </summary>
	Public Function Fix() As Boolean
		Try
			If Not ShouldFix() Then Return False
			Dim replacementText As String = ""
			Fixed = False
			Dim startTime As Long = Now.Ticks

			Dim aTargetLine = Me.TargetLine

			' A default error has no rewrite of its own; it can only replay the first queued
			' available text, and with an empty queue it gives up.
			If IsDefaultCompilerError() Then
				If aTargetLine IsNot Nothing AndAlso aTargetLine.AvailableLines.Count > 0 Then
					For Each key As String In aTargetLine.AvailableLines.Keys
						replacementText = key
						Exit For
					Next
					Fixed = True
				Else
					Return False
				End If
			Else
				' FixLine may set Fixed; if it does not, the first queued available text is used
				' instead.
				replacementText = FixLine()
				If Not Fixed AndAlso aTargetLine IsNot Nothing AndAlso aTargetLine.AvailableLines.Count > 0 Then
					For Each key As String In aTargetLine.AvailableLines.Keys
						replacementText = key
						Exit For
					Next
					Fixed = True
				ElseIf aTargetLine IsNot Nothing AndAlso Fixed AndAlso aTargetLine.UsedLines.ContainsKey(replacementText) AndAlso Not ForceFix() Then
					'Don't wany to write out the same line more than once in a row.
					'This may happen because we have written out the wrong line first time.

					If aTargetLine.AvailableLines.Count > 0 Then
						'we have more previously written lines to try to write correctly, so keep going, but have to find a new available line
						For Each key As String In aTargetLine.AvailableLines.Keys
							replacementText = key
							Exit For
						Next
					Else
						'no more available lines to try
						Return False
					End If
				End If
			End If

			' The chosen text is marked used even when Fixed is False, so FixLine's unapplied
			' result still counts as tried for this line.
			AddUsedLine(replacementText)

			If Fixed Then
				Dim aCompilerErrorFix As New CompilerErrorFix
				aCompilerErrorFix.TextAfter = replacementText
				aCompilerErrorFix.CompilerError = Me
				' The counts are read after AddUsedLine, so they include this text: with two
				' queued texts and none used, taking one records 1 available and 1 used.
				If TargetLine IsNot Nothing Then
					aCompilerErrorFix.NbrAvailableLines = TargetLine.AvailableLines.Count
					aCompilerErrorFix.NbrUsedLines = TargetLine.UsedLines.Count
				Else
					aCompilerErrorFix.NbrUsedLines = 0
					aCompilerErrorFix.NbrAvailableLines = 0
				End If
				If aTargetLine IsNot Nothing Then
					' TextBefore must be read before Text is overwritten on the next lines, or the
					' fix would record the new text as its own "before".
					aCompilerErrorFix.TextBefore = TargetLine.Text
					TargetLine.Fixes.Add(aCompilerErrorFix)
					TargetLine.Text = replacementText
				End If
				' Fixes in VBScript projects stay on the target line but are not saved through
				' Update.
				If Not Project.IsVBScriptProject Then
					aCompilerErrorFix.Update()
				End If
			End If
			Return Fixed
		Catch ex As Exception
			HandleException(Project, ex)
			Return False
		End Try
	End Function

	''' <summary>
	''' The default returns the snapshot text and leaves Fixed False, so Refix changes nothing
	''' unless a subclass overrides this.
	''' </summary>
	Public Overridable Function RefixLine() As String
		Return LineText()
	End Function

	''' <summary>
	''' Unlike Fix, this skips ShouldFix and the used and available sets, records the constructor
	''' snapshot as TextBefore rather than the current text, and saves the fix through Update for
	''' every project.
	''' </summary>
	Public Function Refix() As Boolean
		Try
			If Me.TargetLine Is Nothing Then Return False
			Fixed = False
			Dim replacementText As String = RefixLine()
			If Fixed Then
				Dim aCompilerErrorFix As New CompilerErrorFix
				aCompilerErrorFix.TextAfter = replacementText
				aCompilerErrorFix.TextBefore = LineText()
				aCompilerErrorFix.CompilerError = Me
				Me.TargetLine.Fixes.Add(aCompilerErrorFix)
				Me.TargetLine.Text = replacementText
				aCompilerErrorFix.Update()
			End If
			Return Fixed
		Catch ex As Exception
			HandleException(Project, ex)
			Return False
		End Try
	End Function

	''' <summary>
	''' The default leaves Fixed False, so Fix falls back on the available queue for subclasses that
	''' do not override this.
	''' </summary>
	Public Overridable Function FixLine() As String
		Return LineText()
	End Function

	''' <summary>
	''' Column and ErrorText need CodeDomError, so they fail on an instance built with the
	''' parameterless constructor.
	''' </summary>
	Public Function Column() As Integer
		Return CodeDomError.Column
	End Function

	Public Function ErrorText() As String
		Return CodeDomError.ErrorText
	End Function

	''' <summary>
	''' Words are zero-based and split on single spaces, so two spaces in a row produce an empty
	''' word; quotes are removed, so for "Name 'x' is not declared" word 1 is "x". An index past the
	''' end gives "", and a negative one throws inside and also gives "".
	''' </summary>
	Protected Function ErrorTextWord(ByVal wordNbr As Integer) As String
		Try
			Dim words() As String = ErrorText.Trim.Split(New Char() {" "c})
			If UBound(words) < wordNbr Then Return ""
			Dim word As String = words(wordNbr).Trim
			word = Replace(word, "'", "")
			' The VB Replace function returns Nothing for an empty input, so this turns it back
			' into "".
			If word Is Nothing Then
				word = ""
			End If
			Return word
		Catch ex As Exception
			HandleException(ex)
			Return ""
		End Try
	End Function

	''' <summary>
	''' Trailing punctuation stays on the word: a message ending "'x'." gives "x.".
	''' </summary>
	Protected Function LastErrorTextWord() As String
		Try
			Dim words() As String = ErrorText.Trim.Split(New Char() {" "c})
			Dim word As String = words(UBound(words)).Trim
			word = Replace(word, "'", "")
			If word Is Nothing Then
				word = ""
			End If
			Return word
		Catch ex As Exception
			HandleException(ex)
			Return ""
		End Try
	End Function

	''' <summary>
	''' Column is one-based, so column 5 returns the first 4 characters; columns 0 and 1 return "".
	''' </summary>
	Protected Function LineBeforeColumn() As String
		Try
			If Column() <= 1 Then Return ""
			Return Left(LineText, Column() - 1)
		Catch ex As Exception
			HandleException(ex)
			Return ""
		End Try
	End Function

	''' <summary>
	''' Includes the character at Column: column 5 of "abcdefg" gives "efg"; column 0 returns ""
	''' rather than passing 0 to Mid.
	''' </summary>
	Protected Function LineAfterColumn() As String
		Try
			If Column() = 0 Then Return ""
			Return Mid(LineText, Column)
		Catch ex As Exception
			HandleException(ex)
			Return ""
		End Try
	End Function

	Public Function LineText() As String
		If m_LineText Is Nothing Then Return ""
		Return m_LineText
	End Function

	''' <summary>
	''' Every occurrence of CompilerErrorPrefix is removed; whatever is left that is not numeric
	''' maps to 0.
	''' </summary>
	Public Function ErrorNumberAsInteger() As Integer
		Dim s As String = CodeDomError.ErrorNumber
		s = Replace(s, CompilerErrorPrefix, "")
		If s Is Nothing OrElse Not IsNumeric(s) Then Return 0
		Return CType(s, Integer)
	End Function

	''' <summary>
	''' Returns an ErrorNumberAsInteger, adjusted to handle issues in sorting order.
	''' </summary>
	Public Function ErrorNumberForSorting() As Integer
		' Both numbers become negative so they sort ahead of 0 and of every positive number, with
		' 104 (-2) ahead of 1031 (-1).
		Dim num As Integer = Me.ErrorNumberAsInteger
		If num = 1031 Then num = -1 'we need to evaluate this error second.
		If num = 104 Then num = -2 'we need to evaluate this error first.

		Return num
	End Function

	''' <summary>
	''' Nothing when there is no target line, no fix collection or no fix yet; otherwise the most
	''' recently added fix.
	''' </summary>
	Public Function LastCompilerErrorFix() As CompilerErrorFix
		If Me.TargetLine Is Nothing Then Return Nothing
		If Me.TargetLine.Fixes Is Nothing Then Return Nothing
		If Me.TargetLine.Fixes.ContentsCount = 0 Then Return Nothing
		Return Me.TargetLine.Fixes.Last
	End Function

	Protected Sub ErrorFixingCompilerError(ByVal msg As String)
		Project.RaiseConversionEvent(ConversionEventType.ErrorFixingCompilerError, Me, Nothing, msg)
	End Sub

	''' <summary>
	''' Any exception, including a missing VBFile, gives Nothing, and PackLines then does nothing.
	''' </summary>
	Public Function TargetLines() As TargetLineCollection
		Try
			Return Me.VBFile.TargetLines
		Catch
			Return Nothing
		End Try
	End Function

	Public Sub PackLines()
		Dim targetLinesLocal As TargetLineCollection = Me.TargetLines
		If targetLinesLocal IsNot Nothing Then targetLinesLocal.PackLines()
	End Sub

	''' <summary>
	''' Read from the current TargetLine, so it is Nothing whenever no target line was found.
	''' </summary>
	Public Function LogicalLine() As LogicalLine
		Dim tl As TargetLine = Me.TargetLine
		If tl Is Nothing Then Return Nothing
		Return tl.LogicalLine
	End Function

	''' <summary>
	''' Only this overload also skips designer files, and only it creates the note with
	''' updateAfterFix True so UpdateFrom keeps its after-text current. Like the other overloads it
	''' builds the note on the instance; nothing is stored until InsertNote.
	''' </summary>
	Protected Sub InsertConversionNote(ByVal noteType As ConversionMessageCode)

		'Skip conversion notes for files that were generated from web files.
		If Me.VBFile IsNot Nothing Then
			If Me.VBFile.GeneratedFromWebFile Then Exit Sub
			If Me.VBFile.FileNameWithoutDirectory.ToUpper Like "*.DESIGNER.VB" Then Exit Sub
		End If

		' The line number passed is the compiler's line in the converted file, while VBLineNbr is
		' the original VB line.
		Me.InsertConversionNote(noteType, Me.VBFileId, Me.Project.Id, Me.CodeDomError.Line, _
			Me.BeforeLineText, Me.AfterLineText, _
			Me.VBLineNbr, Me.VBLineText, True)
		Me.Project.RaiseConversionEvent(ConversionEventType.ConversionNote, noteType, Nothing, "")
	End Sub

	Protected Sub InsertConversionNote(ByVal noteType As ConversionMessageCode, ByVal afterLineText As String)
		If Me.VBFile IsNot Nothing Then
			If Me.VBFile.GeneratedFromWebFile Then Exit Sub
		End If
		Me.InsertConversionNote(noteType, Me.VBFileId, Me.Project.Id, Me.CodeDomError.Line, _
			Me.BeforeLineText, afterLineText, _
			Me.VBLineNbr, Me.VBLineText, False)
		Me.Project.RaiseConversionEvent(ConversionEventType.ConversionNote, noteType, Nothing, "")
	End Sub

	''' <summary>
	''' Takes file, project and line values from the caller instead of this error, and the resulting
	''' note is not refreshed by UpdateFrom.
	''' </summary>
	Protected Sub InsertConversionNote(ByVal noteType As ConversionMessageCode, ByVal fileId As Integer, _
		ByVal projectId As Integer, ByVal lineNbr As Integer, ByVal beforeLineText As String, _
		ByVal afterLineText As String, ByVal vbLineNbr As Integer, ByVal vbLineText As String)
		If Me.VBFile IsNot Nothing Then
			If Me.VBFile.GeneratedFromWebFile Then Exit Sub
		End If
		Me.InsertConversionNote(noteType, fileId, projectId, lineNbr, beforeLineText, _
			afterLineText, vbLineNbr, vbLineText, False)
		Me.Project.RaiseConversionEvent(ConversionEventType.ConversionNote, noteType, Nothing, "")
	End Sub

	''' <summary>
	''' Null texts become "" before the note is built; if building fails the exception is reported
	''' and the previous Note, if any, is kept.
	''' </summary>
	Private Sub InsertConversionNote(ByVal conversionNoteTypeId As ConversionMessageCode, ByVal fileId As Integer, _
		ByVal projectId As Integer, ByVal lineNbr As Integer, ByVal beforeLineText As String, _
		ByVal afterLineText As String, ByVal vbLineNbr As Integer, ByVal vbLineText As String, _
		ByVal updateAfterFix As Boolean)

		Try
			If beforeLineText Is Nothing Then beforeLineText = ""
			If afterLineText Is Nothing Then afterLineText = ""
			If vbLineText Is Nothing Then vbLineText = ""
			Dim cn As New ConversionNote(conversionNoteTypeId, fileId, projectId, _
				lineNbr, beforeLineText, afterLineText, vbLineNbr, vbLineText, _
				updateAfterFix)

			Me.Note = cn
		Catch ex As Exception
			HandleException(ex)
		End Try
	End Sub

	''' <summary>
	''' On SQL Server this only adds a row to the shared table, and nothing reaches the server until
	''' DoBulkInsert; otherwise InsertCompilerError writes the values at once. The row keys must
	''' match the column names defined by the DataTable property.
	''' </summary>
	Public Sub Insert()

		Try
			If ApplicationSettings.IsSqlServer Then
				Dim row As DataRow = DataTable.NewRow
				row.Item("ProjectId") = Project.Id
				row.Item("FileId") = VBFileId()
				row.Item("CompilerErrorTypeId") = CompilerErrorTypeId
				row.Item("PassNbr") = Project.Compiler.PassNbr
				row.Item("Column") = CodeDomError.Column
				row.Item("ErrorNumber") = CodeDomError.ErrorNumber
				row.Item("ErrorText") = CodeDomError.ErrorText
				row.Item("FileName") = CodeDomError.FileName
				row.Item("IsWarning") = CodeDomError.IsWarning
				row.Item("VBLineNbr") = VBLineNbr
				row.Item("VBLineText") = VBLineText
				row.Item("BeforeLineText") = BeforeLineText
				row.Item("AfterLineText") = AfterLineText
				row.Item("NbrUsedLines") = NbrUsedLines
				row.Item("NbrAvailableLines") = NbrAvailableLines
				row.Item("FixMethod") = FixMethod
				row.Item("LineNbr") = CodeDomError.Line
				DataTable.Rows.Add(row)
			Else
				InsertCompilerError(Project.Id, VBFileId(), CompilerErrorTypeId, _
									Project.Compiler.PassNbr, CodeDomError.Column, _
									CodeDomError.ErrorNumber, CodeDomError.ErrorText, CodeDomError.FileName, _
									CodeDomError.IsWarning, CodeDomError.Line, VBLineNbr, VBLineText, _
									BeforeLineText, AfterLineText, NbrUsedLines, _
									NbrAvailableLines, FixMethod)
			End If
		Catch ex As Exception
			HandleException(ex)
		End Try
	End Sub

	Public Function AvailableLineCount() As Integer
		If Me.TargetLine Is Nothing Then Return 0
		Return Me.TargetLine.AvailableLines.Count
	End Function

	Public Sub InsertNote()
		If Me.Note Is Nothing Then Exit Sub
		Me.Note.Insert()
	End Sub

	''' <summary>
	''' Compares case-insensitively against every token of the current logical line; with no logical
	''' line the list is empty.
	''' </summary>
	Protected Function TokensFor(ByVal identifier As String) As ArrayList
		Dim list As New ArrayList
		Dim lLine As LogicalLine = Me.LogicalLine
		If lLine Is Nothing Then Return list
		For Each tok As Token In lLine.Tokens.Contents
			If tok.Value.ToUpper = identifier.ToUpper Then list.Add(tok)
		Next
		Return list
	End Function

	Protected Function IdentifierReferenceTokensFor(ByVal identifier As String) As ArrayList
		Dim list As New ArrayList
		For Each tok As Token In TokensFor(identifier)
			If tok.IsIdentifierReferenceToken Then list.Add(tok)
		Next
		Return list
	End Function

	''' <summary>
	''' Returns the definition of the first matching reference token that has one, or Nothing.
	''' </summary>
	Protected Function IdentifierReferenceTokenDefinitionFor(ByVal identifier As String) As IIdentifierDefinition
		For Each irt As IdentifierReferenceToken In IdentifierReferenceTokensFor(identifier)
			If irt.Definition IsNot Nothing Then Return irt.Definition
		Next
		Return Nothing
	End Function

	''' <summary>
	''' The first matching reference whose definition is a variable, argument or property decides
	''' the result: a variable or property declared ReadOnly gives False, and anything else of those
	''' kinds gives True. Other definition kinds are passed over, no match gives False, and any
	''' exception, such as a property whose logical line is not a PropertyLine, also gives False.
	''' </summary>
	Protected Function CanBePassedAsRefArgument(ByVal arg As String) As Boolean
		Try
			For Each irt As IdentifierReferenceToken In IdentifierReferenceTokensFor(arg)
				Dim def As IIdentifierDefinition = irt.Definition
				If def IsNot Nothing Then
					If def.IsVariableNameToken OrElse def.IsArgumentNameToken OrElse def.IsPropertyNameToken Then
						If def.IsVariableNameToken Then
							Dim v As VariableNameToken = CType(def, VariableNameToken)
							If v.Definition IsNot Nothing AndAlso v.Definition.Line IsNot Nothing Then
								If v.Definition.Line.Modifiers IsNot Nothing Then
									If v.Definition.Line.Modifiers.IsReadOnly Then
										Return False
									End If
								End If
							End If
						ElseIf def.IsPropertyNameToken Then
							Dim p As PropertyNameToken = CType(def, PropertyNameToken)
							If p.LogicalLine IsNot Nothing AndAlso CType(p.LogicalLine, PropertyLine).Modifiers IsNot Nothing Then
								If CType(p.LogicalLine, PropertyLine).Modifiers.IsReadOnly Then Return False
							End If
						End If


						Return True
					End If
				End If
			Next
			Return False
		Catch ex As Exception
			HandleException(ex)
			Return False
		End Try
	End Function

	''' <summary>
	''' Literals are typed first; otherwise only a variable whose type name resolves to an external
	''' object with a Type gives that Type's full name, and every other case gives "object".
	''' </summary>
	Protected Function IdentifierType(ByVal identifier As String) As String
		Dim lIdentifierType As String = ConstantType(identifier)
		If lIdentifierType <> "" Then Return lIdentifierType


		Dim def As IIdentifierDefinition = IdentifierReferenceTokenDefinitionFor(identifier)
		If def IsNot Nothing Then
			If def.IsVariableNameToken Then
				def = CType(def, VariableNameToken).Type
				If def IsNot Nothing Then
					If def.IsTypeNameToken Then
						def = CType(def, TypeNameToken).Definition
						If def IsNot Nothing AndAlso def.IsExternalObject AndAlso def.Type IsNot Nothing Then
							Return def.Type.FullName
						End If
					End If
				End If
			End If
		End If
		Return "object" 'default, could attempt more
	End Function

	''' <summary>
	''' Returns "" when the text is not a recognised literal. A quoted string gives "string", and
	''' only lower-case "true" and "false" give "bool". A numeric text gives "double" as soon as it
	''' contains a "." and "int" otherwise, so "-12" is "int" and "3.5" is "double".
	''' </summary>
	Private Function ConstantType(ByVal identifier As String) As String
		If identifier.Trim Like """*""" Then Return "string"
		If identifier = "true" OrElse identifier = "false" Then Return "bool"
		If IsNumeric(identifier) Then
			Dim c As String
			For i As Integer = 1 To identifier.Length
				c = Mid(identifier, i, 1)
				Select Case c
					Case "+", "-"
						'ignore these
					Case Else
						If IsDigit(c) Then
							'do nothing
						ElseIf c = "." Then
							Return "double"
						End If
				End Select
			Next
			Return "int"
		End If
		If IsDate(identifier) OrElse identifier = "DateTime.Now" Then Return "DateTime"
		Return ""
	End Function

	''' <summary>
	''' Takes the argument at the error column, then tries in turn its literal type, the declared
	''' type of that position in the enclosing call, and its own reference's routine return type or
	''' token type, defaulting to "object".
	''' </summary>
	Protected Function ArgumentType() As String
		Try
			'ex " DATESERIAL(Year(date1), 2, 2)"
			'ex " DateSerial(Year(date1) - 50, 2, 2), Day(date1))"

			'string literals first
			Dim tAfter As String = LineAfterColumn()
			Dim arg As String = Left(tAfter, ArgLength(tAfter))

			Dim lIdentifierType As String = ConstantType(arg)
			If lIdentifierType <> "" Then Return lIdentifierType
			Dim argNbr As Integer = 0
			Dim methodName As String = ""
			DetermineArgNbrAndMethodName(argNbr, methodName)
			If methodName = "StringType.MidStmtStr" AndAlso argNbr = 1 Then Return "string"
			If methodName <> "" Then
				Dim irt As IdentifierReferenceToken
				For Each irt In IdentifierReferenceTokensFor(methodName)
					' argNbr is one-based while CallingArguments is zero-based, hence argNbr - 1;
					' only a reference with at least that many arguments is used.
					If irt.CallingArgumentsCount >= argNbr Then
						Dim aCallingArgumentTokenCollection As CallingArgumentTokenCollection
						aCallingArgumentTokenCollection = irt.CallingArguments.Item(argNbr - 1)
						Return aCallingArgumentTokenCollection.TypeToTargetType
					End If
				Next
			End If
			'Else see if it exists as a variable

			Dim def As IdentifierReferenceToken
			For Each def In IdentifierReferenceTokensFor(arg)
				If def.Definition IsNot Nothing Then
					Dim ll As LogicalLine = def.Definition.LogicalLine
					If ll IsNot Nothing Then
						If ll.IsRoutineLineAbstract Then
							Return CType(ll, RoutineLineAbstract).ReturnTypeString
						End If
					End If
				End If
				If def.Type IsNot Nothing Then
					Return def.Type.ToTargetLanguage
				End If
			Next
			Return "object"
		Catch ex As Exception
			HandleException(ex)
			Return "object"
		End Try
	End Function

	Private Sub DetermineArgNbrAndMethodName(ByRef argNbr As Integer, ByRef methodName As String)
		DetermineArgNbrAndMethodName(LineBeforeColumn.Trim, argNbr, methodName)
	End Sub

	''' <summary>
	''' Scans lbc backwards, where a closing bracket lowers its counter and an opening one raises
	''' it. An opener that lifts its counter above zero while the others are balanced marks the
	''' enclosing call and stops the scan. So does a top-level separator or operator, a lone "=" but
	''' not "==". Top-level commas give the one-based argument number, and i counts the characters
	''' passed before stopping.
	''' </summary>
	Private Sub DetermineArgNbrAndMethodName(ByVal lbc As String, ByRef argNbr As Integer, ByRef methodName As String)
		Try
			Dim ch, prevCh, nextCh As Char

			Dim nbrCommas As Integer = 0
			Dim nbrParens As Integer = 0
			Dim nbrBrackets As Integer = 0
			Dim nbrBraces As Integer = 0
			Dim insideQuote As Boolean = False
			Dim i As Integer = 0
			For j As Integer = lbc.Length - 1 To 0 Step -1
				ch = lbc.Chars(j)
				If j > 0 Then
					prevCh = lbc.Chars(j - 1)
				Else
					prevCh = " "c
				End If
				If j < lbc.Length - 1 Then
					nextCh = lbc.Chars(j + 1)
				Else
					nextCh = " "c
				End If
				Select Case ch
					Case """"c
						insideQuote = Not insideQuote
						i += 1
					Case "("c
						If Not insideQuote Then
							nbrParens += 1
							If nbrParens > 0 AndAlso nbrBrackets = 0 AndAlso nbrBraces = 0 Then Exit For
						End If
						i += 1
					Case ")"c
						If Not insideQuote Then nbrParens -= 1
						i += 1
					Case "]"c
						If Not insideQuote Then nbrBrackets -= 1
						i += 1
					Case "["c
						If Not insideQuote Then
							nbrBrackets += 1
							If nbrBrackets > 0 AndAlso nbrParens = 0 AndAlso nbrBraces = 0 Then Exit For
						End If
						i += 1
					Case "}"c
						If Not insideQuote Then nbrBraces -= 1
						i += 1
					Case "{"c
						If Not insideQuote Then
							nbrBraces += 1
							If nbrBraces > 0 AndAlso nbrParens = 0 AndAlso nbrBrackets = 0 Then Exit For
						End If
						i += 1
					Case ","c
						If Not insideQuote AndAlso nbrParens = 0 AndAlso nbrBrackets = 0 AndAlso nbrBraces = 0 Then nbrCommas += 1
						i += 1
					Case ":"c
						If Not insideQuote AndAlso nbrParens = 0 AndAlso nbrBrackets = 0 AndAlso nbrBraces = 0 Then Exit For
						i += 1
					Case "&"c
						If Not insideQuote AndAlso nbrParens = 0 AndAlso nbrBrackets = 0 AndAlso nbrBraces = 0 Then Exit For
						i += 1
					Case "|"c
						If Not insideQuote AndAlso nbrParens = 0 AndAlso nbrBrackets = 0 AndAlso nbrBraces = 0 Then Exit For
						i += 1
					Case "="c
						If Not insideQuote AndAlso prevCh <> "="c AndAlso nextCh <> "="c AndAlso _
						 nbrParens = 0 AndAlso nbrBrackets = 0 AndAlso nbrBraces = 0 Then Exit For
						i += 1
					Case "!"c
						If Not insideQuote AndAlso nbrParens = 0 AndAlso nbrBrackets = 0 AndAlso nbrBraces = 0 Then Exit For
						i += 1
					Case "<"c
						If Not insideQuote AndAlso nbrParens = 0 AndAlso nbrBrackets = 0 AndAlso nbrBraces = 0 Then Exit For
						i += 1
					Case ">"c
						If Not insideQuote AndAlso nbrParens = 0 AndAlso nbrBrackets = 0 AndAlso nbrBraces = 0 Then Exit For
						i += 1
					Case ";"c
						If Not insideQuote AndAlso nbrParens = 0 AndAlso nbrBrackets = 0 AndAlso nbrBraces = 0 Then Exit For
						i += 1
					Case Else
						' Inside a quote, a character after a backslash also consumes that
						' backslash, so it is not read again as a character of its own.
						If prevCh = "\"c Then
							If insideQuote Then
								i += 1
								j -= 1
							End If
						End If
						i += 1
				End Select
			Next
			argNbr = nbrCommas + 1
			' Trace for "Foo(a,": the comma makes argNbr 2, "a" brings i to 2, and "(" stops the
			' scan; i becomes 6 - 2 - 1 = 3, and Left gives "Foo", from which the method name is
			' taken. When the scan reaches the start without stopping, i becomes -1 and lbc is
			' left whole.
			i = lbc.Length - i - 1
			If i > 0 Then
				lbc = Left(lbc, i).Trim
			Else
				ShouldntGetHere()
			End If
			methodName = Right(lbc, IdentifierLengthBackwords(lbc))
		Catch ex As Exception
			HandleException(ex)
		End Try
	End Sub

	''' <summary>
	''' Turns ".", "(" and ")" into spaces in the original VB line and returns the first word equal
	''' to targetTerm, ignoring case, with the VB line's own casing: "Call Foo.Bar(x)" with "BAR"
	''' gives "Bar". When nothing matches it returns "".
	''' </summary>
	Protected Function MatchingVbTerm(ByVal targetTerm As String) As String
		'words in vbline with words of targetline
		If Me.LogicalLine IsNot Nothing Then
			Dim s As String = Me.LogicalLine.Text
			s = Replace(s, ".", " ")
			s = Replace(s, "(", " ")
			s = Replace(s, ")", " ")
			Dim terms() As String = Split(s, " ")
			For Each term In terms
				If term.ToUpper = targetTerm.ToUpper Then
					Return term
				End If
			Next
		End If
		Return ""
	End Function

End Class
