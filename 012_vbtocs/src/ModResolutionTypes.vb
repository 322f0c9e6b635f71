Public Module ModResolutionTypes

    ''' <summary>
    ''' How a term of an identifier was resolved to its definition.
    ''' </summary>
    Public Enum ResolutionType As Integer
        UNRESOLVED = 0
        CONTAINING_IDENTIFIER = 1
        ARGUMENT = 2
        SUPERCLASS_IDENTIFIER = 3
        ROOT_NAMESPACE = 4
        WITH_VARIABLE = 5
        FOR_VARIABLE_IMPLIED_TYPE = 6
        FOREACH_VARIABLE = 7
        FOREACH_COLLECTION_ITEM_TYPE = 8
        PROPERTY_SET_VALUE = 9
        WEB_SERVICE_CLASS = 10
        LINQ_FROM_ALIAS = 11
        LINQ_RANGE_VARIABLE = 12
        LINQ_RANGE_VARIABLE_RESOLUTION = 13
    End Enum

End Module
