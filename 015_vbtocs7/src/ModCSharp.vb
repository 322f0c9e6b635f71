''' <summary>
''' Holds C# settings: the keywords, type names, literal suffix, file extension and project-file
''' values used when output targets C#, plus a helper giving the per-user local application data
''' folder. Each value is a public, mutable module-level field, so any code in the program can read
''' or reassign it.
''' </summary>
Public Module ModCSharp

    ''' <summary>
    ''' Appends a backslash to the folder path so a file name can be concatenated directly onto the
    ''' result.
    ''' </summary>
    Public Function ApplicationDataPath() As String
        Return System.Windows.Forms.Application.LocalUserAppDataPath & "\"
    End Function


    '****************************************************************************
    '  Defines for C#.Net
    '****************************************************************************
    Public TargetLanguageProjectSuffix As String = ""
    Public TargetLanguageNameInProjectFile As String = "CSHARP"
    ''' <summary>
    ''' The extension has no leading dot.
    ''' </summary>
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
    ''' MyClass and Me both map to "this", because C# has no separate keyword for MyClass.
    ''' </summary>
    Public TargetMyClassKeyword As String = "this"
    Public TargetCatchWithNoArguments As String = "catch"
    Public TargetByRef As String = "ref"

    Public TargetIs As String = "is"
    Public TargetEquals As String = "=="

    Public TargetTreatWarningsAsErrors As Boolean = True
    Public TargetTreatWarningsAsErrorsAssemblyTest As Boolean = True
    Public TargetTreatWarningsAsErrors2005 As Boolean = False

    ''' <summary>
    ''' The concatenated parts form one minimal C# program: a namespace holding a class with an
    ''' empty static Main.
    ''' </summary>
    Public TargetSampleCode As String = "namespace nnnnn" & "9999 { public class Mod" & "mmm9999 { static public void Main() {} } }"

    Public TargetExceptionClass As String = "Exception"
    Public TargetCByteFunction As String = "Byte.Parse"
    Public TargetOverridableKeyword As String = "virtual"
    Public TargetOverridesKeyword As String = "override"
    ''' <summary>
    ''' NotInheritable on a class and NotOverridable on a member both become "sealed".
    ''' </summary>
    Public TargetNotInheritableKeyword As String = "sealed"
    Public TargetNotOverridableKeyword As String = "sealed"
    Public TargetConstKeyword As String = "const"
    Public TargetLocalConstKeyword As String = "const"
    ''' <summary>
    ''' The "M" suffix marks a numeric literal as decimal in C#.
    ''' </summary>
    Public TargetDecimalModifier As String = "M"
    Public TargetEnumKeyword As String = "enum"

    Public TargetSpecialChar As String = "@"
    Public TargetStructureKeyword As String = "struct"
    Public TargetParamArrayKeyword As String = "params"
    Public TargetExternalKeyword As String = "extern"
    Public TargetExternalMethodKeyword As String = "static extern"
    ''' <summary>
    ''' The DllImport arguments go between this prefix and the closing bracket on the next field.
    ''' </summary>
    Public TargetExternalMethodDllImportPrefix As String = "[DllImport("
    Public TargetExternalMethodDllImportClosing As String = "]"
    Public TargetUseVSCompiler As Boolean = False
    Public TARGET_PROJECT_TYPE_GUID As String = "FAE04EC0-301F-11D3-BF4B-00C04F79EFBC"
    Public TargetCLSCompliantAttribute As String = "[CLSCompliant(false)]"

    Public ConvertIIFFunctionDefault As Boolean = True

End Module
