' Holds the settings that describe C# as the target language: keywords, type names, literal
' suffixes, file and directory names, compiler flags and a project-type identifier. It also has
' one helper that returns the per-user data folder. The settings are public mutable fields, so any
' code in the program can read or reassign them.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Public Module ModCSharp

    Public TargetLanguageProjectSuffix As String = ""
    Public TargetLanguageNameInProjectFile As String = "CSHARP"
    Public TargetLanguageFileExtension As String = "cs"
    Public TargetLanguageDirectory As String = "CS"
    Public CompilerErrorPrefix As String = "CS"
    Public TargetObjectClass As String = "object"
    Public TargetByteType As String = "byte"
    Public TargetStringType As String = "string"
    Public TargetBooleanType As String = "bool"
    Public TargetMeKeyword As String = "this"
    Public TargetMyBaseKeyword As String = "base"
    Public TargetMyClassKeyword As String = "this"
    Public TargetCatchWithNoArguments As String = "catch"
    Public TargetByRef As String = "ref"
    Public TargetIs As String = "is"
    ''' <summary>
    ''' C# compares with ==, where VB uses a single =.
    ''' </summary>
    Public TargetEquals As String = "=="
    Public TargetTreatWarningsAsErrors As Boolean = True
    Public TargetTreatWarningsAsErrorsAssemblyTest As Boolean = True

    Public TargetTreatWarningsAsErrors2005 As Boolean = False

    ''' <summary>
    ''' A minimal C# program made of a namespace, a class and an empty static Main.
    ''' </summary>
    Public TargetSampleCode As String = "namespace nnnnn9999 { public class Modmmmm9999 { static public void Main() {} } }"
    Public TargetExceptionClass As String = "Exception"
    Public TargetCByteFunction As String = "Byte.Parse"
    Public TargetOverridableKeyword As String = "virtual"
    Public TargetOverridesKeyword As String = "override"
    Public TargetNotInheritableKeyword As String = "sealed"
    Public TargetNotOverridableKeyword As String = "sealed"

    Public TargetConstKeyword As String = "const"
    Public TargetLocalConstKeyword As String = "const"
    ''' <summary>
    ''' Appended to decimal literals, so 1.5 becomes 1.5M.
    ''' </summary>
    Public TargetDecimalModifier As String = "M"
    Public TargetEnumKeyword As String = "enum"
    Public TargetSpecialChar As String = "@"
    Public TargetStructureKeyword As String = "struct"
    Public TargetParamArrayKeyword As String = "params"

    Public TargetExternalKeyword As String = "extern"
    ' used before DLL funcs
    Public TargetExternalMethodKeyword As String = "static extern"
    ' used before member funcs
    Public TargetExternalMethodDllImportPrefix As String = "[DllImport("
    Public TargetExternalMethodDllImportClosing As String = "]"

    Public TargetUseVSCompiler As Boolean = False

    Public TargetCLSCompliantAttribute As String = "[CLSCompliant(false)]"

    Public ConvertIIFFunctionDefault As Boolean = True

    ''' <summary>
    ''' The project-type GUID that marks C# projects in Visual Studio project files.
    ''' </summary>
    Public TARGET_PROJECT_TYPE_GUID As String = "FAE04EC0-301F-11D3-BF4B-00C04F79EFBC"

    Public Function ApplicationDataPath() As String
        ' Adds a trailing backslash so callers can append a file name directly.
        ApplicationDataPath = Application.LocalUserAppDataPath & "\"
    End Function

End Module
