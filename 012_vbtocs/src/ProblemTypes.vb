''' <summary>
''' Kinds of problem found in VB code before conversion. The values are the ids of the ProblemType
''' rows, so they must not be renumbered (the gaps stay).
''' </summary>
Public Enum ProblemTypes As Integer
    Untyped_Argument = 1
    Untyped_Constant = 2
    File_Option_Strict_Off = 3
    Function_Name_Assignment = 4
    Project_Option_Strict_Off = 5
    Project_Option_Explicit_Off = 6
    Untyped_Property = 7
    Untyped_Function = 9
    Property_Name_Assignment = 10
    File_Option_Explicit_Off = 11
    Untyped_Variable = 12
    Empty_File = 13
    Import_Alias = 14
    Add_Handler = 15
    Complex_Case = 16
    Complex_Conditional_If = 17
    Delegate_Declaration = 18
    Erase_Statement = 19
    Event_Declaration = 20
    Exit_Function = 21
    Exit_Property = 22
    Raise_Event = 23
    [ReDim] = 24
    Remove_Handler = 25
    Missing_Assembly = 26
    [MyClass] = 27
    Event_in_Interface = 28
    Complex_Conditional_ElseIf = 29
    Parameterized_Property = 31
    On_Error_Goto_Label = 32
    On_Error_Goto_1 = 33
    On_Error_Goto_0 = 34
    On_Error_Resume_Next = 35
    Enum_in_Interface = 36
    No_VB_Files_in_Project = 37
    Project_File_Not_Found = 38
    Invalid_Project_File = 39
    Interface_Implementation_Method_Different_Name = 40
    Qualified_Nested_Namespace = 41
    Resume_Next = 45
    [Resume] = 46
    Net_Framework_11_Not_Found = 47
    Net_Framework_20_Not_Found = 48
    Net_Framework_35_Not_Found = 49
    Net_Framework_40_Not_Found = 50
    Untyped_Using_Variable = 51
    Net_Framework_45_Not_Found = 52
End Enum
