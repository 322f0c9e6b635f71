''' <summary>
''' Module declaration line; it is output as a sealed or static C# class.
''' </summary>
Public Class ModuleLine
    Inherits NamedAggregrateLogicalLine

    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        ' The line is registered in the namespace's Modules only when there is a namespace
        ' definition with a Modules collection.
        If Not IsNothing(NamespaceDefinition) AndAlso Not IsNothing(NamespaceDefinition.Modules) Then NamespaceDefinition.Modules.Add(Me)
    End Sub

    '(include attribute public  ...)
    Public Overrides Function IsModuleLine() As Boolean
        Return True
    End Function

#Region "Abstract Functions"
    ''' <summary>
    ''' Return the type of the identifying token.  For subs this is SubToken, for functions this is FunctionToken, etc
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property IdentifyingTokenType() As Type
        Get
            Return GetType(ModuleToken)
        End Get
    End Property

    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        Return New ModuleModifierTokenCollection(tokens, startIndex, endIndex)
    End Function


    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        Return New ModuleNameToken(t)
    End Function

#End Region

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            'Check for "class" - can't have class at beginning of namespace 
            If u.LogicalTokenCount < 1 Then Return False
            ' Any Module token with no End token on the line, so End Module does not match.
            If u.Tokens.AnyTokenIs(GetType(ModuleToken)) AndAlso Not u.Tokens.AnyTokenIs(GetType(EndToken)) Then Return True
            Return False
        End Get
    End Property

#Region "ToTargetLanguage Functions"
    ''' <summary>
    ''' Format:
    ''' 
    ''' Protected   'Modifiers 
    ''' class  
    ''' msPlus       'Name followed by ' : ' and one entry per Implements.
    ''' 
    ''' No { here.  It comes on the line below.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        'Combine all parts for return value
        'If the base class is null then it uses the line above
        'If there is no Base Class but there is an implements then the implements is sandwiched between the mods and the name
        Dim Statement As String = ""
        Dim mods = Modifiers.ToTargetLanguage()
        If mods.Length > 0 Then Statement &= mods & " "

        ' A C# extension method must live in a static class, so any extension method makes the
        ' module static; otherwise it is sealed.
        If ContainsExtensionMethods() Then
            Statement &= "static"
        Else
            Statement &= "sealed"
        End If

        'don't want 2 partials
        If InStr(Statement, "partial ") > 0 Then
            Statement = Replace(Statement, "partial ", " ")
            Statement &= " partial"
        End If

        Statement = Replace(Statement, "  ", " ")

        Statement &= " class " & Name.ToTargetLanguage

        Return Statement

    End Function

    ''' <summary>
    ''' True if any routine in the module is an extension method. An exception counts as False,
    ''' which leaves the module sealed.
    ''' </summary>
    Private Function ContainsExtensionMethods() As Boolean
        Try
            For Each la As RoutineLineAbstract In AllRoutineLineAbstractLines().Contents
                If la.IsExtensionMethod Then Return True
            Next

            Return False
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

#End Region

End Class
