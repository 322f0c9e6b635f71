''' <summary>
''' "(".
''' </summary>
Public NotInheritable Class LeftParenToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsLeftParenToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "("
        End Get
    End Property

    ''' <summary>
    ''' True when the parentheses index rather than call: right after the name of a variable,
    ''' field or argument (an array element, or the default property of its object), or of a
    ''' property without arguments. C# writes them as brackets.
    ''' </summary>
    Public Function IsIndexer() As Boolean
        Try
            Dim p As Token = PrevLogicalToken()
            If p Is Nothing Then Return False
            ' A string constant indexed, vbTab(0), gives its Char there.
            If TypeOf p Is VbConstantToken Then Return True
            ' x(1)(2): what an index or call gives is indexed again (a jagged array, a list in a
            ' dictionary).
            If p.IsRightParenToken Then
                Dim lp As LeftParenToken = CType(p, RightParenToken).MatchingLeftParenToken()
                Return lp IsNot Nothing AndAlso Not lp.IsGenericList() AndAlso lp.PrevLogicalToken IsNot Nothing AndAlso
                       lp.PrevLogicalToken.IsIdentifierReferenceToken AndAlso Not lp.PrevLogicalToken.IsTypeToken
            End If
            If Not p.IsIdentifierReferenceToken OrElse p.IsTypeToken Then Return False
            Dim def As IIdentifierDefinition = CType(p, IdentifierReferenceToken).Definition
            If def Is Nothing Then Return False
            ' A variable holding a delegate is called, not indexed.
            Try
                If def.Type IsNot Nothing Then
                    Dim st As System.Type = def.Type.SystemType()
                    If st IsNot Nothing AndAlso GetType([Delegate]).IsAssignableFrom(st) Then Return False
                    ' A delegate type declared in the project.
                    Dim tt As TypeToken = TryCast(def.Type, TypeToken)
                    If tt IsNot Nothing AndAlso tt.Type IsNot Nothing Then
                        Dim dl As LogicalLine = tt.Type.LogicalLine
                        If dl IsNot Nothing AndAlso dl.IsDelegateLine Then Return False
                    End If
                End If
            Catch ex As Exception
            End Try
            If def.IsVariableNameToken OrElse def.IsArgumentNameToken OrElse TypeOf def Is VariableConstantNameToken Then Return True
            If def.IsPropertyNameToken Then
                Dim args As ArgumentDefinitionCollection = def.Arguments
                Return args Is Nothing OrElse args.ContentsCount = 0
            End If
            Dim emi As ExternalMemberInfo = TryCast(def, ExternalMemberInfo)
            If emi IsNot Nothing AndAlso emi.MemberInfo IsNot Nothing Then
                Select Case emi.MemberInfo.MemberType
                    Case System.Reflection.MemberTypes.Field
                        Return True
                    Case System.Reflection.MemberTypes.Property
                        Return CType(emi.MemberInfo, System.Reflection.PropertyInfo).GetIndexParameters().Length = 0
                End Select
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True for the "(" of a generic type argument list, "(Of T)", written "&lt;T&gt;".
    ''' </summary>
    Public Function IsGenericList() As Boolean
        Dim n As Token = NextLogicalToken()
        Return n IsNot Nothing AndAlso n.IsOfToken
    End Function

    ''' <summary>
    ''' True for the "()" of an array type created with its elements, "New Integer() {1, 2}",
    ''' written "new int[] {1, 2}".
    ''' </summary>
    Public Function IsArrayTypeSuffix() As Boolean
        Dim n As Token = NextLogicalToken()
        If n Is Nothing OrElse Not n.IsRightParenToken Then Return False
        Dim after As Token = n.NextLogicalToken
        If after Is Nothing OrElse Not after.IsArrayStartToken Then Return False
        Dim p As Token = PrevLogicalToken()
        If p Is Nothing Then Return False
        Return p.IsVBVariableTypeToken OrElse p.IsTypeToken OrElse p.IsRightParenToken OrElse p.IsIdentifierReferenceToken
    End Function

    ''' <summary>
    ''' The default (indexed) property named in full before this "(", e.g. Item in lst.Item(1),
    ''' Chars in s.Chars(1): C# has only the indexer, lst[1]. Nothing otherwise.
    ''' </summary>
    Public Function NamedDefaultProperty() As IdentifierReferenceToken
        Dim p As Token = PrevLogicalToken()
        If p Is Nothing OrElse Not p.IsIdentifierReferenceToken OrElse p.IsTypeToken Then Return Nothing
        Dim idr As IdentifierReferenceToken = CType(p, IdentifierReferenceToken)
        If idr.Terms.ContentsCount < 2 Then Return Nothing
        If IsDefaultMember(idr.Terms(idr.Terms.ContentsCount - 1).Definition) Then Return idr
        Return Nothing
    End Function

    ''' <summary>
    ''' True for an indexed property that is its type's default member (DefaultMemberAttribute),
    ''' or a project property declared Default.
    ''' </summary>
    Public Shared Function IsDefaultMember(ByVal def As IIdentifierDefinition) As Boolean
        Try
            If def Is Nothing Then Return False
            Dim emi As ExternalMemberInfo = TryCast(def, ExternalMemberInfo)
            If emi IsNot Nothing AndAlso emi.MemberInfo IsNot Nothing AndAlso emi.MemberInfo.MemberType = System.Reflection.MemberTypes.Property Then
                If CType(emi.MemberInfo, System.Reflection.PropertyInfo).GetIndexParameters().Length = 0 Then Return False
                Dim dt As System.Type = emi.MemberInfo.DeclaringType
                While dt IsNot Nothing
                    For Each a As Object In dt.GetCustomAttributes(GetType(System.Reflection.DefaultMemberAttribute), False)
                        If String.Compare(CType(a, System.Reflection.DefaultMemberAttribute).MemberName, emi.MemberInfo.Name, True) = 0 Then Return True
                    Next
                    dt = dt.BaseType
                End While
                Return False
            End If
            If def.IsPropertyNameToken AndAlso def.LogicalLine IsNot Nothing AndAlso def.LogicalLine.Modifiers IsNot Nothing Then
                Return def.LogicalLine.Modifiers.IsDefault
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' True for the empty "()" after a property without arguments, lst.Count(): C# writes the
    ''' property alone.
    ''' </summary>
    Public Function IsEmptyPropertyParens() As Boolean
        Dim n As Token = NextLogicalToken()
        If n Is Nothing OrElse Not n.IsRightParenToken Then Return False
        Dim p As Token = PrevLogicalToken()
        If p Is Nothing OrElse Not p.IsIdentifierReferenceToken OrElse p.IsTypeToken Then Return False
        Dim def As IIdentifierDefinition = CType(p, IdentifierReferenceToken).Definition
        If def Is Nothing Then Return False
        Dim emi As ExternalMemberInfo = TryCast(def, ExternalMemberInfo)
        If emi IsNot Nothing AndAlso emi.MemberInfo IsNot Nothing Then
            Return emi.MemberInfo.MemberType = System.Reflection.MemberTypes.Property AndAlso
                   CType(emi.MemberInfo, System.Reflection.PropertyInfo).GetIndexParameters().Length = 0
        End If
        If def.IsPropertyNameToken Then
            Dim args As ArgumentDefinitionCollection = def.Arguments
            Return args Is Nothing OrElse args.ContentsCount = 0
        End If
        Return False
    End Function

    ''' <summary>
    ''' True for the bounds of an array creation, New Integer(3) {...}: Visual Basic gives the
    ''' upper index, C# the length, so "(3)" is written "[3 + 1]".
    ''' </summary>
    Public Function IsArrayBound() As Boolean
        Dim n As Token = NextLogicalToken()
        ' "(,)" is a rank without bounds.
        If n Is Nothing OrElse n.IsRightParenToken OrElse n.IsCommaToken OrElse n.IsOfToken Then Return False
        Dim rp As RightParenToken = MatchingRightParenToken()
        If rp Is Nothing Then Return False
        Dim after As Token = rp.NextLogicalToken
        If after Is Nothing OrElse Not (after.IsArrayStartToken OrElse after.IsLeftParenToken) Then Return False
        Dim p As Token = PrevLogicalToken()
        ' New List(Of Integer)(2) {}: the bounds follow the type's "(Of ...)".
        Dim ofParen As LeftParenToken = If(p IsNot Nothing AndAlso p.IsRightParenToken, CType(p, RightParenToken).MatchingLeftParenToken(), Nothing)
        If ofParen IsNot Nothing Then p = ofParen.PrevLogicalToken
        If p Is Nothing OrElse Not (p.IsVBVariableTypeToken OrElse p.IsTypeToken OrElse p.IsIdentifierReferenceToken) Then Return False
        Dim pp As Token = p.PrevLogicalToken
        Return pp IsNot Nothing AndAlso pp.IsNewToken
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        If IsArrayBound() Then Return "["
        If IsEmptyPropertyParens() Then Return ""
        If NamedDefaultProperty() IsNot Nothing Then Return "["
        If IsArrayTypeSuffix() Then Return "["
        If IsGenericList() Then Return "<"
        If IsIndexer() Then Return "["
        Return "("
    End Function

    ''' <summary>
    ''' The ")" that closes this parenthesis in the same line; Nothing when the line lacks it.
    ''' </summary>
    Public Function MatchingRightParenToken() As RightParenToken
        Dim depth As Integer = 0
        Dim t As Token = NextLogicalToken()
        While t IsNot Nothing
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                If depth = 0 Then Return CType(t, RightParenToken)
                depth -= 1
            End If
            t = t.NextLogicalToken
        End While
        Return Nothing
    End Function

End Class
