''' <summary>
''' The type of a VB expression as Option Infer and the converter need it, from its tokens: the
''' type its operators give, or for a single operand the type of a literal, of New T, of a
''' conversion, or of what the last name of a member chain stands for (.NET members through
''' ExternalMemberInfo, the overload the arguments pick).
''' </summary>
Public Module ModExpressionTypes

    ''' <summary>
    ''' A type token for the VB type name, placed where anchor stands (when given).
    ''' </summary>
    Private Function TypeNamed(ByVal vbName As String, ByVal anchor As Token) As IIdentifierDefinition
        If anchor Is Nothing Then Return New TypeNameToken(vbName)
        Return New TypeNameToken(anchor.LogicalLineTokenCollection, anchor.LogicalLineIndex, vbName, anchor.IsInAttribute, anchor.PhysicalLinePos)
    End Function

    Private Function IsBinaryOperator(ByVal t As Token, ByVal prev As Token) As Boolean
        If t.IsNotToken Then Return False
        If t.IsConcatenationToken OrElse t.IsComparisonOperator OrElse t.IsLogicalOperator Then Return True
        If t.IsMathematicalOperatorToken OrElse t.IsAdditionToken OrElse t.IsSubtractionToken Then
            ' A sign at the start or after another operator is unary.
            If prev Is Nothing Then Return False
            If prev.IsLeftParenToken OrElse prev.IsCommaToken Then Return False
            If IsOperatorLike(prev) Then Return False
            Return True
        End If
        Return False
    End Function

    Private Function IsOperatorLike(ByVal t As Token) As Boolean
        Return t.IsConcatenationToken OrElse t.IsComparisonOperator OrElse t.IsLogicalOperator OrElse t.IsNotToken OrElse
            t.IsMathematicalOperatorToken OrElse t.IsAdditionToken OrElse t.IsSubtractionToken
    End Function

    ''' <summary>
    ''' The type of the expression toks(first..last).
    ''' </summary>
    ''' <summary>
    ''' The C# name of the type of the logical tokens ll.Tokens(first..last) ("int", "string",
    ''' "System.Text.StringBuilder"), "" when it cannot be told; systemType the .NET type when known.
    ''' </summary>
    Public Function ExpressionTypeToTargetLanguage(ByVal ll As LogicalLine, ByVal first As Integer, ByVal last As Integer, Optional ByRef systemType As System.Type = Nothing) As String
        Try
            Dim toks As New ArrayList
            For i As Integer = first To last
                Dim t As Token = ll.Token(i)
                If t IsNot Nothing AndAlso t.IsLogical() Then toks.Add(t)
            Next
            Dim d As IIdentifierDefinition = ExpressionType(toks, 0, toks.Count - 1)
            If d Is Nothing Then Return ""
            systemType = d.SystemType()
            Return CSharpTypeKeyword(d.ToTargetLanguage(""))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The value (C# text) of an expression of type Object put into a targetType ("string",
    ''' "int", a class name): VB converts it at run time where C# needs it written, as
    ''' Conversions.ToInteger(value) for the VB types, a cast for any other type.
    ''' </summary>
    Public Function ConvertFromObject(ByVal value As String, ByVal targetType As String) As String
        Dim t As String = CSharpTypeKeyword(targetType)
        Dim f As String = ""
        Select Case t
            Case "", "object", "var" : Return value
            Case "string" : f = "ToString"
            Case "int" : f = "ToInteger"
            Case "long" : f = "ToLong"
            Case "short" : f = "ToShort"
            Case "byte" : f = "ToByte"
            Case "sbyte" : f = "ToSByte"
            Case "uint" : f = "ToUInteger"
            Case "ulong" : f = "ToULong"
            Case "ushort" : f = "ToUShort"
            Case "double" : f = "ToDouble"
            Case "float" : f = "ToSingle"
            Case "decimal" : f = "ToDecimal"
            Case "bool" : f = "ToBoolean"
            Case "char" : f = "ToChar"
            Case "DateTime" : f = "ToDate"
        End Select
        If f <> "" Then Return "Microsoft.VisualBasic.CompilerServices.Conversions." & f & "(" & value & ")"
        Return "(" & targetType.Trim & ")(" & value & ")"
    End Function

    ''' <summary>
    ''' True when ll.Tokens(first..last) is an expression whose type is known to be Object (a
    ''' variable declared As Object, an item of a Hashtable or DataRow, ...).
    ''' </summary>
    Public Function IsObjectExpression(ByVal ll As LogicalLine, ByVal first As Integer, ByVal last As Integer) As Boolean
        Return ExpressionTypeToTargetLanguage(ll, first, last) = "object"
    End Function

    Public Function ExpressionType(ByVal toks As ArrayList, ByVal first As Integer, ByVal last As Integer, Optional ByVal anchor As Token = Nothing) As IIdentifierDefinition
        If first > last Then Return Nothing
        ' A query ("From x In ... Select ...") has a type C# names only as var.
        Dim firstToken As Token = CType(toks(first), Token)
        If firstToken.IsFromToken OrElse (firstToken.Value IsNot Nothing AndAlso firstToken.Value.ToUpper = "AGGREGATE") Then Return TypeNamed("var", anchor)
        ' A lambda: its operators are its body's, the delegate type is told where it is declared.
        If firstToken.IsFunctionToken OrElse firstToken.IsSubToken Then Return Nothing
        ' Split at the binary operators outside parentheses.
        Dim operands As New List(Of Integer())
        Dim ops As New List(Of Token)
        Dim depth As Integer = 0
        Dim start As Integer = first
        Dim prev As Token = Nothing
        For i As Integer = first To last
            Dim t As Token = CType(toks(i), Token)
            If t.IsLeftParenToken OrElse t.IsArrayStartToken Then
                depth += 1
            ElseIf t.IsRightParenToken OrElse t.IsArrayEndToken Then
                depth -= 1
            ElseIf depth = 0 AndAlso IsBinaryOperator(t, prev) Then
                operands.Add(New Integer() {start, i - 1})
                ops.Add(t)
                start = i + 1
            End If
            prev = t
        Next
        operands.Add(New Integer() {start, last})
        If ops.Count = 0 Then Return OperandType(toks, first, last, anchor)

        For Each op As Token In ops
            If op.IsComparisonOperator OrElse op.IsAndAlsoToken OrElse op.IsOrElseToken OrElse op.IsIsToken OrElse op.IsIsNotToken OrElse op.IsLikeToken Then Return TypeNamed("Boolean", anchor)
        Next
        For Each op As Token In ops
            If op.IsConcatenationToken Then Return TypeNamed("String", anchor)
        Next
        ' The operands' types, by their C# names.
        Dim names As New List(Of String)
        For Each r As Integer() In operands
            Dim d As IIdentifierDefinition = OperandType(toks, r(0), r(1), anchor)
            If d Is Nothing Then Return Nothing
            Dim n As String = CSharpTypeKeyword(d.ToTargetLanguage(""))
            If n = "" Then Return Nothing
            names.Add(n)
        Next
        ' An Object operand makes the operation late bound, its result an Object.
        If names.Contains("object") Then Return TypeNamed("Object", anchor)
        Dim widest As String = WidestNumericType(names)
        For Each op As Token In ops
            If op.IsExponentiationToken Then Return TypeNamed("Double", anchor)
        Next
        For Each op As Token In ops
            If op.IsDivisionToken Then
                If widest = "decimal" Then Return TypeNamed("Decimal", anchor)
                If widest = "float" Then Return TypeNamed("Single", anchor)
                Return TypeNamed("Double", anchor)
            End If
        Next
        For Each op As Token In ops
            If op.IsBackslashToken Then
                If widest = "" Then Return Nothing
                If widest = "decimal" OrElse widest = "float" OrElse widest = "double" OrElse widest = "long" Then Return TypeNamed("Long", anchor)
                Return TypeNamed("Integer", anchor)
            End If
        Next
        ' + of strings joins them; And/Or/Xor of Booleans give a Boolean.
        If names.TrueForAll(Function(x) x = "string") Then
            For Each op As Token In ops
                If op.IsAdditionToken Then Return TypeNamed("String", anchor)
            Next
        End If
        If names.TrueForAll(Function(x) x = "bool") Then Return TypeNamed("Boolean", anchor)
        If widest = "" Then Return Nothing
        Return TypeNamed(VBNameOf(widest), anchor)
    End Function

    ''' <summary>
    ''' The C# keyword of a type name written either way ("int", "System.Int32", "Int32").
    ''' </summary>
    Private Function CSharpTypeKeyword(ByVal typeText As String) As String
        Dim s As String = If(typeText, "").Trim
        If s.StartsWith("global::") Then s = s.Substring(8)
        If s.StartsWith("System.") Then s = s.Substring(7)
        Select Case s
            Case "Byte" : Return "byte"
            Case "SByte" : Return "sbyte"
            Case "Int16" : Return "short"
            Case "UInt16" : Return "ushort"
            Case "Int32" : Return "int"
            Case "UInt32" : Return "uint"
            Case "Int64" : Return "long"
            Case "UInt64" : Return "ulong"
            Case "Decimal" : Return "decimal"
            Case "Single" : Return "float"
            Case "Double" : Return "double"
            Case "String" : Return "string"
            Case "Boolean" : Return "bool"
            Case "Char" : Return "char"
            Case "Object" : Return "object"
        End Select
        Return s
    End Function

    Private ReadOnly NumericRanks() As String = {"byte", "sbyte", "short", "ushort", "int", "uint", "long", "ulong", "decimal", "float", "double"}

    Private Function WidestNumericType(ByVal names As List(Of String)) As String
        Dim best As Integer = -1
        For Each n As String In names
            Dim r As Integer = Array.IndexOf(NumericRanks, n)
            If r = -1 Then Return ""
            If r > best Then best = r
        Next
        ' Byte and Short arithmetic gives Integer in C#; Integer holds what VB keeps as Short.
        If best < 4 Then best = 4
        Return NumericRanks(best)
    End Function

    Private Function VBNameOf(ByVal csName As String) As String
        Select Case csName
            Case "byte" : Return "Byte"
            Case "sbyte" : Return "SByte"
            Case "short" : Return "Short"
            Case "ushort" : Return "UShort"
            Case "int" : Return "Integer"
            Case "uint" : Return "UInteger"
            Case "long" : Return "Long"
            Case "ulong" : Return "ULong"
            Case "decimal" : Return "Decimal"
            Case "float" : Return "Single"
            Case "double" : Return "Double"
        End Select
        Return csName
    End Function

    ''' <summary>
    ''' The type of one operand: a literal, New T, a conversion function, an expression in
    ''' parentheses, or the last name of a member chain ("String.Format(...)", "s.Trim.Length").
    ''' </summary>
    Private Function OperandType(ByVal toks As ArrayList, ByVal first As Integer, ByVal last As Integer, ByVal anchor As Token) As IIdentifierDefinition
        If first > last Then Return Nothing
        Dim t As Token = CType(toks(first), Token)
        ' Signs and Not keep the operand's type; a sign makes a String a Double (Strict Off).
        If (t.IsSubtractionToken OrElse t.IsAdditionToken OrElse t.IsNotToken) AndAlso first < last Then
            Dim d As IIdentifierDefinition = OperandType(toks, first + 1, last, anchor)
            If Not t.IsNotToken AndAlso d IsNot Nothing AndAlso CSharpTypeKeyword(d.ToTargetLanguage("")) = "string" Then Return TypeNamed("Double", anchor)
            Return d
        End If
        If t.IsLeftParenToken Then
            Dim rp As RightParenToken = CType(t, LeftParenToken).MatchingRightParenToken
            If rp IsNot Nothing AndAlso toks.IndexOf(rp) = last Then Return ExpressionType(toks, first + 1, last - 1, anchor)
        End If
        If first = last Then
            If t.IsStringToken Then Return TypeNamed("String", anchor)
            If t.IsCharacterToken Then Return TypeNamed("Char", anchor)
            If t.IsIntegerToken Then Return TypeNamed(IntegerLiteralType(t.Value), anchor)
            If t.IsDecimalToken Then Return TypeNamed("Decimal", anchor)
            If t.IsFloatingPointToken Then Return TypeNamed(FloatingLiteralType(t.Value), anchor)
            If t.IsDateToken Then Return TypeNamed("Date", anchor)
            If t.IsBooleanValueToken Then Return TypeNamed("Boolean", anchor)
        End If
        If t.IsNewToken Then
            ' New T(...), not an array created with its elements.
            Dim n As Token = t.NextLogicalToken
            If n Is Nothing Then Return Nothing
            ' "New Integer() {1, 2}", "New String(,) {{...}}": an array of the type.
            Dim lp As LeftParenToken = TryCast(n.NextLogicalToken, LeftParenToken)
            If lp IsNot Nothing AndAlso Not lp.IsGenericList() AndAlso lp.MatchingRightParenToken IsNot Nothing AndAlso
               lp.MatchingRightParenToken.NextLogicalToken IsNot Nothing AndAlso lp.MatchingRightParenToken.NextLogicalToken.IsArrayStartToken Then
                Dim commas As Integer = 0
                Dim boundDepth As Integer = 0
                Dim k As Token = lp.NextLogicalToken
                While k IsNot Nothing AndAlso k IsNot lp.MatchingRightParenToken
                    If k.IsLeftParenToken Then boundDepth += 1
                    If k.IsRightParenToken Then boundDepth -= 1
                    If boundDepth = 0 AndAlso k.IsCommaToken Then commas += 1
                    k = k.NextLogicalToken
                End While
                Dim element As System.Type = TokenClassifier.SystemTypeFor(n.Value)
                If element IsNot Nothing Then
                    If commas = 0 Then Return ExternalType.InstanceFor(element.MakeArrayType())
                    Return ExternalType.InstanceFor(element.MakeArrayType(commas + 1))
                End If
                Return Nothing
            End If
            For i As Integer = first + 1 To last
                If CType(toks(i), Token).IsArrayStartToken Then Return Nothing
            Next
            Return New TypeNameToken(n)
        End If
        If t.IsConversionFunctionToken Then
            Dim cf As ConversionFunctionToken = CType(t, ConversionFunctionToken)
            Dim lp As LeftParenToken = cf.ArgumentsParen()
            If lp IsNot Nothing AndAlso toks.IndexOf(lp.MatchingRightParenToken) = last Then
                If cf.IsCast() Then
                    Dim typeText As String = cf.TypeArgumentText()
                    If typeText = "" Then Return Nothing
                    Return TypeNamed(typeText, anchor)
                End If
                Dim vbName As String = ConversionResultType(t.Value)
                If vbName <> "" Then Return TypeNamed(vbName, anchor)
            End If
            Return Nothing
        End If
        ' The last name of the chain outside parentheses; with "(...)" after it (arguments or an
        ' index) only when it names a method or an indexed property.
        Dim depth As Integer = 0
        Dim lastName As IdentifierReferenceToken = Nothing
        Dim indexedAfter As Boolean = False
        For i As Integer = first To last
            Dim tk As Token = CType(toks(i), Token)
            If tk.IsLeftParenToken Then
                If depth = 0 AndAlso lastName IsNot Nothing Then indexedAfter = True
                depth += 1
            ElseIf tk.IsRightParenToken Then
                depth -= 1
            ElseIf depth > 0 Then
                ' inside an argument list
            ElseIf tk.IsIdentifierReferenceToken AndAlso Not tk.IsTypeToken Then
                lastName = CType(tk, IdentifierReferenceToken)
                indexedAfter = False
            ElseIf Not (tk.IsPeriodToken OrElse tk.IsMeToken OrElse tk.IsMyBaseToken OrElse tk.IsMyClassToken OrElse tk.IsVBVariableTypeToken OrElse tk.IsTypeToken OrElse tk.IsGetTypeToken) Then
                Return Nothing
            End If
        Next
        If lastName Is Nothing Then Return Nothing
        If lastName.Definition Is Nothing Then lastName.ResolveIdentifier(True)
        Dim def As IIdentifierDefinition = lastName.Definition
        If def Is Nothing Then Return Nothing
        If TypeOf def Is ExternalType OrElse def.IsTypeNameToken OrElse def.IsClassNameToken Then Return Nothing
        ' An array variable: indexed, its element type; else the array type itself.
        Dim vcn As VariableConstantNameToken = TryCast(def, VariableConstantNameToken)
        If vcn IsNot Nothing AndAlso vcn.Definition IsNot Nothing AndAlso vcn.Definition.ArrayDefinition IsNot Nothing AndAlso def.Type IsNot Nothing Then
            If indexedAfter Then Return def.Type
            Dim elementType As System.Type = Nothing
            ' A VB type keyword (Integer, String) names its .NET type directly.
            If TypeOf def.Type Is Token Then elementType = TokenClassifier.SystemTypeFor(CType(def.Type, Token).Value)
            If elementType Is Nothing Then elementType = def.Type.SystemType()
            If elementType Is Nothing Then Return Nothing
            Dim rank As Integer = vcn.Definition.ArrayDefinition.ToTargetLanguage("").Split(","c).Length
            If rank = 1 Then Return ExternalType.InstanceFor(elementType.MakeArrayType())
            Return ExternalType.InstanceFor(elementType.MakeArrayType(rank))
        End If
        ' A delegate variable called, f(3): what its Invoke gives.
        If indexedAfter AndAlso def.Type IsNot Nothing AndAlso def.Type.SystemType() IsNot Nothing AndAlso GetType([Delegate]).IsAssignableFrom(def.Type.SystemType()) Then Return ExternalType.InstanceFor(def.Type.SystemType().GetMethod("Invoke").ReturnType)
        ' An indexed variable of a generic collection: the element type among its type arguments.
        If indexedAfter AndAlso vcn IsNot Nothing AndAlso vcn.Definition IsNot Nothing AndAlso def.Type IsNot Nothing Then
            Dim element As IIdentifierDefinition = IndexedElementType(vcn.Definition, anchor)
            If element IsNot Nothing Then Return element
        End If
        If indexedAfter Then
            ' An index of an array or of an indexable object gives its element, not the object.
            Dim emi As ExternalMemberInfo = TryCast(def, ExternalMemberInfo)
            If emi IsNot Nothing Then
                Dim pi As System.Reflection.PropertyInfo = TryCast(emi.MemberInfo, System.Reflection.PropertyInfo)
                If Not TypeOf emi.MemberInfo Is System.Reflection.MethodInfo AndAlso Not (pi IsNot Nothing AndAlso pi.GetIndexParameters().Length > 0) Then Return Nothing
            ElseIf Not (def.IsRoutineNameToken OrElse def.IsMethod) Then
                Return Nothing
            End If
        End If
        ' An overloaded .NET method: the overload the arguments pick gives the type.
        Dim emiCall As ExternalMemberInfo = TryCast(def, ExternalMemberInfo)
        If emiCall IsNot Nothing AndAlso TypeOf emiCall.MemberInfo Is System.Reflection.MethodInfo Then
            Dim rt As System.Type = OverloadReturnType(CType(emiCall.MemberInfo, System.Reflection.MethodInfo), toks, toks.IndexOf(lastName), last, anchor)
            If rt Is Nothing Then Return Nothing
            If rt Is GetType(System.Void) Then Return Nothing
            Return ExternalType.InstanceFor(rt)
        End If
        Dim result As IIdentifierDefinition = Nothing
        Try
            result = def.Type
        Catch ex As Exception
            Return Nothing
        End Try
        If result Is Nothing Then Return Nothing
        If TypeOf result Is ExternalType AndAlso CType(result, ExternalType).SystemType() Is GetType(System.Void) Then Return Nothing
        Return result
    End Function

    ''' <summary>
    ''' The type of vd(index) for a variable of a .NET collection type: its default property's
    ''' type, taken from the variable's type arguments when generic (List(Of String) gives String,
    ''' Dictionary(Of String, Double) gives Double). Nothing when it cannot be told.
    ''' </summary>
    Private Function IndexedElementType(ByVal vd As VariableConstantDefinition, ByVal anchor As Token) As IIdentifierDefinition
        Try
            Dim st As System.Type = vd.Type.SystemType()
            If st Is Nothing Then Return Nothing
            ' The default member's type; overloaded indexers (DataRow's Item) must agree on it.
            Dim rt As System.Type = Nothing
            For Each a As System.Reflection.DefaultMemberAttribute In st.GetCustomAttributes(GetType(System.Reflection.DefaultMemberAttribute), True)
                For Each p As System.Reflection.PropertyInfo In st.GetProperties()
                    If p.Name <> a.MemberName OrElse p.GetIndexParameters().Length = 0 Then Continue For
                    If rt Is Nothing Then
                        rt = p.PropertyType
                    ElseIf rt IsNot p.PropertyType Then
                        Return Nothing
                    End If
                Next
                If rt IsNot Nothing Then Exit For
            Next
            If rt Is Nothing Then Return Nothing
            If Not rt.IsGenericParameter Then
                If rt.ContainsGenericParameters Then Return Nothing
                Return ExternalType.InstanceFor(rt)
            End If
            If vd.GenericTypeValues Is Nothing Then Return Nothing
            ' "<string, double>": the argument at the parameter's position.
            Dim text As String = vd.GenericTypeValues.ToTargetLanguage("").Trim
            If Not (text.StartsWith("<") AndAlso text.EndsWith(">")) Then Return Nothing
            text = text.Substring(1, text.Length - 2)
            Dim args As New List(Of String)
            Dim depth As Integer = 0
            Dim start As Integer = 0
            For i As Integer = 0 To text.Length - 1
                Select Case text.Chars(i)
                    Case "<"c : depth += 1
                    Case ">"c : depth -= 1
                    Case ","c
                        If depth = 0 Then
                            args.Add(text.Substring(start, i - start).Trim)
                            start = i + 1
                        End If
                End Select
            Next
            args.Add(text.Substring(start).Trim)
            Dim pos As Integer = rt.GenericParameterPosition
            If pos >= args.Count OrElse args(pos) = "" Then Return Nothing
            Return TypeNamed(args(pos), anchor)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The return type of the overload of mi's method that a call with the argument list after
    ''' toks(nameIndex) picks: the one overload with that many parameters, or the one whose
    ''' parameter types are the arguments' types. Nothing when the overloads cannot be told apart.
    ''' </summary>
    Private Function OverloadReturnType(ByVal mi As System.Reflection.MethodInfo, ByVal toks As ArrayList, ByVal nameIndex As Integer, ByVal last As Integer, ByVal anchor As Token) As System.Type
        ' The arguments: ranges between the commas of the parentheses after the name.
        Dim args As New List(Of Integer())
        Dim lpIndex As Integer = nameIndex + 1
        If lpIndex <= last AndAlso CType(toks(lpIndex), Token).IsLeftParenToken Then
            Dim rp As RightParenToken = CType(toks(lpIndex), LeftParenToken).MatchingRightParenToken
            Dim rpIndex As Integer = toks.IndexOf(rp)
            If rpIndex = -1 Then Return Nothing
            Dim depth As Integer = 0
            Dim start As Integer = lpIndex + 1
            For i As Integer = lpIndex + 1 To rpIndex - 1
                Dim t As Token = CType(toks(i), Token)
                If t.IsLeftParenToken OrElse t.IsArrayStartToken Then
                    depth += 1
                ElseIf t.IsRightParenToken OrElse t.IsArrayEndToken Then
                    depth -= 1
                ElseIf depth = 0 AndAlso t.IsCommaToken Then
                    args.Add(New Integer() {start, i - 1})
                    start = i + 1
                End If
            Next
            If rpIndex - 1 >= lpIndex + 1 Then args.Add(New Integer() {start, rpIndex - 1})
        End If
        Dim candidates As New List(Of System.Reflection.MethodInfo)
        For Each m As System.Reflection.MemberInfo In mi.DeclaringType.GetMember(mi.Name, System.Reflection.MemberTypes.Method, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Instance)
            Dim m2 As System.Reflection.MethodInfo = CType(m, System.Reflection.MethodInfo)
            Dim ps() As System.Reflection.ParameterInfo = m2.GetParameters()
            Dim isParamArray As Boolean = ps.Length > 0 AndAlso ps(ps.Length - 1).IsDefined(GetType(ParamArrayAttribute), False)
            If ps.Length = args.Count OrElse (isParamArray AndAlso args.Count >= ps.Length - 1) Then candidates.Add(m2)
        Next
        If candidates.Count = 0 Then Return mi.ReturnType
        Dim firstType As System.Type = candidates(0).ReturnType
        If candidates.TrueForAll(Function(c) c.ReturnType Is firstType) Then Return firstType
        ' The overload whose parameters are the arguments' own types.
        Dim argTypes As New List(Of String)
        For Each r As Integer() In args
            Dim d As IIdentifierDefinition = ExpressionType(toks, r(0), r(1), anchor)
            If d Is Nothing Then Return Nothing
            argTypes.Add(CSharpTypeKeyword(d.ToTargetLanguage("")))
        Next
        For Each c As System.Reflection.MethodInfo In candidates
            Dim ps() As System.Reflection.ParameterInfo = c.GetParameters()
            If ps.Length <> argTypes.Count Then Continue For
            Dim same As Boolean = True
            For i As Integer = 0 To ps.Length - 1
                If CSharpTypeKeyword(ps(i).ParameterType.FullName) <> argTypes(i) Then same = False
            Next
            If same Then Return c.ReturnType
        Next
        Return Nothing
    End Function

    Private Function IntegerLiteralType(ByVal v As String) As String
        Dim u As String = If(v, "").ToUpper
        If u.EndsWith("UL") Then Return "ULong"
        If u.EndsWith("UI") Then Return "UInteger"
        If u.EndsWith("US") Then Return "UShort"
        If u.EndsWith("L") OrElse u.EndsWith("&") Then Return "Long"
        If u.EndsWith("S") Then Return "Short"
        Return "Integer"
    End Function

    Private Function FloatingLiteralType(ByVal v As String) As String
        Dim u As String = If(v, "").ToUpper
        If u.EndsWith("F") OrElse u.EndsWith("!") Then Return "Single"
        If u.EndsWith("D") OrElse u.EndsWith("@") Then Return "Decimal"
        Return "Double"
    End Function

    Private Function ConversionResultType(ByVal keyword As String) As String
        Select Case If(keyword, "").ToUpper
            Case "CBOOL" : Return "Boolean"
            Case "CBYTE" : Return "Byte"
            Case "CCHAR" : Return "Char"
            Case "CDATE" : Return "Date"
            Case "CDBL" : Return "Double"
            Case "CDEC" : Return "Decimal"
            Case "CINT" : Return "Integer"
            Case "CLNG" : Return "Long"
            Case "COBJ" : Return "Object"
            Case "CSBYTE" : Return "SByte"
            Case "CSHORT" : Return "Short"
            Case "CSNG" : Return "Single"
            Case "CSTR" : Return "String"
            Case "CUINT" : Return "UInteger"
            Case "CULNG" : Return "ULong"
            Case "CUSHORT" : Return "UShort"
        End Select
        Return ""
    End Function

End Module
