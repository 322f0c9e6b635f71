Option Explicit On

''' <summary>
''' Stands for a logical line that has not been classified yet. ClassifyLine hands it to
''' LineClassifier. Until then it can still be emitted as its own tokens followed by a semicolon.
''' </summary>
Public NotInheritable Class UndefinedLine
    Inherits LogicalLine

#Region " Constructors "

    ''' <summary>
    ''' Leaves the file, the physical line and the neighbouring lines unset.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal vbFile As VBFile, ByVal physicalLine As PhysicalLine)
        MyBase.New(vbFile, physicalLine)

    End Sub

    ''' <summary>
    ''' Links this line after previousLine in the chain of logical lines, then chooses the enclosing
    ''' aggregate line as Parent.
    ''' </summary>
    Public Sub New(ByVal vbFile As VBFile, ByVal previousLine As LogicalLine, ByVal physicalLine As PhysicalLine)
        MyBase.New(vbFile, physicalLine)

        PreviousLogicalLine = previousLine
        If Not IsNothing(PreviousLogicalLine) Then
            PreviousLogicalLine.NextLogicalLine = Me
        End If

        '//The parent is taken from the previous significant line.
        If previousLine IsNot Nothing AndAlso Not previousLine.IsSignificant Then
            ' Comments, blank lines and the other non-significant lines never open or close a
            ' block, so nesting is judged from the nearest significant line before this one.
            previousLine = previousLine.PreviousSigificantLine
        End If

        ' With no significant line before it, the line is at the top of the file and has no
        ' parent.
        If previousLine Is Nothing Then
            Parent = Nothing
            Return
        End If

        If previousLine.IsAggregateLogicalLine() Then
            If previousLine.IsNamedAggregateLogicalLine() Then
                ' A MustOverride member, or a member inside an interface (not an enum, not inside
                ' a class), has no End block. The next line is therefore its sibling and shares
                ' its parent.
                If (CType(previousLine, NamedAggregrateLogicalLine).Modifiers IsNot Nothing AndAlso CType(previousLine, NamedAggregrateLogicalLine).Modifiers.IsMustOverride) OrElse _
                    (previousLine.ContainingInterfaceLine() IsNot Nothing AndAlso Not previousLine.IsEnumLine() AndAlso _
                     previousLine.ContainingClassLine(Nothing) Is Nothing AndAlso Not previousLine.IsClassLine()) Then
                    Parent = previousLine.Parent
                    Return
                End If
                ' Any other named aggregate line opens a block, and that block contains this line.
                Parent = CType(previousLine, AggregateLogicalLine)
                Return
            End If
            Parent = CType(previousLine, AggregateLogicalLine)
            Return
        End If

        ' A non-aggregate line before this one is a sibling, so the parent is shared.
        Parent = previousLine.Parent

    End Sub

#End Region

    Public Overrides Function IsUndefinedLine() As Boolean
        Return True
    End Function

    Public ReadOnly Property ClassifyLine(Optional ByVal raiseErrorEvents As Boolean = True) As LogicalLine
        Get
            ' Runs the classifier again on every read. The result is a new line object, and this
            ' instance stays unchanged.
            Return LineClassifier.Classify(Me, raiseErrorEvents)
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Converts every token from the first to the last and joins their text into one statement.
        Dim s As String = TokensToTargetLanguage(0, Tokens.ContentsCount - 1)
        s &= ";"
        ' A bare call to Finalize is emitted commented out.
        If s = "Finalize();" Then
            s = "//Finalize();"
        End If
        Return s
    End Function

    Public Overrides ReadOnly Property IsSignificant() As Boolean
        Get
            ' Upper-cased and trimmed, so the tests below ignore case and surrounding spaces.
            Dim s As String = Text.ToUpper().Trim()
            If s Like "'*" OrElse s Like "REM *" Then
                Return False
            ElseIf s = "" Then
                Return False
            ElseIf s.Length > 1 AndAlso Left(s, 1) = "<" AndAlso Right(s, 1) = ">" Then
                Return False
            ElseIf s = "ON ERROR RESUME NEXT" Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

End Class
