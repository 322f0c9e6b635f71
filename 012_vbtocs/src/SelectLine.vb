''' <summary>
''' "Select Case expression": "switch (expression)" when every Case is a list of constants;
''' otherwise the Case lines become an if / else if chain testing the expression.
''' </summary>
Public Class SelectLine
    Inherits AggregateLogicalLine

    Private m_ChangeToIfStatementsKnown As Boolean
    Private m_ChangeToIfStatements As Boolean

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        If f IsNot Nothing Then f.SelectLines.Add(Me)
    End Sub

    Public Overrides Function IsSelectLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("SELECT")
        End Get
    End Property

    Public Overrides Function IsExitableLine() As Boolean
        Return True
    End Function

    Public Overrides Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        Return l.IsExitSelectLine
    End Function

    ''' <summary>
    ''' The C# text of the tested expression.
    ''' </summary>
    Public Function ExpressionToTargetLanguage() As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If WordAt(i) = "CASE" Then i = NextLogicalTokenIndex(i)
        Return TokensToTargetLanguage(i, LastLogicalTokenIndex())
    End Function

    ''' <summary>
    ''' The C# type of the tested expression ("" when it cannot be told).
    ''' </summary>
    Public Function ExpressionTypeToTargetLanguage() As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If WordAt(i) = "CASE" Then i = NextLogicalTokenIndex(i)
        If i = -1 Then Return ""
        Return ModExpressionTypes.ExpressionTypeToTargetLanguage(Me, i, LastLogicalTokenIndex())
    End Function

    Public Function CaseLines() As ArrayList
        Dim cl As New ArrayList
        For Each l As LogicalLine In LogicalLines.Contents
            If l.IsCaseLine Then cl.Add(l)
        Next
        Return cl
    End Function

    Public Function HasCaseLines() As Boolean
        Return CaseLines().Count > 0
    End Function

    ''' <summary>
    ''' True when a Case tests a range (To), a comparison (Is &gt; x) or a value that is not a
    ''' literal or a qualified constant, which a C# case label cannot hold. Decided once.
    ''' </summary>
    Public ReadOnly Property ChangeToIfStatements() As Boolean
        Get
            If Not m_ChangeToIfStatementsKnown Then
                m_ChangeToIfStatements = False
                For Each c As CaseLine In CaseLines()
                    If Not c.IsSwitchLabel() Then
                        m_ChangeToIfStatements = True
                        Exit For
                    End If
                Next
                m_ChangeToIfStatementsKnown = True
            End If
            Return m_ChangeToIfStatements
        End Get
    End Property

    Public Overrides ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            Return Not ChangeToIfStatements
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If ChangeToIfStatements Then Return ""
        Return "switch (" & ExpressionToTargetLanguage() & ")"
    End Function

End Class
