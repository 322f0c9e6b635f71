''' <summary>
''' What a line of generated C# is, as BasicTargetLine.Classify and LineClassifier.ClassifyTargetLine
''' tell it. An END_ value is a closing brace, named after the block it closes.
''' </summary>
Public Enum TargetLineType
    UNDETERMINED = 0
    BLANK
    COMMENT
    CONDITIONAL_COMPILATION
    STARTING_BRACKET
    ENDING_BRACKET
    LABEL
    [NAMESPACE]
    [CLASS]
    [INTERFACE]
    [STRUCT]
    [ENUM]
    [METHOD]
    [PROPERTY]
    PROPERTY_GET
    PROPERTY_SET
    [EVENT]
    EVENT_ADD
    EVENT_REMOVE
    [IF]
    [ELSE]
    [SWITCH]
    [CASE]
    [DEFAULT]
    [FOR]
    [FOREACH]
    [WHILE]
    WHILE_END_DO
    [DO]
    [TRY]
    [CATCH]
    [FINALLY]
    [USING]
    [LOCK]
    [RETURN]
    [BREAK]
    END_NAMESPACE
    END_CLASS
    END_INTERFACE
    END_STRUCT
    END_ENUM
    END_METHOD
    END_PROPERTY
    END_PROPERTY_GET
    END_PROPERTY_SET
    END_EVENT
    END_EVENT_ADD
    END_EVENT_REMOVE
    END_IF
    END_ELSE
    END_SWITCH
    END_FOR
    END_FOREACH
    END_WHILE
    END_DO
    END_TRY
    END_CATCH
    END_FINALLY
    END_USING
    END_LOCK
    END_MULTI_LINE_LAMBDA
End Enum
