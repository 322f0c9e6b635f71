''' <summary>
''' A note on a change made to the converted code, written to the ConversionNote table by
''' Insert.
''' </summary>
Public Class ConversionNote
    Inherits VBConverterObject

    Public Id As Integer
    Public ConversionNoteTypeId As ConversionMessageCode
    Public FileId As Integer
    Public ProjectId As Integer
    Public LineNbr As Integer
    Public BeforeLineText As String
    Public AfterLineText As String
    Public VBLineNbr As Integer
    Public VBLineText As String
    ''' <summary>
    ''' When True, later fixes of the same line carry their text into AfterLineText.
    ''' </summary>
    Public UpdateAfterFix As Boolean

    Public Sub New(ByVal conversionNoteTypeId As ConversionMessageCode, ByVal fileId As Integer, ByVal projectId As Integer, ByVal lineNbr As Integer, ByVal beforeLineText As String, ByVal afterLineText As String, ByVal vbLineNbr As Integer, ByVal vbLineText As String, ByVal updateAfterFix As Boolean)
        Me.ConversionNoteTypeId = conversionNoteTypeId
        Me.FileId = fileId
        Me.ProjectId = projectId
        Me.LineNbr = lineNbr
        Me.BeforeLineText = beforeLineText
        Me.AfterLineText = afterLineText
        Me.VBLineNbr = vbLineNbr
        Me.VBLineText = vbLineText
        Me.UpdateAfterFix = updateAfterFix
    End Sub

    Public Sub Insert()
        Try
            Id = InsertConversionNote(CInt(ConversionNoteTypeId), FileId, ProjectId, LineNbr, BeforeLineText, AfterLineText, VBLineNbr, VBLineText)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

End Class
