Option Explicit On 



'Common properties and methods for
' VariableDeclarationLine and
' ConstantDeclarationLine

Public MustInherit Class VariableConstantDeclarationLine
    Inherits NonAggregateLogicalLine

#Region "Constructors etc"

    ''' <summary>
    ''' The modifier tokens at the start of the line, set by Parse.
    ''' </summary>
    Private m_Modifiers As ModifierTokenCollection
    ''' <summary>
    ''' Each subclass supplies the token type that Parse skips when it directly follows the
    ''' modifiers.
    ''' </summary>
    Protected MustOverride ReadOnly Property DefiningToken() As System.Type

    Protected Sub New()

    End Sub

    ''' <summary>
    ''' Builds from an unclassified line. Modifiers and Definitions stay empty until Parse runs.
    ''' </summary>
    Protected Sub New(ByVal ul As UndefinedLine)


        MyBase.New(ul)

    End Sub
#End Region

#Region "Properties"


    Public Overrides Property Modifiers() As ModifierTokenCollection
        Get
            Return m_Modifiers
        End Get
        Set(ByVal Value As ModifierTokenCollection)
            m_Modifiers = Value
        End Set
    End Property


    Private m_Definitions As VariableConstantDefinitionCollection
    ''' <summary>
    ''' The comma-separated definitions of the line, in source order.
    ''' </summary>
    Property Definitions() As VariableConstantDefinitionCollection
        Get
            Return m_Definitions
        End Get
        Set(ByVal Value As VariableConstantDefinitionCollection)
            m_Definitions = Value
        End Set
    End Property

#End Region

    Public NotOverridable Overrides Function IsVariableConstantDeclarationLine() As Boolean
        Return True
    End Function

#Region " Methods"

    Protected MustOverride Function CreateModifierCollection(ByVal tokens As TokenCollection, _
                                                                        ByVal startIndex As Integer, _
                                                                        ByVal endIndex As Integer) As ModifierTokenCollection

    Protected MustOverride Function CreateDefinitionCollection(ByVal line As LogicalLine, _
                                                                ByVal startindex As Integer, _
                                                                ByVal endindex As Integer) As VariableConstantDefinitionCollection

    ''' <summary>
    ''' True only for a declaration that sits inside a class but outside any routine.
    ''' </summary>
    Function IsClassDeclaration() As Boolean
        If ContainingClassLine(Nothing) Is Nothing Then Return False
        If ContainingRoutineLine() IsNot Nothing Then Return False
        Return True
    End Function

    Public Function IsStatic() As Boolean
        If Me.Modifiers Is Nothing Then Return False
        Return Me.Modifiers.IsStatic
    End Function

    ''' <summary>
    ''' Finds the definition whose name is the same object as n, then scans rightwards for the first
    ''' later definition that has a type. For "Dim Foo1, Foo2 As Integer" and n = Foo1, it returns
    ''' Foo2's Integer and passes back Foo2's array part and generic values through a and g. When n
    ''' is the last name, or nothing to its right is typed, it returns Nothing and leaves a and g
    ''' untouched.
    ''' </summary>
    Public Function NextTypeAfterName(ByVal n As VariableConstantNameToken, ByRef a As ArrayDefinitionTokenCollection, ByRef g As Object) As IIdentifierDefinition
        '//Look to the right until we find the first Type name that is defined,
        '// and use it.
        'Dim Foo1, Foo2 As Integer
        'Dim Foo3, Foo4 As New ArrayList

        Dim ndx As Integer

        Dim c As VariableConstantDefinition

        For ndx = 0 To Me.Definitions.ContentsCount - 1
            c = Me.Definitions.Contents(ndx)
            If c.Name Is n Then
                '//Found.                
                For index2 As Integer = ndx + 1 To Me.Definitions.ContentsCount - 1
                    c = Me.Definitions.Contents(index2)
                    If c.Type IsNot Nothing Then
                        'get subscripts, if any
                        a = c.ArrayDefinition
                        g = c.GenericTypeValues
                        Return c.Type
                    End If
                Next
            End If
        Next

        Return Nothing

    End Function

    Protected Overrides Function Parse() As Boolean

        Dim lastToken As Token
        Dim firstNonModifierTokenIndex As Integer

        'Modifiers
        Me.Modifiers = Nothing

        lastToken = LastLogicalToken()
        ' A line with no tokens cannot be parsed.
        If lastToken Is Nothing Then Return False

        ' At the first non-modifier token, the modifier collection takes every token before it.
        ' That range is empty when the line starts with a non-modifier. If every token is a
        ' modifier, Modifiers stays Nothing and the parse fails just below.
        For firstNonModifierTokenIndex = FirstLogicalToken().LogicalLineIndex To lastToken.LogicalLineIndex
            If Not Tokens.Token(firstNonModifierTokenIndex).IsModifierToken() Then
                Modifiers = CreateModifierCollection(Tokens, FirstLogicalToken().LogicalLineIndex, firstNonModifierTokenIndex - 1)
                Exit For
            End If
        Next

        If Modifiers Is Nothing Then Return False

        ' A field of a structure with no visibility keyword forces the structure public and takes
        ' its visibility from the structure. Locals inside a routine are left alone.
        If Modifiers.IsVisibilitySpecified = False Then

            Dim s As StructureLine = ContainingStructureLine()

            If s IsNot Nothing AndAlso Me.ContainingRoutineLine Is Nothing Then
                s.Modifiers.ForcePublic()
                Modifiers.SetVisibilityIfNotSpecified(s.Modifiers)
            End If

        End If

        ' A Static local marks its routine as having static variables. RenameForStatic depends on
        ' that mark.
        If Modifiers.IsStatic Then

            If ContainingRoutineLine() IsNot Nothing Then

                ContainingRoutineLine.HasStaticVariables = True

            End If

        End If

        Dim index1 As Integer = firstNonModifierTokenIndex

        ' The type comparison is exact, so only a token of precisely DefiningToken's type is
        ' skipped, not a subclass.
        If Tokens.Token(index1).GetType Is Me.DefiningToken Then
            index1 = index1 + 1
        End If

        ' Definitions start after the modifiers and the optional defining keyword and run to the
        ' last token.
        Definitions = CreateDefinitionCollection(Me, index1, lastToken.LogicalLineIndex)

        For i As Integer = 0 To Definitions.ContentsCount - 1
            Dim vcd As VariableConstantDefinition = Definitions.Contents(i)

            If vcd.Type Is Nothing Then
                '//Type is inferred. Need to find at least one type before it's used.
                '//The first one to the right is the most likely. Of course, a generic
                '// or user-defined type may be used, or something weird like
                '// Public Shared arrClassSupport As New Hashtable, Int1 As Integer
                '// that would require doing a full statement parse.

                Dim ad As ArrayDefinitionTokenCollection = Nothing
                Dim gtv As Object = Nothing

                ' Borrows the type from the first typed name to its right, as NextTypeAfterName
                ' traces.
                vcd.Type = Me.NextTypeAfterName(vcd.Name, ad, gtv)
                If vcd.Type IsNot Nothing Then
                    ' When a type is found, gtv holds that definition's generic values, which may
                    ' be Nothing.
                    vcd.GenericTypeValues = CType(gtv, GenericTypeTokenCollection)
                End If

                ' Nothing typed to the right: the variable becomes Object and is marked inferred.
                If vcd.Type Is Nothing Then
                    Dim typeName As String = "Object"
                    vcd.Type = New TypeNameToken(vcd.Name.LogicalLineTokenCollection, vcd.Name.LogicalLineIndex, typeName, vcd.Name.IsInAttribute, vcd.Name.PhysicalLinePos)

                    '//To avoid this kind of conversion:
                    'Private ht2 As New Hashtable   ==>  
                    'Private HashTable ht2 = new Hashtable;

                    'Instead, turn it into this conversion:

                    'Private ht2 As New Hashtable   ==> 
                    'Private Object ht2 = new Hashtable;
                    vcd.IsInferredType = True

                End If

            End If
        Next

        ' The definition constructors can set ParseError, so success is reported only when none
        ' did.
        Return Me.ParseError = False

    End Function

    Sub RenameForStatic()
        ' Every definition here must be a VariableDefinition, because For Each casts each element
        ' to that type.
        For Each vd As VariableDefinition In Me.Definitions.Contents
            vd.RenameForStatic()
        Next
    End Sub

#End Region

#Region " Utility"

    ''' <summary>
    ''' Tells whether t is, by object identity, one of the initializer tokens of any definition on
    ''' this line. Any exception goes to HandleException and the result is False.
    ''' </summary>
    Function IsTokenInInitialization(ByVal t As Token) As Boolean
        Try
            If Me.Definitions Is Nothing Then Return False
            For Each vcd As VariableConstantDefinition In Me.Definitions.Contents
                If vcd.Value IsNot Nothing Then
                    For Each tk As Token In vcd.Value.Contents
                        If t Is tk Then Return True
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

#End Region

End Class
