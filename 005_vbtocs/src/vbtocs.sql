-- The program's database: every table, saved query (view) and seed row that its SQL uses. The build makes
-- the template vbtocs.mdb.orig from this file (vbtocs.Database.targets, sqlite3); the program copies the
-- template to vbtocs.mdb when that is missing and opens it through the OLE DB stand-in (stubs/OleDb), which
-- keeps the data in SQLite. Column types follow Jet's: INTEGER = Long Integer, DOUBLE = Double,
-- DATETIME = Date/Time, BOOLEAN = Yes/No, TEXT = Text(255), LONGTEXT = Memo. Text compares without regard
-- to case, as in Jet (COLLATE NOCASE). Counts and line figures default to 0, as Jet's Number fields do.

PRAGMA foreign_keys = OFF;
BEGIN TRANSACTION;

-- ---------------------------------------------------------------------------------------------------------
-- Projects and files
-- ---------------------------------------------------------------------------------------------------------

CREATE TABLE ProjectStatus (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Description TEXT COLLATE NOCASE,
    ImageIndex INTEGER DEFAULT 0
);

-- Name is the full path of the .vbproj; TargetDirectory ends with a directory separator.
CREATE TABLE Project (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Name LONGTEXT COLLATE NOCASE,
    NameWithoutDirectory TEXT COLLATE NOCASE,
    ProjectStatusId INTEGER DEFAULT 1,
    TargetDirectory LONGTEXT COLLATE NOCASE,
    TargetProjectName TEXT COLLATE NOCASE,
    TargetFileName TEXT COLLATE NOCASE,
    VSVersion TEXT COLLATE NOCASE,
    VBLinesOfCode INTEGER DEFAULT 0,
    CSLinesOfCode INTEGER DEFAULT 0,
    CSLinesInError INTEGER DEFAULT 0,
    Notes INTEGER DEFAULT 0,
    Problems INTEGER DEFAULT 0,
    Errors INTEGER DEFAULT 0,
    PctAccurate DOUBLE DEFAULT 0,
    ElapsedTime DOUBLE DEFAULT 0,
    LastConvertedDate DATETIME,
    FinalPassNbr INTEGER DEFAULT 0,
    Comment LONGTEXT COLLATE NOCASE,
    Machine TEXT COLLATE NOCASE,
    -- frmConvertProjectOptions.vb keeps these (through the Projects view): the C# version chosen and
    -- whether the folder typed was chosen over the default one.
    CsVersion1 TEXT COLLATE NOCASE,
    UseDefaultFlag BOOLEAN DEFAULT 0
);
CREATE INDEX Project_Name ON Project (Name);

CREATE TABLE ProjectGroup (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Name TEXT COLLATE NOCASE
);
CREATE INDEX ProjectGroup_Name ON ProjectGroup (Name);

CREATE TABLE ProjectGroupProject (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ProjectGroupId INTEGER,
    ProjectId INTEGER
);
CREATE INDEX ProjectGroupProject_ProjectGroupId ON ProjectGroupProject (ProjectGroupId);
CREATE INDEX ProjectGroupProject_ProjectId ON ProjectGroupProject (ProjectId);

-- A VB file of a project: Name is the full path; Action is 'Convert' or 'Copy'.
CREATE TABLE [File] (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Name LONGTEXT COLLATE NOCASE,
    NameWithoutDirectory TEXT COLLATE NOCASE,
    TargetFileName LONGTEXT COLLATE NOCASE,
    Action TEXT COLLATE NOCASE,
    VBLinesOfCode INTEGER DEFAULT 0,
    CSLinesOfCode INTEGER DEFAULT 0,
    CSLinesInError INTEGER DEFAULT 0,
    Notes INTEGER DEFAULT 0,
    Problems INTEGER DEFAULT 0,
    Errors INTEGER DEFAULT 0,
    PctAccurate DOUBLE DEFAULT 0
);
CREATE INDEX File_Name ON [File] (Name);

CREATE TABLE ProjectFile (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ProjectId INTEGER,
    FileId INTEGER
);
CREATE INDEX ProjectFile_ProjectId ON ProjectFile (ProjectId);

-- Pairs "vbLine,csLine,vbLine,csLine,..." of a converted VB file, for the side-by-side report.
CREATE TABLE LineCrossRef (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    VBFileName LONGTEXT COLLATE NOCASE,
    LineCrossRef LONGTEXT
);
CREATE INDEX LineCrossRef_VBFileName ON LineCrossRef (VBFileName);

-- Assemblies referenced by converted projects (ModOleDb.GetAssemblyId).
CREATE TABLE [Assembly] (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Name LONGTEXT COLLATE NOCASE
);
CREATE INDEX Assembly_Name ON [Assembly] (Name);

-- ---------------------------------------------------------------------------------------------------------
-- Potential problems found in the VB code before conversion
-- ---------------------------------------------------------------------------------------------------------

CREATE TABLE ProblemSeverity (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Description TEXT COLLATE NOCASE,
    ImageIndex INTEGER DEFAULT 0
);

-- Ids are the values of ProblemTypes (UpgradeIssueKind). In LongDescription, {0} stands for the name the
-- engine fills in (SubstituteLongDescription).
CREATE TABLE ProblemType (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ShortDescription TEXT COLLATE NOCASE,
    LongDescription LONGTEXT COLLATE NOCASE,
    ProblemSeverityId INTEGER
);

-- FileId is null for a problem of the whole project; LineNumber is 0 for one of a whole file.
CREATE TABLE Problem (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ProjectId INTEGER,
    FileId INTEGER,
    ProblemTypeId INTEGER,
    LineNumber INTEGER DEFAULT 0,
    Line LONGTEXT COLLATE NOCASE,
    LongDescription LONGTEXT COLLATE NOCASE,
    Worked BOOLEAN DEFAULT 0
);
CREATE INDEX Problem_ProjectId ON Problem (ProjectId);

-- ---------------------------------------------------------------------------------------------------------
-- Conversion notes written while the converted code is fixed
-- ---------------------------------------------------------------------------------------------------------

CREATE TABLE ConversionNoteSeverity (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Description TEXT COLLATE NOCASE
);

-- Ids are the values of ConversionNoteType (ConversionMessageCode).
CREATE TABLE ConversionNoteType (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ConversionNoteSeverityId INTEGER,
    ShortDescription TEXT COLLATE NOCASE,
    LongDescription LONGTEXT COLLATE NOCASE
);

-- LineNbr is the C# line; FileId may be null.
CREATE TABLE ConversionNote (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ProjectId INTEGER,
    FileId INTEGER,
    ConversionNoteTypeId INTEGER,
    LineNbr INTEGER DEFAULT 0,
    BeforeLineText LONGTEXT COLLATE NOCASE,
    AfterLineText LONGTEXT COLLATE NOCASE,
    VBLineNbr INTEGER DEFAULT 0,
    VBLineText LONGTEXT COLLATE NOCASE,
    Worked BOOLEAN DEFAULT 0
);
CREATE INDEX ConversionNote_ProjectId ON ConversionNote (ProjectId);

-- ---------------------------------------------------------------------------------------------------------
-- Compiler errors: C# errors of each compiler pass, and errors of the VB project itself
-- ---------------------------------------------------------------------------------------------------------

CREATE TABLE CompilerErrorSeverity (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Description TEXT COLLATE NOCASE
);

-- One row per C# error number ("CS0103"), added when a number is first met (GetCompilerErrorTypeId).
CREATE TABLE CompilerErrorType (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ErrorCode TEXT COLLATE NOCASE,
    CompilerErrorSeverityId INTEGER
);
CREATE INDEX CompilerErrorType_ErrorCode ON CompilerErrorType (ErrorCode);

-- FileName is the full path of the C# file; LineNbr its line.
CREATE TABLE CompilerError (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ProjectId INTEGER,
    FileId INTEGER,
    CompilerErrorTypeId INTEGER,
    PassNbr INTEGER DEFAULT 0,
    [Column] INTEGER DEFAULT 0,
    ErrorNumber TEXT COLLATE NOCASE,
    ErrorText LONGTEXT COLLATE NOCASE,
    FileName LONGTEXT COLLATE NOCASE,
    IsWarning BOOLEAN DEFAULT 0,
    LineNbr INTEGER DEFAULT 0,
    VBLineNbr INTEGER DEFAULT 0,
    VBLineText LONGTEXT COLLATE NOCASE,
    BeforeLineText LONGTEXT COLLATE NOCASE,
    AfterLineText LONGTEXT COLLATE NOCASE,
    NbrUsedLines INTEGER DEFAULT 0,
    NbrAvailableLines INTEGER DEFAULT 0,
    FixMethod INTEGER DEFAULT 0,
    Worked BOOLEAN DEFAULT 0
);
CREATE INDEX CompilerError_ProjectId ON CompilerError (ProjectId);

CREATE TABLE VBCompilerError (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ProjectId INTEGER,
    FileId INTEGER,
    [Column] INTEGER DEFAULT 0,
    ErrorNumber TEXT COLLATE NOCASE,
    ErrorText LONGTEXT COLLATE NOCASE,
    FileName LONGTEXT COLLATE NOCASE,
    IsWarning BOOLEAN DEFAULT 0,
    LineNbr INTEGER DEFAULT 0,
    LineText LONGTEXT COLLATE NOCASE
);
CREATE INDEX VBCompilerError_ProjectId ON VBCompilerError (ProjectId);

-- ---------------------------------------------------------------------------------------------------------
-- Saved queries
-- ---------------------------------------------------------------------------------------------------------

-- Projects with their status.
CREATE VIEW vprojects AS
SELECT p.Id, p.Name, p.NameWithoutDirectory AS ProjectNameWithoutDirectory, p.ProjectStatusId,
       ps.Description AS ProjectStatus, ps.ImageIndex, p.VSVersion, p.VBLinesOfCode, p.CSLinesOfCode,
       p.CSLinesInError, p.Notes, p.Problems, p.Errors, p.PctAccurate, p.ElapsedTime, p.LastConvertedDate,
       p.FinalPassNbr, p.TargetDirectory, p.TargetProjectName, p.TargetFileName, p.Comment
FROM Project AS p LEFT JOIN ProjectStatus AS ps ON ps.Id = p.ProjectStatusId;

-- Potential problems with their project, file, type and severity. [File] is '' for a problem of the whole
-- project (the reports treat [File] as text).
CREATE VIEW vproblems AS
SELECT pb.Id, pb.ProjectId, p.NameWithoutDirectory AS ProjectNameWithoutDirectory, pb.FileId,
       pt.ProblemSeverityId, ps.Description AS Severity, ifnull(f.NameWithoutDirectory, '') AS [File],
       pt.ShortDescription AS Problem, coalesce(pb.LongDescription, pt.LongDescription) AS Description,
       pb.LineNumber AS Line, pb.Line AS [Line Text], pb.ProblemTypeId, pb.Worked
FROM (((Problem AS pb INNER JOIN ProblemType AS pt ON pt.Id = pb.ProblemTypeId)
       INNER JOIN ProblemSeverity AS ps ON ps.Id = pt.ProblemSeverityId)
       INNER JOIN Project AS p ON p.Id = pb.ProjectId)
       LEFT JOIN [File] AS f ON f.Id = pb.FileId;

-- C# compiler errors of each project's final compiler pass.
CREATE VIEW vcompilererrors AS
SELECT c.Id, c.ProjectId, c.FileId, c.FileName AS [File], ct.ErrorCode AS [Error Nbr],
       c.ErrorText AS [Error Message], c.VBLineNbr, c.VBLineText, c.LineNbr AS [C# Line Nbr],
       c.BeforeLineText AS [C# Line Text], c.AfterLineText, cs.Description AS Severity, c.IsWarning
FROM [File] AS f, CompilerError AS c, CompilerErrorType AS ct, CompilerErrorSeverity AS cs, Project AS p
WHERE f.Id = c.FileId AND ct.Id = c.CompilerErrorTypeId AND cs.Id = ct.CompilerErrorSeverityId
  AND p.Id = c.ProjectId AND c.PassNbr = p.FinalPassNbr;

-- The projects of each project group.
CREATE VIEW ProjectsInGroup AS
SELECT pgp.ProjectGroupId, p.Id AS ProjectId, p.Name, p.NameWithoutDirectory, p.VSVersion, p.ProjectStatusId
FROM Project AS p INNER JOIN ProjectGroupProject AS pgp ON pgp.ProjectId = p.Id;

-- ---------------------------------------------------------------------------------------------------------
-- Seed rows
-- ---------------------------------------------------------------------------------------------------------

INSERT INTO ProjectStatus (Id, Description, ImageIndex) VALUES (1, 'Not converted', 0);
INSERT INTO ProjectStatus (Id, Description, ImageIndex) VALUES (2, 'Conversion not started', 1);
INSERT INTO ProjectStatus (Id, Description, ImageIndex) VALUES (3, 'Conversion finished', 2);
INSERT INTO ProjectStatus (Id, Description, ImageIndex) VALUES (4, 'Re-conversion finished', 3);
INSERT INTO ProjectStatus (Id, Description, ImageIndex) VALUES (5, 'Exceeds trial limit', 4);

INSERT INTO ProblemSeverity (Id, Description, ImageIndex) VALUES (1, 'Critical', 0);
INSERT INTO ProblemSeverity (Id, Description, ImageIndex) VALUES (2, 'High', 1);
INSERT INTO ProblemSeverity (Id, Description, ImageIndex) VALUES (3, 'Medium', 2);
INSERT INTO ProblemSeverity (Id, Description, ImageIndex) VALUES (4, 'Low', 3);

-- The reports sort notes, problems and compiler errors together by severity id, so all three use the
-- same scale.
INSERT INTO ConversionNoteSeverity (Id, Description) VALUES (1, 'Critical');
INSERT INTO ConversionNoteSeverity (Id, Description) VALUES (2, 'High');
INSERT INTO ConversionNoteSeverity (Id, Description) VALUES (3, 'Medium');
INSERT INTO ConversionNoteSeverity (Id, Description) VALUES (4, 'Low');

INSERT INTO CompilerErrorSeverity (Id, Description) VALUES (1, 'Critical');
INSERT INTO CompilerErrorSeverity (Id, Description) VALUES (2, 'High');
INSERT INTO CompilerErrorSeverity (Id, Description) VALUES (3, 'Medium');
INSERT INTO CompilerErrorSeverity (Id, Description) VALUES (4, 'Low');

-- The engine puts projects whose compiler errors name an unknown file in this group.
INSERT INTO ProjectGroup (Id, Name) VALUES (1, 'Compiler Error Filename Not Found');

INSERT INTO ProblemType (Id, ShortDescription, LongDescription, ProblemSeverityId) VALUES
    (1, 'Untyped argument', 'Argument {0} is declared without a type (no As clause).', 3),
    (2, 'Untyped constant', 'A constant is declared without a type (no As clause).', 3),
    (3, 'Option Strict Off in file', 'The file sets Option Strict Off, so it may rely on late binding and implicit conversions.', 3),
    (4, 'Function name assignment', 'The function returns its value by assigning it to the function name.', 3),
    (5, 'Option Strict Off in project', 'The project sets Option Strict Off, so its code may rely on late binding and implicit conversions.', 3),
    (6, 'Option Explicit Off in project', 'The project sets Option Explicit Off, so its code may use variables that are never declared.', 3),
    (7, 'Untyped property', 'A property is declared without a type (no As clause).', 3),
    (9, 'Untyped function', 'A function is declared without a return type (no As clause).', 3),
    (10, 'Property name assignment', 'The property returns its value by assigning it to the property name.', 3),
    (11, 'Option Explicit Off in file', 'The file sets Option Explicit Off, so it may use variables that are never declared.', 3),
    (12, 'Untyped variable', 'A variable is declared without a type (no As clause).', 3),
    (13, 'Empty file', 'The file {0} is empty.', 4),
    (14, 'Import alias', 'An Imports statement declares an alias.', 4),
    (15, 'AddHandler', 'An AddHandler statement attaches an event handler.', 4),
    (16, 'Complex Case', 'A Case clause is complex.', 3),
    (17, 'Complex conditional If', 'An If statement has a complex condition.', 3),
    (18, 'Delegate declaration', 'A delegate is declared.', 4),
    (19, 'Erase statement', 'An Erase statement is used.', 3),
    (20, 'Event declaration', 'An event is declared.', 4),
    (21, 'Exit Function', 'An Exit Function statement is used.', 3),
    (22, 'Exit Property', 'An Exit Property statement is used.', 3),
    (23, 'RaiseEvent', 'A RaiseEvent statement raises an event.', 4),
    (24, 'ReDim', 'A ReDim statement is used.', 3),
    (25, 'RemoveHandler', 'A RemoveHandler statement detaches an event handler.', 4),
    (26, 'Missing assembly', 'An assembly the project references is missing.', 2),
    (27, 'MyClass', 'The MyClass keyword is used.', 3),
    (28, 'Event in interface', 'An interface declares an event.', 3),
    (29, 'Complex conditional ElseIf', 'An ElseIf statement has a complex condition.', 3),
    (31, 'Parameterized property', 'A property takes parameters.', 3),
    (32, 'On Error GoTo label', 'An On Error GoTo statement jumps to a label.', 2),
    (33, 'On Error GoTo -1', 'An On Error GoTo -1 statement is used.', 2),
    (34, 'On Error GoTo 0', 'An On Error GoTo 0 statement is used.', 3),
    (35, 'On Error Resume Next', 'An On Error Resume Next statement is used.', 2),
    (36, 'Enum in interface', 'An interface declares an enum.', 3),
    (37, 'No VB files in project', 'The project has no VB files.', 1),
    (38, 'Project file not found', 'The project file was not found.', 1),
    (39, 'Invalid project file', 'The project file is not valid.', 1),
    (40, 'Interface implemented by a method of a different name', 'A method implements an interface member that has a different name.', 3),
    (41, 'Qualified nested namespace', 'A namespace is declared with a qualified name.', 4),
    (45, 'Resume Next', 'A Resume Next statement is used.', 2),
    (46, 'Resume', 'A Resume statement is used.', 2),
    (47, '.NET Framework 1.1 not found', 'The .NET Framework 1.1 was not found.', 3),
    (48, '.NET Framework 2.0 not found', 'The .NET Framework 2.0 was not found.', 3),
    (49, '.NET Framework 3.5 not found', 'The .NET Framework 3.5 was not found.', 3),
    (50, '.NET Framework 4.0 not found', 'The .NET Framework 4.0 was not found.', 3),
    (51, 'Untyped Using variable', 'A Using statement declares a variable without a type (no As clause).', 3),
    (52, '.NET Framework 4.5 not found', 'The .NET Framework 4.5 or 4.5.1 was not found.', 3);

INSERT INTO ConversionNoteType (Id, ShortDescription, LongDescription, ConversionNoteSeverityId) VALUES
    (7, 'Missing assembly reference added for base class', 'A reference to the assembly of a base class was missing and was added.', 4),
    (8, 'Missing assembly reference added for type', 'A reference to the assembly of a type was missing and was added.', 4),
    (9, 'Type converted for operator', 'An operand was converted to another type for its operator.', 4),
    (10, 'this removed', 'A this qualifier was removed.', 4),
    (11, 'Type explicitly converted', 'A value was explicitly converted to another type.', 4),
    (12, 'Forced type conversion', 'A type conversion was forced.', 3),
    (13, 'Changed type visibility', 'The visibility of a type was changed.', 3),
    (14, 'Changed field type visibility', 'The visibility of a field''s type was changed.', 3),
    (15, 'Changed property type visibility', 'The visibility of a property''s type was changed.', 3),
    (16, 'Negative value enclosed in parenthesis', 'A negative value was enclosed in parentheses.', 4),
    (17, 'Duplicate definition deleted', 'A duplicate definition was deleted.', 3),
    (18, 'Ambiguous reference, best guess taken', 'A reference was ambiguous; the best guess was taken.', 2),
    (19, 'Duplicate using directive deleted', 'A duplicate using directive was deleted.', 4),
    (20, 'Invalid modifier removed', 'An invalid modifier was removed.', 4),
    (21, 'New added', 'The new modifier was added.', 4),
    (22, 'New removed', 'The new modifier was removed.', 4),
    (23, 'Override added', 'The override modifier was added.', 4),
    (24, 'Ambiguous call, best guess taken', 'A call was ambiguous; the best guess was taken.', 2),
    (25, 'Local variable definition deleted', 'A local variable definition was deleted.', 3),
    (26, 'Const keyword removed', 'The const keyword was removed.', 3),
    (28, 'Using directive referring to class commented out', 'A using directive that refers to a class was commented out.', 3),
    (29, 'Forced conversion to integer', 'A value was forced to an integer.', 3),
    (30, 'Case block commented out', 'A case block was commented out.', 2),
    (31, 'Catch block commented out', 'A catch block was commented out.', 2),
    (32, 'Return inserted', 'A return statement was inserted.', 4),
    (33, 'Unreachable code commented out', 'Unreachable code was commented out.', 3),
    (34, 'Break inserted', 'A break statement was inserted.', 4),
    (35, 'Unreferenced label commented out', 'A label that is never referenced was commented out.', 4),
    (36, 'Local variable assigned default value', 'A local variable was assigned a default value.', 4),
    (37, 'Unreferenced variable commented out', 'A variable that is never referenced was commented out.', 4),
    (38, 'Unused private field commented out', 'A private field that is never used was commented out.', 4),
    (39, 'Instance reference changed to static', 'A reference through an instance was changed to a static reference.', 3),
    (40, 'Struct changed to class', 'A struct was changed to a class.', 2),
    (41, 'Assignment commented out', 'An assignment was commented out.', 2),
    (42, 'Unchecked syntax used', 'The unchecked syntax was used.', 3),
    (43, 'Destructor call commented out', 'A call to a destructor was commented out.', 2),
    (44, 'Term qualified with deleted using name', 'A term was qualified with the name of a deleted using directive.', 4),
    (45, 'Finalize call commented out', 'A call to Finalize was commented out.', 2),
    (46, 'Left side casted', 'The left side of an expression was cast.', 4),
    (47, 'Right side casted', 'The right side of an expression was cast.', 4),
    (48, 'Expression changed to reference type', 'An expression was changed to a reference type.', 3),
    (49, 'Attribute removed', 'An attribute was removed.', 3),
    (50, 'New protected member changed to public', 'A new protected member was changed to public.', 3),
    (51, 'Field assigned default value', 'A field was assigned a default value.', 4),
    (52, 'Attribute modifier changed', 'The modifier of an attribute was changed.', 4),
    (53, 'Override of GetHashCode added', 'An override of GetHashCode was added.', 4),
    (54, 'In attribute added', 'An In attribute was added.', 4),
    (55, 'Suffix added to double literal', 'A suffix was added to a double literal.', 4),
    (56, 'Argument explicitly converted', 'An argument was explicitly converted to another type.', 4),
    (57, 'Case added', 'A case was added.', 4),
    (58, 'Invoke removed', 'An Invoke call was removed.', 4),
    (59, 'CLSCompliant(false) added to argument type', 'CLSCompliant(false) was added to the type of an argument.', 4),
    (60, 'CLSCompliant(false) added to return type', 'CLSCompliant(false) was added to a return type.', 4),
    (61, 'CLSCompliant(false) added to variable type', 'CLSCompliant(false) was added to the type of a variable.', 4),
    (62, 'CLSCompliant(false) added to property type', 'CLSCompliant(false) was added to the type of a property.', 4),
    (63, 'CLSCompliant(false) added to base type', 'CLSCompliant(false) was added to a base type.', 4),
    (64, 'Unused private field changed to protected', 'A private field that is never used was changed to protected.', 3),
    (65, 'Temp variable created for ref or out argument', 'A temporary variable was created for a ref or out argument.', 4),
    (67, 'Duplicate empty catch block commented out', 'A duplicate empty catch block was commented out.', 4),
    (69, 'Interface implementation method name changed', 'The name of a method that implements an interface member was changed.', 3),
    (70, 'Non-static class initializer commented out', 'A non-static class initializer was commented out.', 2),
    (71, 'Duplicate member in class', 'A class has a duplicate member.', 3),
    (72, 'Foreach assignment commented out', 'An assignment to a foreach variable was commented out.', 2),
    (73, 'Changed return type visibility', 'The visibility of a return type was changed.', 3),
    (74, 'On Error GoTo too complex', 'An On Error GoTo statement was too complex to convert.', 2),
    (75, 'Late binding', 'Late binding is used.', 2),
    (76, 'Optional variable assignment moved', 'The assignment of an optional variable was moved.', 3),
    (77, 'Duplicate parameter renamed', 'A duplicate parameter was renamed.', 3),
    (78, 'Struct changed to class 2', 'A struct was changed to a class.', 2);

-- ---------------------------------------------------------------------------------------------------------
-- Names that the detail and type screens read (their SQL stays as written): views over the tables the
-- converter fills, with INSTEAD OF triggers where a screen writes. The three severity tables hold one
-- scale (1 Critical .. 4 Low); the note and problem type editors count the other way (1 lowest .. 4
-- highest), so their severity number is 5 - the severity id.
-- ---------------------------------------------------------------------------------------------------------

-- frmProblem.vb (the project's file name)
CREATE VIEW tblProject AS
SELECT Id AS ProjectId, Name AS ProjectFolder FROM Project;

-- frmProblem.vb: a problem and its VB file.
CREATE VIEW tblProblem AS
SELECT pb.Id AS ProblemId, pb.FileId AS F_AutoIncrementOne, ps.Description AS Severity,
       pt.ShortDescription AS ProblemType, coalesce(pb.LongDescription, pt.LongDescription) AS Description,
       pb.LineNumber AS Line_num, ifnull(pb.Line, '') AS Offending_line, pb.ProblemTypeId
FROM (Problem AS pb INNER JOIN ProblemType AS pt ON pt.Id = pb.ProblemTypeId)
     LEFT JOIN ProblemSeverity AS ps ON ps.Id = pt.ProblemSeverityId;

CREATE VIEW tblFile AS
SELECT Id AS AutoIncrementOne, Name AS FileName, NULL AS FileText FROM [File];

-- frmNote.2.vb (joined USING SeverityId and TypeId): a conversion note with its file and type.
CREATE VIEW Note AS
SELECT cn.Id AS NoteId, ifnull(cn.VBLineText, '') AS VbCode, cn.VBLineNbr AS VbLine, ifnull(f.Name, '') AS File,
       ifnull(cn.AfterLineText, '') AS CsCode, cn.LineNbr AS CsLine, cn.ConversionNoteTypeId AS TypeId,
       cnt.ConversionNoteSeverityId AS SeverityId, NULL AS TfsItemId, NULL AS TfsBlockId
FROM (ConversionNote AS cn LEFT JOIN ConversionNoteType AS cnt ON cnt.Id = cn.ConversionNoteTypeId)
     LEFT JOIN [File] AS f ON f.Id = cn.FileId;

CREATE VIEW NoteType AS
SELECT Id AS TypeId, ShortDescription AS TypeName, LongDescription AS Description FROM ConversionNoteType;

-- frmNote.2.vb (SeverityId, SeverityDesc), frmEditErrorType.vb (Id, Name)
CREATE VIEW Severity AS
SELECT Id, Description AS Name, Id AS SeverityId, Description AS SeverityDesc FROM CompilerErrorSeverity;

-- frmCompilerError.vb: a compiler error (code, C# text and line, text, VB text and line, file, severity).
CREATE VIEW code_inspector_compiler_error AS
SELECT c.Id AS code_inspector_compiler_error_id, ifnull(ct.ErrorCode, c.ErrorNumber) AS command_,
       ifnull(c.BeforeLineText, '') AS arg_1, c.LineNbr AS arg_2, c.ErrorText AS arg_3,
       ifnull(c.VBLineText, '') AS arg_4, c.VBLineNbr AS arg_5, c.FileName AS replacement_text,
       ifnull(cs.Description, '') AS message_
FROM (CompilerError AS c LEFT JOIN CompilerErrorType AS ct ON ct.Id = c.CompilerErrorTypeId)
     LEFT JOIN CompilerErrorSeverity AS cs ON cs.Id = ct.CompilerErrorSeverityId;

-- FrmCompilerErrorFix.vb: a compiler error and its C# line before and after the fix.
CREATE VIEW vworkCompilerError AS
SELECT c.Id AS compilerErrorId, ifnull(c.ErrorText, '') AS errorText, c.VBLineNbr AS vbLineNumber,
       ifnull(c.VBLineText, '') AS vbCode, ifnull(c.AfterLineText, '') AS targetCode,
       ifnull(c.BeforeLineText, '') AS targetCodeBefore,
       c.LineNbr AS csLineNumberBefore, c.LineNbr AS csLineNumberAfter, ifnull(cs.Description, '') AS severity,
       ifnull(ct.ErrorCode, c.ErrorNumber) AS errorCode
FROM (CompilerError AS c LEFT JOIN CompilerErrorType AS ct ON ct.Id = c.CompilerErrorTypeId)
     LEFT JOIN CompilerErrorSeverity AS cs ON cs.Id = ct.CompilerErrorSeverityId;

-- frmEditNoteTypes.vb (read by position: id shown first, name, description, severity, number of notes).
CREATE VIEW notestypes AS
SELECT nt.Id AS id, ifnull(nt.ShortDescription, '') AS notestypename, ifnull(nt.LongDescription, '') AS notestypedesc,
       nt.Id AS notestypetemplatelayout,
       (SELECT count(*) FROM ConversionNote AS cn WHERE cn.ConversionNoteTypeId = nt.Id) AS notestypetemplateplctext,
       ns.Description AS notestypedefaulttitle, NULL AS notestypebktype, NULL AS notestypebkname,
       NULL AS notestypediscipline, NULL AS notestypebkauthplc, nt.ConversionNoteSeverityId AS label_order
FROM ConversionNoteType AS nt LEFT JOIN ConversionNoteSeverity AS ns ON ns.Id = nt.ConversionNoteSeverityId;

-- frmEditNoteType.vb
CREATE VIEW tNoteTypes AS
SELECT Id AS NoteTypeId, ShortDescription, LongDescription, 5 - ConversionNoteSeverityId AS SeverityNumber
FROM ConversionNoteType;

CREATE TRIGGER tNoteTypes_Update INSTEAD OF UPDATE ON tNoteTypes
BEGIN
    UPDATE ConversionNoteType SET ShortDescription = NEW.ShortDescription, LongDescription = NEW.LongDescription,
        ConversionNoteSeverityId = 5 - NEW.SeverityNumber WHERE Id = OLD.NoteTypeId;
END;

CREATE VIEW tnotes AS
SELECT Id, ConversionNoteTypeId AS NoteTypeId FROM ConversionNote;

-- frmEditProblemType.vb
CREATE VIEW ProblemTypes AS
SELECT Id, ShortDescription, LongDescription, 5 - ProblemSeverityId AS Severity FROM ProblemType;

CREATE TRIGGER ProblemTypes_Update INSTEAD OF UPDATE ON ProblemTypes
BEGIN
    UPDATE ProblemType SET ShortDescription = NEW.ShortDescription, LongDescription = NEW.LongDescription,
        ProblemSeverityId = 5 - NEW.Severity WHERE Id = OLD.Id;
END;

CREATE VIEW Problems AS
SELECT Id, ProblemTypeId AS ProblemType FROM Problem;

CREATE VIEW ProblemsView AS
SELECT Id, Id AS IdProblem FROM Problem;

-- frmEditCompilerErrorTypes.vb (SELECT *, read by position under the list's column headers): each C#
-- error code with the number of VB and C# compiler errors of that number.
CREATE VIEW ErrorTypes AS
SELECT ct.Id, ct.ErrorCode AS ErrorType, '' AS VBLanguage,
       (SELECT count(*) FROM VBCompilerError AS v WHERE v.ErrorNumber = ct.ErrorCode) AS VBErrors,
       ifnull(cs.Description, '') AS VBDescription, '' AS VBRemarks,
       (SELECT count(*) FROM CompilerError AS c WHERE c.CompilerErrorTypeId = ct.Id) AS CSErrors
FROM CompilerErrorType AS ct LEFT JOIN CompilerErrorSeverity AS cs ON cs.Id = ct.CompilerErrorSeverityId;

-- frmEditErrorType.vb: the code and severity are kept; the program keeps no message, URL or warning level.
CREATE VIEW ErrorType AS
SELECT ct.Id, ct.ErrorCode,
       (SELECT c.ErrorText FROM CompilerError AS c WHERE c.CompilerErrorTypeId = ct.Id ORDER BY c.Id LIMIT 1) AS Message,
       '' AS WarningLevel, '' AS Url, ct.CompilerErrorSeverityId AS Severity
FROM CompilerErrorType AS ct;

CREATE TRIGGER ErrorType_Update INSTEAD OF UPDATE ON ErrorType
BEGIN
    UPDATE CompilerErrorType SET ErrorCode = NEW.ErrorCode,
        CompilerErrorSeverityId = coalesce(nullif(NEW.Severity, 0), CompilerErrorSeverityId) WHERE Id = OLD.Id;
END;

CREATE VIEW CompilerErrorData AS
SELECT Id, CompilerErrorTypeId AS ErrorTypeId FROM CompilerError;

-- frmFindReplaceProjectPath.vb finds and replaces in the paths of the projects (folder: the VB project's
-- path, parent: its target folder, lastparent: its target file name; projkey: the project);
-- frmCompileErrorsForGroup.vb reads ProjectId, Name and ProjectGroupUid (one row for each group the
-- project is in); frmConvertProjectOptions.vb writes CsVersion1 and UseDefaultFlag by Id
-- (CustomTargetFolder is the target folder, which that screen writes into Project itself next).
CREATE VIEW Projects AS
SELECT p.Id, p.Id AS ProjectId, p.Name, pgp.ProjectGroupId AS ProjectGroupUid, p.Id AS projkey,
       p.Name AS folder, p.TargetDirectory AS parent, p.TargetFileName AS lastparent, p.CsVersion1,
       p.UseDefaultFlag, p.TargetDirectory AS CustomTargetFolder
FROM Project AS p LEFT JOIN ProjectGroupProject AS pgp ON pgp.ProjectId = p.Id;

CREATE TRIGGER Projects_Update INSTEAD OF UPDATE ON Projects
BEGIN
    UPDATE Project SET Name = NEW.folder, TargetDirectory = NEW.parent, TargetFileName = NEW.lastparent,
        CsVersion1 = NEW.CsVersion1, UseDefaultFlag = NEW.UseDefaultFlag WHERE Id = OLD.Id;
END;

-- frmCompileErrorsForGroup.vb: the C# compiler errors of each project's final pass, as the results window
-- lists them; ErrorMessage is the error code the screen groups them by, RawError the compiler's text,
-- Body the C# line and Entity the VB line.
CREATE VIEW ProjectErrorCodes AS
SELECT c.Id AS ProjectErrorCodeId, c.ProjectId, ifnull(ct.ErrorCode, c.ErrorNumber) AS ErrorMessage,
       ifnull(c.FileName, '') AS FileName, ifnull(c.BeforeLineText, '') AS Body, c.ErrorText AS RawError,
       ifnull(c.VBLineText, '') AS Entity
FROM (CompilerError AS c INNER JOIN Project AS p ON p.Id = c.ProjectId AND c.PassNbr = p.FinalPassNbr)
     LEFT JOIN CompilerErrorType AS ct ON ct.Id = c.CompilerErrorTypeId;

-- ---------------------------------------------------------------------------------------------------------
-- Tables that only some forms name (notes/database.md "SQL that does not fit"): each has the columns that
-- form's SQL uses, so that its SQL finds them. Nothing else reads or writes them.
-- ---------------------------------------------------------------------------------------------------------

-- ProjectHelpers.vb (SELECT * FROM Version, keyed by Version_Key)
CREATE TABLE Version (
    Version_Key INTEGER PRIMARY KEY AUTOINCREMENT
);

-- frmCompilerError.2.vb, frmCompilerErrorFix.2.vb
CREATE TABLE CompilerErrors (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Description LONGTEXT COLLATE NOCASE,
    TextCode LONGTEXT COLLATE NOCASE,
    LineNumberInCode INTEGER DEFAULT 0,
    After_Line LONGTEXT COLLATE NOCASE,
    FilePath LONGTEXT COLLATE NOCASE,
    ErrorText LONGTEXT COLLATE NOCASE,
    TextCSCode LONGTEXT COLLATE NOCASE,
    LineNumberInCSCode INTEGER DEFAULT 0,
    CSharpEquivalent LONGTEXT COLLATE NOCASE,
    VBText LONGTEXT COLLATE NOCASE,
    VBSeverity TEXT COLLATE NOCASE,
    VBTargetLine LONGTEXT COLLATE NOCASE,
    VBIdent TEXT COLLATE NOCASE,
    FixCode TEXT COLLATE NOCASE,
    DateEvent DATETIME,
    Server TEXT COLLATE NOCASE
);

-- frmCompilerErrorFix.2.vb
CREATE TABLE ErrorResolutionFiles (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    CompilerErrorId INTEGER,
    CodeSegment LONGTEXT COLLATE NOCASE
);

-- frmLineFixHistory.vb
CREATE TABLE Compiler_Error (
    Compiler_Error_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Compiler_Error_Line_Text LONGTEXT COLLATE NOCASE,
    Compiler_Error_Vb_Line_Nbr INTEGER DEFAULT 0,
    Compiler_Error_Cs_Line_Nbr INTEGER DEFAULT 0
);

CREATE TABLE Compiler_Error_Fix (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Compiler_Error_Id INTEGER,
    Target_Line_Before LONGTEXT COLLATE NOCASE,
    Target_Line_After LONGTEXT COLLATE NOCASE,
    Int_Line_Before INTEGER DEFAULT 0,
    Int_Line_After INTEGER DEFAULT 0,
    Cr_Dtm DATETIME,
    Last_Mod_Dtm DATETIME
);

-- LineFixForm.vb
CREATE TABLE CsLineFix (
    LineFixId INTEGER PRIMARY KEY AUTOINCREMENT,
    SourceFileId INTEGER,
    VbLineNbr INTEGER DEFAULT 0,
    VbLineText LONGTEXT COLLATE NOCASE,
    CsLineNbr INTEGER DEFAULT 0,
    TargetLineNbr INTEGER DEFAULT 0,
    LineFixTypeCd TEXT COLLATE NOCASE,
    CsTargetLineNbrBefore INTEGER DEFAULT 0,
    CsTargetLineNbrAfter INTEGER DEFAULT 0,
    LineFixNbrUsed INTEGER DEFAULT 0,
    LineFixNbrAvailable INTEGER DEFAULT 0
);

CREATE TABLE SourceFile (
    SourceFileId INTEGER PRIMARY KEY AUTOINCREMENT,
    FileName LONGTEXT COLLATE NOCASE
);

CREATE TABLE Target (
    TargetId INTEGER PRIMARY KEY AUTOINCREMENT,
    FileName LONGTEXT COLLATE NOCASE,
    LineNbr INTEGER DEFAULT 0,
    LineText LONGTEXT COLLATE NOCASE
);

CREATE TABLE CheckPoint (
    CheckPointId INTEGER PRIMARY KEY AUTOINCREMENT,
    TargetId INTEGER
);

-- CompilerErrorsForm.vb
CREATE TABLE project_errors (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    projGrpProj_ID INTEGER,
    ProjectID INTEGER,
    ErrorText LONGTEXT COLLATE NOCASE,
    ErrorNbr TEXT COLLATE NOCASE
);

CREATE TABLE ProjectGroup_Project (
    pgp_id INTEGER PRIMARY KEY AUTOINCREMENT,
    pg_id INTEGER,
    projGrp_ID INTEGER,
    projectID INTEGER
);

CREATE TABLE vs_vbprojects (
    vbprojID INTEGER PRIMARY KEY AUTOINCREMENT
);

CREATE TABLE vs_vbcodefiles (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    VbprojID INTEGER,
    FileName LONGTEXT COLLATE NOCASE,
    ProjectName TEXT COLLATE NOCASE,
    Directory LONGTEXT COLLATE NOCASE,
    Assembly TEXT COLLATE NOCASE,
    FN_AbbrevName TEXT COLLATE NOCASE,
    Type TEXT COLLATE NOCASE
);

-- ErrorReportForm.vb
CREATE TABLE ListReportErrorsRollup (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ProjectId INTEGER,
    ErrCode TEXT COLLATE NOCASE,
    TotalCount INTEGER DEFAULT 0,
    ErrName TEXT COLLATE NOCASE,
    CriticalityLevel TEXT COLLATE NOCASE,
    LineText LONGTEXT COLLATE NOCASE,
    ErrMessage LONGTEXT COLLATE NOCASE,
    ErrFileName LONGTEXT COLLATE NOCASE,
    ErrFileLine INTEGER DEFAULT 0,
    ProjectName TEXT COLLATE NOCASE,
    ProjectPath LONGTEXT COLLATE NOCASE
);

CREATE TABLE ProjectMst (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    ProjectNumber INTEGER
);

-- ErrorListForm.vb
CREATE TABLE syntax_errors (
    syntax_error_id INTEGER PRIMARY KEY AUTOINCREMENT,
    inventory_syntax_error_id INTEGER,
    error_text LONGTEXT COLLATE NOCASE,
    line_nbr INTEGER DEFAULT 0,
    line_text LONGTEXT COLLATE NOCASE,
    syntax_errors_text LONGTEXT COLLATE NOCASE,
    error_code TEXT COLLATE NOCASE
);

-- frmDetermineVBVersion.vb
CREATE TABLE ProjectGroups (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    VisualStudioVersion TEXT COLLATE NOCASE
);

-- frmCreateVbtocsClean.vb (only emptied there)
CREATE TABLE fac_StipulationSelection (Id INTEGER PRIMARY KEY AUTOINCREMENT);
CREATE TABLE ifsTrigger_StipulationObject (Id INTEGER PRIMARY KEY AUTOINCREMENT);
CREATE TABLE axl_StipulationObject (Id INTEGER PRIMARY KEY AUTOINCREMENT);
CREATE TABLE axl_OperationObservationType (Id INTEGER PRIMARY KEY AUTOINCREMENT);
CREATE TABLE axl_OperationObserver (Id INTEGER PRIMARY KEY AUTOINCREMENT);
CREATE TABLE ifsTrigger_OperationMapping (Id INTEGER PRIMARY KEY AUTOINCREMENT);
CREATE TABLE ifsTrigger_OperationParameter (Id INTEGER PRIMARY KEY AUTOINCREMENT);
CREATE TABLE axl_Operation (Id INTEGER PRIMARY KEY AUTOINCREMENT);

COMMIT;
