''' <summary>
''' Holds the ConversionMessageCode enumeration inside a module, which in Visual Basic lets code
''' name the enum without qualifying it by the module name. The enum gives each code an explicit
''' Integer value from 7 to 78 and leaves some numbers in that range unused. A code therefore keeps
''' its number regardless of where it sits in the list.
''' </summary>
Public Module ConversionMessages

''' <summary>
''' Every member is numbered explicitly, so a new code needs an unused number; values need not
''' follow declaration order, though here they ascend.
''' </summary>
Public Enum ConversionMessageCode
    ''' <summary>
    ''' The lowest value is 7, so no member equals 0, the default value of an uninitialized
    ''' ConversionMessageCode variable.
    ''' </summary>
    Missing_assembly_reference_added_for_base_class = 7
    Missing_assembly_reference_added_for_type = 8
    Type_converted_for_operator = 9
    this_removed = 10
    Type_explicitly_converted = 11
    Forced_type_conversion = 12
    Changed_type_visibility = 13
    Changed_field_type_visibility = 14
    Changed_property_type_visibility = 15
    Negative_value_enclosed_in_parenthesis = 16
    Duplicate_definition_deleted = 17
    Ambiguous_reference__best_guess_taken = 18
    Duplicate_using_directive_deleted = 19
    Invalid_modifier_removed = 20
    New_added = 21
    New_removed = 22
    Override_added = 23
    Ambiguous_call__best_guess_taken = 24
    Local_variable_definition_deleted = 25
    Const_keyword_removed = 26
    ''' <summary>
    ''' No code is assigned 27; numbering skips from 26 to 28.
    ''' </summary>
    Using_directive_referring_to_class_commented_out = 28
    Forced_conversion_to_integer = 29
    Case_block_commented_out = 30
    Catch_block_commented_out = 31
    Return_inserted = 32
    Unreachable_code_commented_out = 33
    Break_inserted = 34
    Unreferenced_label_commented_out = 35
    Local_variable_assigned_default_value = 36
    Unreferenced_variable_commented_out = 37
    Unused_private_field_commented_out = 38
    Instance_reference_changed_to_static = 39
    Struct_changed_to_class = 40
    Assignment_commented_out = 41
    Unchecked_syntax_used = 42
    Destuctor_call_commented_out = 43
    Term_qualified_with_deleted_using_name = 44
    Finalize_call_commented_out = 45
    Left_side_casted = 46
    Right_side_casted = 47
    Expression_changed_to_reference_type = 48
    Attribute_removed = 49
    New_protected_member_changed_to_public = 50
    Field_assigned_default_value = 51
    Attribute_modifier_changed = 52
    Override_of_GetHashCode_added = 53
    In_attribute_added = 54
    Suffix_added_to_double_literal = 55
    Argument_explicitly_converted = 56
    Case_added = 57
    Invoke_removed = 58
    CLSCompliant_false_added_to_argument_type = 59
    CLSCompliant_false_added_to_return_type = 60
    CLSCompliant_false_added_to_variable_type = 61
    CLSCompliant_false_added_to_property_type = 62
    CLSCompliant_false_added_to_base_type = 63
    Unused_private_field_changed_to_protected = 64
    Temp_variable_created_for_ref_or_out_argument = 65
    ''' <summary>
    ''' 66 is unassigned, sitting between 65 and 67.
    ''' </summary>
    Duplicate_empty_catch_block_commented_out = 67
    ''' <summary>
    ''' 68 is unassigned as well.
    ''' </summary>
    Interface_implementation_method_name_changed = 69
    Non_static_class_initializer_commented_out = 70
    Duplicate_member_in_class = 71
    Foreach_assignment_commented_out = 72
    Changed_return_type_visibility = 73
    On_Error_Goto_Too_Complex = 74
    Late_Binding = 75
    Optional_Variable_Assignment_Moved = 76
    Duplicate_Parameter_Renamed = 77
    ''' <summary>
    ''' This member has value 78 and is separate from Struct_changed_to_class at 40, so the two
    ''' never compare equal.
    ''' </summary>
    Struct_changed_to_class_2 = 78
End Enum

End Module
