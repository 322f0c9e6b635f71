' Holds the C# spellings of keywords, type names, operators and attribute text as public module
' fields, plus a few on/off switches, so conversion code can read target-language tokens from one
' place. The fields are mutable and shared by everything in the project, and ApplicationDataPath
' is the only method.
Option Strict Off
Option Explicit On
Imports System

Module ModCSharp
	'****
	'*
	'* ModuleCS.vb - Functions which are specific to C# conversion.
	'*
	'****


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
	''' <summary>
	''' MyClass has no separate C# keyword, so it maps to the same text as Me.
	''' </summary>
	Public TargetMyClassKeyword As String = "this"
	Public TargetCatchWithNoArguments As String = "catch"
	Public TargetByRef As String = "ref"
	Public TargetIs As String = "is"
    Public TargetEquals As String = "=="
    Public TargetTreatWarningsAsErrors As Boolean = True
    Public TargetTreatWarningsAsErrorsAssemblyTest As Boolean = True
    Public TargetTreatWarningsAsErrors2005 As Boolean = False
	Public TargetSampleCode As String = "namespace nnnnn9999 { public class Modmmmm9999 { static public void Main() {} } }"
	Public TargetExceptionClass As String = "Exception"
	Public TargetCByteFunction As String = "Byte.Parse"
	Public TargetOverridableKeyword As String = "virtual"
	Public TargetOverridesKeyword As String = "override"
	''' <summary>
	''' C# uses sealed both for a class that cannot be inherited and for an override that cannot be
	''' overridden again, so both entries hold the same word.
	''' </summary>
	Public TargetNotInheritableKeyword As String = "sealed"
	Public TargetNotOverridableKeyword As String = "sealed"
	Public TargetConstKeyword As String = "const"
	Public TargetLocalConstKeyword As String = "const"
	''' <summary>
	''' Suffix written after a numeric literal to make it a C# decimal.
	''' </summary>
	Public TargetDecimalModifier As String = "M"
	Public TargetEnumKeyword As String = "enum"
	''' <summary>
	''' In C# an @ prefix lets a reserved word serve as an identifier.
	''' </summary>
	Public TargetSpecialChar As String = "@"
	Public TargetStructureKeyword As String = "struct"
	Public TargetParamArrayKeyword As String = "params"
	Public TargetExternalKeyword As String = "extern"
	Public TargetExternalMethodKeyword As String = "static extern"
	Public TargetExternalMethodDllImportPrefix As String = "[DllImport("
	Public TargetExternalMethodDllImportClosing As String = "]"
    Public TargetUseVSCompiler As Boolean = False
    Public TargetCLSCompliantAttribute As String = "[CLSCompliant(false)]"
    Public ConvertIIFFunctionDefault As Boolean = True
	Public TARGET_PROJECT_TYPE_GUID As String = "FAE04EC0-301F-11D3-BF4B-00C04F79EFBC"

    Public Function ApplicationDataPath() As String
        ' The trailing backslash lets callers append a file name directly.
        Return Application.LocalUserAppDataPath & "\"
    End Function
End Module
