''' <summary>
''' Recognizes a MsgBox call with one argument at the start of a logical line and rewrites it as a
''' MessageBox.Show call. Match must succeed first: it stores the token collection and start
''' position and parses the argument expression. ToTargetLanguage then reads that parsed argument
''' through CallingArgument(0).
''' </summary>
Public Class MsgBoxFunction
    Inherits BuiltInStatement

#Region "Match and Create"

    Public Overrides Function Match(ByVal tc As TokenCollection, ByVal startPos As Integer) As Boolean
        Try
            AllTokens = tc
            Me.StartPos = startPos

            If Not IsStatementNamed("MsgBox") Then Return False
            ' Matches only when MsgBox is at index 0 of the logical line and has exactly one
            ' argument.
            If FirstToken().LogicalLineIndex > 0 Then Return False
            If NbrCallingArguments() <> 1 Then Return False

            ParseExpression()
            ParseEndingPos()
            Return True
        Catch

            ' Any exception thrown while checking or parsing counts as no match instead of
            ' propagating to the caller.
            Return False
        End Try
    End Function

#End Region

#Region "Token specific routines"

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim statement As String = "MessageBox.Show"
        ' WPF projects get the fully qualified Windows Forms name.
        If MyBase.CallingArgument(0) IsNot Nothing AndAlso MyBase.CallingArgument(0).Token(0) IsNot Nothing AndAlso MyBase.CallingArgument(0).Token(0).Project IsNot Nothing AndAlso MyBase.CallingArgument(0).Token(0).Project.IsWpfProject Then statement = "System.Windows.Forms.MessageBox.Show"

        Dim arg0 As String = MyBase.CallingArgument(0).ToTargetLanguage()
        ' The argument's text goes through ConvertToTypeDontForce, with string as the wanted type
        ' and the argument's own target type as the source type.
        arg0 = ConvertToTypeDontForce(arg0, "string", MyBase.CallingArgument(0).TypeToTargetType())

        Return statement & "(" & arg0 & ")"
    End Function

#End Region


End Class
