''' <summary>
''' Root of every converter object: tokens, lines, collections, definitions, compiler errors and
''' problems. Each object writes itself in the target language and answers the questions the
''' converter asks of anything a name can stand for; the answers here are the defaults.
''' </summary>
Public MustInherit Class VBConverterObject
    Implements IVBConverterObject

    Protected Sub New()
    End Sub

    Public Overridable Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String Implements IVBConverterObject.ToTargetLanguage
        Return ""
    End Function

    ''' <summary>
    ''' Records the problems this object finds in the Visual Basic code; most objects have none.
    ''' </summary>
    Public Overridable Sub InsertVBCodeProblems()
    End Sub

#Region "Definition kinds"

    Public Overridable Function IsVariableDefinition() As Boolean
        Return False
    End Function

    Public Overridable Function IsArgumentDefinition() As Boolean
        Return False
    End Function

    Public Overridable Function IsDefaultCompilerError() As Boolean
        Return False
    End Function

    Public Overridable Function IsProperty() As Boolean Implements IVBConverterObject.IsProperty
        Return False
    End Function

    Public Overridable Function IsVariable() As Boolean Implements IVBConverterObject.IsVariable
        Return False
    End Function

    Public Overridable Function IsField() As Boolean Implements IVBConverterObject.IsField
        Return False
    End Function

    Public Overridable Function DefaultPropertyName() As String Implements IVBConverterObject.DefaultPropertyName
        Return ""
    End Function

#End Region


End Class
