' Declares the option sets for file text encoding, the placement of VB and C# code panes, the
' compile method, minimum note and problem severity, and the action taken when a project was
' already converted.
Imports VB = Microsoft.VisualBasic

Public Enum FileEncodingType
   [Default]
   ASCII
   BigEndianUnicode
   Unicode
   UTF32
   UTF7
   UTF8
End Enum

Public Enum CodeLayoutType
   VBOnTop
   VBOnBottom
   VBOnLeft
   VBOnRight
   VBOnly
   CSharpOnly
End Enum

Public Enum CompileMethodType
   Net_Framework
   Visual_Studio
   Visual_Studio_If_Necessary
End Enum

Public Enum MinNoteSeverityType
   Low
   Medium
   High
End Enum

Public Enum MinProblemSeverityType
   Low
   Medium
   High
End Enum

Public Enum ProjectAlreadyConvertedActionType
   Prompt_how_to_proceed
   Automatically_show_previous_conversion_results
   Automatically_convert_again
End Enum
