Option Explicit On 

Imports System.Text

''' <summary>
''' Splits a token range into definitions at top-level commas and keeps them in source order.
''' Subclasses create each definition through AddDefinition.
''' </summary>
Public MustInherit Class VariableConstantDefinitionCollection
    Inherits VBConverterObject

    '//This collection is not enumerated, but is an array of elements
    ' because the order of these is significant.

#Region "Constructors etc"

    ''' <summary>
    ''' Starts with length zero and grows by one with each Add.
    ''' </summary>
    Public Contents(-1) As VariableConstantDefinition

    ''' <summary>
    ''' Receives each comma-separated range with its zero-based position argNbr.
    ''' </summary>
    Protected MustOverride Sub AddDefinition(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer, ByVal argNbr As Integer)

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal line As LogicalLine, ByVal startIndex As Integer, ByVal endIndex As Integer)
        Me.New()

        Dim definitionStartIndex As Integer = startIndex

        Dim tokenCount, argNbr, parenCount As Integer

        Dim arrayCount As Integer = 0
        ' Clamps endIndex to the last token of the line.
        If line.Tokens.ContentsCount - 1 < endIndex Then endIndex = line.Tokens.ContentsCount - 1

        For tokenCount = startIndex To endIndex

            Dim t As Token = line.Tokens.Contents(tokenCount)

            '//Break up into name-type pairs based on commas.
            If t.IsAttributeStartToken Then
                ' Moving the loop counter to the attribute's end token skips that block, so its
                ' commas do not split definitions.
                For j As Integer = tokenCount + 1 To endIndex
                    Dim tokenK As Token = line.Tokens(j)
                    If tokenK.IsAttributeEndToken Then
                        tokenCount = j
                        Exit For
                    End If
                Next
            End If

            ' Only commas outside braces and parentheses split. "a(1, 2) As Integer, b" gives two
            ' ranges: a(1, 2) As Integer with argNbr 0, and b with argNbr 1.
            If t.IsArrayStartToken Then
                arrayCount += 1
            End If
            If t.IsArrayEndToken Then
                arrayCount -= 1
            End If


            If t.IsLeftParenToken Then
                parenCount += 1
            End If
            If t.IsRightParenToken Then
                parenCount -= 1
            End If

            If (t.IsCommaToken AndAlso arrayCount = 0 AndAlso parenCount = 0) Then

                Dim commaLocation As Integer = tokenCount
                Dim lastTargetIndex As Integer = commaLocation - 1

                AddDefinition(line, definitionStartIndex, lastTargetIndex, argNbr)
                argNbr += 1
                definitionStartIndex = commaLocation + 1
            End If
        Next

        ' The range after the last comma is always added, even when there is no comma at all.
        AddDefinition(line, definitionStartIndex, endIndex, argNbr)

    End Sub
#End Region

#Region " Methods "

    Public Function ContentsCount() As Integer
        Return Contents.Length
    End Function

    Public Sub Add(ByVal item As VariableConstantDefinition)

        If item Is Nothing Then
            Return
        Else

            ' Each Add copies the array into one a slot longer. A Nothing item is ignored.
            ReDim Preserve Contents(Contents.Length)
            Contents(Contents.Length - 1) = item
        End If

    End Sub

    Default ReadOnly Property Index(ByVal i As Integer) As VariableConstantDefinition
        Get
            Return Contents(i)
        End Get
    End Property

    Public Function Last() As VariableConstantDefinition
        ' Returns Nothing when the collection is empty.
        If Contents.Length - 1 = -1 Then Return Nothing
        Return Contents(Contents.Length - 1)
    End Function


#End Region

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sb As New StringBuilder
        Dim nbr As Integer = 0
        ' Joins the target text of the definitions with ", ", in array order.
        For Each vcd As VariableConstantDefinition In Contents
            nbr += 1
            If nbr = 1 Then
                sb.Append(vcd.ToTargetLanguage(""))
            Else
                sb.Append(", ")
                sb.Append(vcd.ToTargetLanguage(""))
            End If
        Next
        Return sb.ToString
    End Function

End Class
