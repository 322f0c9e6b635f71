' Holds the C# values for a Visual Basic translator's target-language settings: keywords, type
' names, operators, file and folder names, compiler flags and a sample program. Every setting is a
' public mutable field rather than a constant, so all code reading these module members shares one
' copy and sees any change made at run time. The single function builds a per-user data folder
' path for callers to append file names to.
Imports System.Windows.Forms

Module ModCSharp

    ''' <summary>
    ''' Empty, so appending this suffix leaves project names unchanged.
    ''' </summary>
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
    ''' MyClass and Me both map to this, so both Visual Basic forms become the same C# keyword.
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

    Public TargetNotInheritableKeyword As String = "sealed"
    ''' <summary>
    ''' NotInheritable on a class and NotOverridable on a member both map to sealed.
    ''' </summary>
    Public TargetNotOverridableKeyword As String = "sealed"
    Public TargetConstKeyword As String = "const"
    Public TargetLocalConstKeyword As String = "const"
    ''' <summary>
    ''' C# suffix that marks a decimal literal, as in 1.5M.
    ''' </summary>
    Public TargetDecimalModifier As String = "M"
    Public TargetEnumKeyword As String = "enum"
    ''' <summary>
    ''' In C# the @ prefix lets a keyword serve as an identifier.
    ''' </summary>
    Public TargetSpecialChar As String = "@"
    Public TargetStructureKeyword As String = "struct"
    Public TargetParamArrayKeyword As String = "params"
    Public TargetExternalKeyword As String = "extern"
    ''' <summary>
    ''' Both words are needed because C# requires a DllImport extern method to be static.
    ''' </summary>
    Public TargetExternalMethodKeyword As String = "static extern"
    Public TargetExternalMethodDllImportPrefix As String = "[DllImport("
    Public TargetExternalMethodDllImportClosing As String = "]"

    Public TargetUseVSCompiler As Boolean = False

    Public TargetCLSCompliantAttribute As String = "[CLSCompliant(false)]"

    Public ConvertIIFFunctionDefault As Boolean = True

    'Project type GUID for C# projects
    Public TARGET_PROJECT_TYPE_GUID As String = "FAE04EC0-301F-11D3-BF4B-00C04F79EFBC"

    'Gets the Application Data path with a "\" on the end.
    Public Function ApplicationDataPath() As String
        ' The appended backslash lets callers concatenate a file name directly onto the result.
        Return Application.LocalUserAppDataPath & "\"
    End Function


End Module
