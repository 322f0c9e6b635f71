Public Module ModCSharp
    Public TargetLanguageProjectSuffix As String = "" ' Add this to project names for this language
    Public TargetLanguageNameInProjectFile As String = "CSHARP" ' This is what something like the LanguageId is called in the project template file.
    Public TargetLanguageFileExtension As String = "cs" ' File extension
    Public TargetLanguageDirectory As String = "CS" ' Directory for this langauge within VBToCS
    ''' <summary>
    ''' C# compiler error codes look like CS0103.
    ''' </summary>
    Public CompilerErrorPrefix As String = "CS"
    Public TargetObjectClass As String = "object" ' Class that acts as root of inheritance hierarchy
    Public TargetByteType As String = "byte" ' byte type
    Public TargetStringType As String = "string" ' string type
    Public TargetBooleanType As String = "bool" ' boolean type
    Public TargetMeKeyword As String = "this" ' keyword used to reference current object
    Public TargetMyBaseKeyword As String = "base" ' keyword used to reference base class in inheritance hierarchy
    ''' <summary>
    ''' C# has no MyClass, so this maps to "this", which dispatches virtually, unlike VB's MyClass.
    ''' </summary>
    Public TargetMyClassKeyword As String = "this" ' Used to refer to own class
    Public TargetCatchWithNoArguments As String = "catch" ' How to write a catch with no args
    Public TargetByRef As String = "ref"
    Public TargetIs As String = "is"
    Public TargetEquals As String = "=="
    Public TargetTreatWarningsAsErrors As Boolean = True
    Public TargetTreatWarningsAsErrorsAssemblyTest As Boolean = True
    Public TargetTreatWarningsAsErrors2005 As Boolean = False
    '--------------------------------------------------------------------
    Public TargetSampleCode As String = "namespace nnnnn9999 { " + _
              "public class Modmmmm9999 { static public void Main() {} } }"
    Public TargetExceptionClass As String = "Exception"   ' Base class of all errors
    Public TargetCByteFunction As String = "Byte.Parse"

    Public TargetOverridableKeyword As String = "virtual"
    Public TargetOverridesKeyword As String = "override"
    Public TargetNotInheritableKeyword As String = "sealed"
    ''' <summary>
    ''' Same word as NotInheritable; a sealed C# method must also be marked override.
    ''' </summary>
    Public TargetNotOverridableKeyword As String = "sealed"
    Public TargetConstKeyword As String = "const"
    Public TargetLocalConstKeyword As String = "const"
    ''' <summary>
    ''' Suffix for decimal literals, e.g. 1.5M; a bare 1.5 is a double and will not convert to
    ''' decimal implicitly.
    ''' </summary>
    Public TargetDecimalModifier As String = "M"
    Public TargetEnumKeyword As String = "enum"
    Public TargetSpecialChar As String = "@"
    Public TargetStructureKeyword As String = "struct"
    Public TargetParamArrayKeyword As String = "params"
    Public TargetExternalKeyword As String = "extern"
    ''' <summary>
    ''' A C# extern method must also be static.
    ''' </summary>
    Public TargetExternalMethodKeyword As String = "static extern"
    Public TargetExternalMethodDllImportPrefix As String = "[DllImport("
    Public TargetExternalMethodDllImportClosing As String = "]"
    Public TargetUseVSCompiler As Boolean = False
    Public TargetCLSCompliantAttribute As String = "[CLSCompliant(false)]"
    Public Function ApplicationDataPath() As String
        ' Ends with a backslash so callers can append a file name directly.
        Return System.Windows.Forms.Application.LocalUserAppDataPath + "\"
    End Function
    Public ConvertIIFFunctionDefault As Boolean = True

    Public TARGET_PROJECT_TYPE_GUID As String = "FAE04EC0-301F-11D3-BF4B-00C04F79EFBC"
End Module
