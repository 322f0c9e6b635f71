' Collects the C# target settings as public module fields: type names, keywords, attribute text,
' file and folder names, project identifiers and conversion switches, each kept as a plain string
' or flag. Its one function builds the per-user application data folder path with a trailing
' separator.
Imports System.Windows.Forms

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
    Public TargetEquals As String = "=="

    Public TargetTreatWarningsAsErrors As Boolean = True
    Public TargetTreatWarningsAsErrorsAssemblyTest As Boolean = True
    Public TargetTreatWarningsAsErrors2005 As Boolean = False

    ' Provides sample code for syntax highlighting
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
    ''' C# marks decimal literals with the M suffix; for example, 1.5 becomes 1.5M.
    ''' </summary>
    Public TargetDecimalModifier As String = "M"
    Public TargetEnumKeyword As String = "enum"
    Public TargetSpecialChar As String = "@"

    Public TargetStructureKeyword As String = "struct"
    Public TargetParamArrayKeyword As String = "params"
    Public TargetExternalKeyword As String = "extern"
    ''' <summary>
    ''' C# requires an extern method to also be static, so the two keywords are kept together.
    ''' </summary>
    Public TargetExternalMethodKeyword As String = "static extern"
    Public TargetExternalMethodDllImportPrefix As String = "[DllImport("
    Public TargetExternalMethodDllImportClosing As String = "]"

    ' Also set to true to avoid Visual Studio modifing including directories paths to projects
    Public TargetUseVSCompiler As Boolean = False

    Public TargetCLSCompliantAttribute As String = "[CLSCompliant(false)]"

    Public Function ApplicationDataPath() As String
        ' The trailing backslash lets callers append a file name directly.
        Return Application.LocalUserAppDataPath & "\"
    End Function


    Public ConvertIIFFunctionDefault As Boolean = True

    'From the VB->CS Assembly part 2 = VBToCS2 project
    Public TARGET_PROJECT_TYPE_GUID As String = "FAE04EC0-301F-11D3-BF4B-00C04F79EFBC"

End Module
