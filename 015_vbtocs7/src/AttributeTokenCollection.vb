''' <summary>
''' Reports whether an attribute block's tokens name the typed-dataset generator or the Extension
''' attribute, and renders the block as target-language text. Both checks scan the inherited tokens
''' and return False after HandleException on any exception. Rendering rewrites the base class
''' output in a fixed order.
''' </summary>
Public Class AttributeTokenCollection
    Inherits TokenCollection
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

    Public Function HasTypedDataSetAttribute() As Boolean
        Try
            For Each t As Token In MyBase.Contents
                ' Only an exact, case-sensitive whole-token match counts.
                If t.Value = "System.Data.Design.TypedDataSetGenerator" Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    Public Function HasExtensionAttribute() As Boolean
        Try
            For Each t As IdentifierReferenceToken In IdentifierReferenceTokens()
                ' Upper-casing makes matching case-insensitive, and any dotted suffix of the full
                ' name counts, down to a bare "Extension".
                Select Case t.Value.ToUpper
                    Case "SYSTEM.RUNTIME.COMPILERSERVICES.EXTENSION", "RUNTIME.COMPILERSERVICES.EXTENSION", "COMPILERSERVICES.EXTENSION", "EXTENSION"
                        Return True
                End Select
            Next
            Return False
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function


    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Bracket spacing is stripped first so the exact bracketed patterns below can match, e.g.
        ' "[ Extension() ]" becomes "[Extension()]".
        Dim str As String = TargetLineReplace(MyBase.ToTargetLanguage(qualifier), "[ ", "[", 0)
        str = TargetLineReplace(str, " ]", "]", 0)
        ' Runtime is widened to System.Runtime before the removals, so those spellings meet the
        ' System.Runtime patterns.
        str = TargetLineReplace(str, "[Runtime.", "[System.Runtime.", 0)
        str = TargetLineReplace(str, " Runtime.", " System.Runtime.", 0)
        ' Each spelling is removed three ways: as a whole bracket, after a comma, or before a
        ' comma, which keeps the other attributes in a list.
        str = TargetLineReplace(str, "[System.Runtime.CompilerServices.Extension()]", "", 0)
        str = TargetLineReplace(str, ", System.Runtime.CompilerServices.Extension()", "", 0)
        str = TargetLineReplace(str, "System.Runtime.CompilerServices.Extension(), ", "", 0)
        str = TargetLineReplace(str, "[Runtime.CompilerServices.Extension()]", "", 0)
        str = TargetLineReplace(str, ", Runtime.CompilerServices.Extension()", "", 0)
        str = TargetLineReplace(str, "Runtime.CompilerServices.Extension(), ", "", 0)
        str = TargetLineReplace(str, "[CompilerServices.Extension()]", "", 0)
        str = TargetLineReplace(str, ", CompilerServices.Extension()", "", 0)
        str = TargetLineReplace(str, "CompilerServices.Extension(), ", "", 0)
        str = TargetLineReplace(str, "[Extension()]", "", 0)
        str = TargetLineReplace(str, ", Extension()", "", 0)
        str = TargetLineReplace(str, "Extension(), ", "", 0)
        str = TargetLineReplace(str, "[Extension]", "", 0)
        ' Trim drops the whitespace left where a whole block was removed.
        Return str.Trim
    End Function
End Class
