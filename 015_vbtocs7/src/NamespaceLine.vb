Imports System.Runtime.CompilerServices

''' <summary>
''' Namespace declaration line. The closing brace is not written here.
''' </summary>
Public Class NamespaceLine
    Inherits TypeLine

    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsNamespaceLine() As Boolean
        Return True
    End Function

#Region "Abstract routines"

    Protected Overrides ReadOnly Property IdentifyingTokenType() As Type
        Get
            Return GetType(NamespaceToken)
        End Get
    End Property

    Protected Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        Return New NamespaceModifierTokenCollection(tokens, startIndex, endIndex)
    End Function

    Protected Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        Return New NamespaceNameToken(t)
    End Function


#End Region

#Region "Parse Routine"

    Protected Overrides Function Parse() As Boolean
        ' The base parse must run first so that Name is set.
        If Not MyBase.Parse Then Return False
        ' Registered under the full dotted name: inside "A", declaring "B" registers "A.B". At top
        ' level the name is used alone.
        Dim parentNamespace As String = CurrentNamespace()
        If parentNamespace = "" Then
            Project.Namespaces.Add(Name.Value, Me)
        Else
            Project.Namespaces.Add(parentNamespace & "." & Name.Value, Me)
        End If
        Return True
    End Function
#End Region

#Region "Convert to target language"

    ''' <summary>
    ''' Different then most other language targit functions.  Should be in one of the following two formats:
    ''' 
    ''' 1) 
    ''' #region Namespace $Name$
    '''
    ''' 
    ''' #if False
    ''' 
    ''' #end region
    '''
    ''' 2)
    ''' Namespace $Name
    ''' 
    ''' Unlike most other classes we don't add the end of the block here.  That's done in OutputNamespaces when it find another namespace or when it reaches the end of the file(End routine)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim Result As String
        ' Only for VS2003 with a qualified nested name, each term gets its own block, so A.B
        ' writes "namespace A {" then "namespace B {" with the braces included.
        ' ShouldHaveBraceAfterLine and InsertVBCodeProblems test the same three conditions and
        ' must stay in step with this one.
        If IsQualifiedNamespace() AndAlso IsNestedNamespace() AndAlso Project.VisualStudioVersion = VisualStudioVersions.VisualStudio2003 Then
            'If 2003 give the following:
            'namespace Company 
            '{
            '  Namespace Project
            '  { 
            Dim nsstring As String = ""
            For i As Integer = 0 To Name.Terms.ContentsCount - 1
                nsstring &= "namespace " & Name.Terms(i).ToTargetLanguage(False) & vbCrLf & "{" & vbCrLf
            Next
            Result = nsstring
        Else
            Result = "namespace " & Name.ToTargetLanguage
        End If
        Return Result
    End Function

    Public Function IsGlobalNamespace() As Boolean
        Return Name.Terms.IsGlobal
    End Function

    ''' <summary>
    ''' Qualified namespaces have the form "system.Web" (or "System.Web.UI").  It doesn't include Global.System or even system because it has only one level
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsQualifiedNamespace() As Boolean
        ' More than one term, as in A.B.
        If Name.Terms.ContentsCount > 1 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Nested Namespaces are defined inside other namespaces or are assumed to be defined inside other namespaces because the project root namespace is used.
    ''' Namespace A
    '''   Namespace B
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsNestedNamespace() As Boolean
        ' Nested when it sits inside another namespace or when the project has a root namespace.
        If ContainingNamespaces.Count > 0 OrElse Project.RootNamespace <> "" Then Return True
        Return False
    End Function

    ''' <summary>
    ''' We didn't used to have a brace after namespace lines in code - because we didn't have to because the end of the file would close it automatically.
    ''' However, the new (vs05) format does this since namespaces are constantly repeated - so we have to have braces after all namespace declarations.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            'One exception, "namespace A.B" uses a different format to add the terms
            If Me.Project.VisualStudioVersion = VisualStudioVersions.VisualStudio2003 AndAlso IsQualifiedNamespace() AndAlso IsNestedNamespace() Then Return False
            ' Every other case gets its brace on the line after.
            Return True
        End Get
    End Property
#End Region

    Public Overrides Sub InsertVBCodeProblems()
        MyBase.InsertVBCodeProblems()
        ' Flags the same case that ToTargetLanguage splits into one block per term.
        If Project.VisualStudioVersion = VisualStudioVersions.VisualStudio2003 AndAlso IsNestedNamespace() AndAlso IsQualifiedNamespace() Then
            InsertLineProblem(Me, ProblemTypes.Qualified_Nested_Namespace)
        End If
    End Sub

#Region "Conditional Target Language Routines"

    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            ' Namespace lines are always converted.
            Return True
        End Get
    End Property

#End Region

End Class
