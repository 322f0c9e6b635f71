''' <summary>
''' Identifier resolution: finds what each term of a dotted name stands for. The first term is
''' looked up from the inside out (the blocks around the reference, the classes they inherit
''' from, the project's modules, types and namespaces, then the referenced assemblies); each
''' further term is a member of what the term before it stands for.
''' </summary>
Public Module ModIdentifierResolution

    ''' <summary>
    ''' Resolves the terms of it and sets it.Definition to what the whole name stands for. Returns
    ''' True when the last term resolved.
    ''' </summary>
    Public Function ResolveIdentifier(ByVal it As IdentifierToken, ByVal resolveExternal As Boolean) As Boolean
        Try
            If it Is Nothing Then Return False
            If it.IsDefiningIdentifierToken Then Return True
            Dim terms As TermCollection = it.Terms
            If terms Is Nothing OrElse terms.ContentsCount = 0 Then Return False

            Dim prev As IIdentifierDefinition = Nothing
            Dim prefix As String = ""
            Dim prefixIsNamespace As Boolean = False
            ' After "x." the name is a member of what stands before the period.
            Dim afterPeriod As Boolean = False
            Dim p As Token = it.PrevLogicalToken()
            If p IsNot Nothing AndAlso p.IsPeriodToken Then
                afterPeriod = True
                prev = DefinitionBeforePeriod(p)
                If prev Is Nothing Then Return False
            End If
            For i As Integer = 0 To terms.ContentsCount - 1
                Dim trm As Term = terms(i)
                Dim text As String = IdentifierToken.WithoutTypeCharacter(trm.IdentifierText())
                If prefix = "" Then
                    prefix = text
                Else
                    prefix = prefix & "." & text
                End If
                Dim found As Boolean
                If i = 0 AndAlso Not afterPeriod Then
                    found = ResolveFirstTerm(it, trm, text, resolveExternal, prefixIsNamespace)
                ElseIf prev IsNot Nothing Then
                    found = ResolveMember(it, prev, trm, prefix, resolveExternal)
                    prefixIsNamespace = False
                ElseIf prefixIsNamespace Then
                    found = ResolveInNamespace(it, trm, text, prefix, resolveExternal, prefixIsNamespace)
                Else
                    found = False
                End If
                If Not found AndAlso Not prefixIsNamespace Then
                    ' The rest of the name cannot be followed either.
                    it.Definition = Nothing
                    Return False
                End If
                prev = trm.Definition
                If trm.Definition IsNot Nothing Then Bind(it, trm)
            Next
            it.Definition = prev
            Return prev IsNot Nothing
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Records a resolved term with its definition, and writes it the way the target language
    ''' needs: a renamed member under its new name, an external name in its declared spelling.
    ''' </summary>
    Private Sub Bind(ByVal it As IdentifierToken, ByVal trm As Term)
        Dim def As IIdentifierDefinition = trm.Definition
        Dim dit As DefiningIdentifierToken = TryCast(def, DefiningIdentifierToken)
        If dit IsNot Nothing Then
            dit.References.Add(trm)
            Dim vcn As VariableConstantNameToken = TryCast(dit, VariableConstantNameToken)
            If vcn IsNot Nothing AndAlso vcn.RenamedTo <> "" AndAlso (trm.AltName Is Nothing OrElse trm.AltName = "") Then
                trm.AltName = vcn.RenamedTo
            End If
            Return
        End If
        If def.IsExternalObject AndAlso (trm.AltName Is Nothing OrElse trm.AltName = "") Then
            Dim declared As String = LastPart(def.FullName)
            If declared <> trm.IdentifierText AndAlso String.Compare(declared, trm.IdentifierText, True) = 0 Then
                trm.AltName = declared
            End If
        End If
    End Sub

    Private Function LastPart(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Dim i As Integer = s.LastIndexOf("."c)
        If i < 0 Then Return s
        Return s.Substring(i + 1)
    End Function

    ''' <summary>
    ''' What the expression before a period stands for, when it is one the converter can follow:
    ''' Me/MyClass (the class around), MyBase (its base class), a type keyword (String.Format)
    ''' or a resolved name. Nothing otherwise, e.g. after a call "f().x".
    ''' </summary>
    Private Function DefinitionBeforePeriod(ByVal period As Token) As IIdentifierDefinition
        Dim b As Token = period.PrevLogicalToken
        ' ".member" inside a With block: a member of the With object.
        If LogicalLine.StartsMemberOfWithObject(period) Then
            Dim w As WithLine = Nothing
            If period.LogicalLine IsNot Nothing Then w = period.LogicalLine.ContainingWithLine()
            If w Is Nothing Then Return Nothing
            Return w.WithObjectDefinition()
        End If
        If b Is Nothing Then Return Nothing
        If b.IsMeToken OrElse b.IsMyClassToken Then
            Dim cl As LogicalLine = ContainingTypeOf(b.LogicalLine)
            If cl Is Nothing Then Return Nothing
            Return CType(cl, NamedAggregrateLogicalLine).Name
        End If
        If b.IsMyBaseToken Then
            Dim ll As LogicalLine = b.LogicalLine
            If ll Is Nothing Then Return Nothing
            Dim cl As ClassLine = ll.ContainingClassLine(Nothing)
            If ll.IsClassLine Then cl = CType(ll, ClassLine)
            If cl Is Nothing OrElse cl.Superclass Is Nothing Then Return Nothing
            Return SuperclassDefinition(cl.Superclass)
        End If
        If b.IsVBVariableTypeToken Then Return CType(b, VBVariableTypeToken).Type()
        ' After a call "f(x).y" the name is a member of what the function returns: ResolveMember
        ' follows the function's type.
        If b.IsRightParenToken Then
            Dim lp As LeftParenToken = CType(b, RightParenToken).MatchingLeftParenToken()
            If lp Is Nothing OrElse lp.IsGenericList() Then Return Nothing
            Dim f As Token = lp.PrevLogicalToken
            ' GetType(T) gives a System.Type.
            If f IsNot Nothing AndAlso f.IsGetTypeToken Then Return ExternalType.InstanceFor(GetType(System.Type))
            If f Is Nothing OrElse Not f.IsIdentifierReferenceToken OrElse f.IsTypeToken Then Return Nothing
            Dim idr As IdentifierReferenceToken = CType(f, IdentifierReferenceToken)
            If idr.Definition Is Nothing Then idr.ResolveIdentifier(True)
            Dim def As IIdentifierDefinition = idr.Definition
            If def Is Nothing Then Return Nothing
            Dim emi As ExternalMemberInfo = TryCast(def, ExternalMemberInfo)
            If emi IsNot Nothing AndAlso TypeOf emi.MemberInfo Is System.Reflection.MethodInfo Then Return def
            If emi Is Nothing AndAlso (def.IsRoutineNameToken OrElse def.IsMethod) Then Return def
            ' An external property indexed, dt.Columns(0).ColumnName: its default property
            ' (dt.Columns.Item(0): the indexed property itself).
            Dim pi As System.Reflection.PropertyInfo = If(emi Is Nothing, Nothing, TryCast(emi.MemberInfo, System.Reflection.PropertyInfo))
            If pi IsNot Nothing AndAlso pi.GetIndexParameters().Length > 0 Then Return def
            If pi IsNot Nothing AndAlso def.Type IsNot Nothing Then Return def.Type.DefaultPropertyType
            Return Nothing
        End If
        If b.IsIdentifierReferenceToken Then
            Dim idr As IdentifierReferenceToken = CType(b, IdentifierReferenceToken)
            If idr.Definition Is Nothing Then idr.ResolveIdentifier(True)
            Return idr.Definition
        End If
        Return Nothing
    End Function

#Region " First term "

    Private Function ResolveFirstTerm(ByVal it As IdentifierToken, ByVal trm As Term, ByVal text As String, ByVal resolveExternal As Boolean, ByRef isNamespace As Boolean) As Boolean
        isNamespace = False
        Dim ll As LogicalLine = it.LogicalLine()
        Dim pr As VBProjectFile = it.Project()
        Select Case text.ToUpper
            Case "ME", "MYCLASS"
                Dim cl As LogicalLine = ContainingTypeOf(ll)
                If cl Is Nothing Then Return False
                trm.Definition = CType(cl, NamedAggregrateLogicalLine).Name
                trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
                Return True
            Case "MYBASE"
                If ll Is Nothing Then Return False
                Dim cl As ClassLine = ll.ContainingClassLine(Nothing)
                If ll.IsClassLine Then cl = CType(ll, ClassLine)
                If cl Is Nothing OrElse cl.Superclass Is Nothing Then Return False
                trm.Definition = SuperclassDefinition(cl.Superclass)
                trm.ResolutionType = ModResolutionTypes.ResolutionType.SUPERCLASS_IDENTIFIER
                Return trm.Definition IsNot Nothing
            Case "GLOBAL"
                If it.Terms.ContentsCount > 1 Then
                    trm.ResolutionType = ModResolutionTypes.ResolutionType.ROOT_NAMESPACE
                    isNamespace = True
                    Return True
                End If
            Case "VALUE"
                ' The implicit argument of a property setter.
                If ll IsNot Nothing AndAlso (ll.ContainingPropertyLine IsNot Nothing) AndAlso FindLocal(ll, text) Is Nothing Then
                    Dim pl As PropertyLine = ll.ContainingPropertyLine
                    trm.Definition = Nothing
                    If pl IsNot Nothing AndAlso pl.Type IsNot Nothing Then trm.Definition = pl.Type
                    trm.ResolutionType = ModResolutionTypes.ResolutionType.PROPERTY_SET_VALUE
                    Return True
                End If
        End Select

        ' A name starting with "." is a member of the With block's object.
        If text = "" Then
            trm.ResolutionType = ModResolutionTypes.ResolutionType.WITH_VARIABLE
            isNamespace = True
            Return True
        End If

        ' A type name that is a Visual Basic type keyword.
        Dim st As System.Type = TokenClassifier.SystemTypeFor(text)
        If st IsNot Nothing AndAlso it.Terms.ContentsCount = 1 Then
            trm.Definition = ExternalType.InstanceFor(st)
            trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
            Return True
        End If

        ' The variable of a Catch around the name (ex of Catch ex As IOException) stands for its
        ' type, as Value in a property setter does.
        If ll IsNot Nothing Then
            For Each c As LogicalLine In LinesAround(ll)
                Dim ct As IIdentifierDefinition = If(c.IsCatchLine, CType(c, CatchLine).VariableType(text), Nothing)
                If ct IsNot Nothing Then
                    trm.Definition = ct
                    trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
                    Return True
                End If
            Next
        End If

        ' Declarations of the project, innermost scope first.
        ' A name written as a type (after As, New, Of, Inherits, ...) names no variable or member.
        Dim def As DefiningIdentifierToken = FindLocal(ll, text, it.IsTypeToken)
        If def IsNot Nothing Then
            trm.Definition = def
            If def.IsArgumentNameToken Then
                trm.ResolutionType = ModResolutionTypes.ResolutionType.ARGUMENT
            Else
                trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
            End If
            QualifyModuleMember(it, trm, def)
            Return True
        End If

        ' Members inherited from a base class outside the project.
        If ll IsNot Nothing Then
            Dim cl As ClassLine = ll.ContainingClassLine(Nothing)
            If ll.IsClassLine Then cl = CType(ll, ClassLine)
            While cl IsNot Nothing
                Dim sc As IClassDefinition = cl.Superclass
                If sc Is Nothing Then Exit While
                If sc.IsExternalObject Then
                    If sc.ResolveTerm(trm, text, True) Then
                        trm.ResolutionType = ModResolutionTypes.ResolutionType.SUPERCLASS_IDENTIFIER
                        Return True
                    End If
                    Exit While
                End If
                Dim nextClass As ClassLine = TryCast(sc, ClassLine)
                If nextClass Is Nothing OrElse nextClass Is cl Then Exit While
                cl = nextClass
            End While
        End If

        ' Namespaces of the project.
        If pr IsNot Nothing Then
            If pr.RootNamespace <> "" AndAlso String.Compare(pr.RootNamespace, text, True) = 0 Then
                trm.ResolutionType = ModResolutionTypes.ResolutionType.ROOT_NAMESPACE
                isNamespace = True
                Return True
            End If
            Try
                If pr.Namespaces IsNot Nothing AndAlso pr.Namespaces.ResolveTerm(trm) Then
                    trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
                    Return True
                End If
                ' The first part of a dotted namespace ("Tools" of Namespace Tools.Text).
                If pr.Namespaces IsNot Nothing AndAlso it.Terms.ContentsCount > 1 Then
                    For Each k As Object In pr.Namespaces.Contents.Keys
                        Dim ns As String = CStr(k)
                        If ns.StartsWith(text.ToUpper & ".") OrElse (pr.RootNamespace <> "" AndAlso ns.StartsWith((pr.RootNamespace & "." & text).ToUpper & ".")) Then
                            isNamespace = True
                            Return True
                        End If
                    Next
                End If
            Catch ex As Exception
            End Try
        End If

        ' Referenced assemblies: a type, or a member of an imported type or module.
        If resolveExternal AndAlso pr IsNot Nothing AndAlso pr.References IsNot Nothing Then
            If pr.References(trm, text) AndAlso trm.Definition IsNot Nothing Then
                trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
                QualifyExternalMember(trm)
                Return True
            End If
            If IsReferencedNamespace(pr, text) Then
                isNamespace = True
                Return True
            End If
            ' A namespace inside an imported one ("IO" of IO.Path under Imports System), holding the
            ' next term: C# names it in full.
            If ll IsNot Nothing AndAlso ll.File IsNot Nothing AndAlso it.Terms.ContentsCount > 1 Then
                Dim nx As String = IdentifierToken.WithoutTypeCharacter(it.Terms(1).IdentifierText())
                For Each i As String In ll.File.AllActiveImportDefinitions()
                    Dim full As String = i & "." & text & "." & nx
                    If IsReferencedNamespace(pr, full) OrElse pr.References(it.Terms(1), full) Then
                        trm.AltName = i & "." & text
                        isNamespace = True
                        Return True
                    End If
                Next
            End If
        End If

        ' The members of the Visual Basic runtime's modules (Len, Left, Now, ...), which every
        ' Visual Basic file reaches without qualification.
        If resolveExternal AndAlso Not it.IsTypeToken Then
            Dim mi As System.Reflection.MemberInfo = RuntimeModuleMember(text)
            If mi IsNot Nothing Then
                trm.Definition = New ExternalMemberInfo(mi)
                trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
                QualifyExternalMember(trm)
                Return True
            End If
        End If
        Return False
    End Function

    Private m_RuntimeModules As System.Type()

    ''' <summary>
    ''' The public member named name of a standard module of Microsoft.VisualBasic (Strings,
    ''' Interaction, Conversion, DateAndTime, ...), or Nothing.
    ''' </summary>
    Private Function RuntimeModuleMember(ByVal name As String) As System.Reflection.MemberInfo
        Try
            If m_RuntimeModules Is Nothing Then
                Dim l As New List(Of System.Type)
                For Each t As System.Type In GetType(Microsoft.VisualBasic.Strings).Assembly.GetExportedTypes()
                    If t.Namespace = "Microsoft.VisualBasic" AndAlso
                       t.IsDefined(GetType(Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute), False) Then
                        l.Add(t)
                    End If
                Next
                m_RuntimeModules = l.ToArray()
            End If
            Dim flags As System.Reflection.BindingFlags = System.Reflection.BindingFlags.Public Or
                System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.IgnoreCase
            For Each t As System.Type In m_RuntimeModules
                Dim found As System.Reflection.MemberInfo() = t.GetMember(name, flags)
                If found.Length > 0 Then Return found(0)
            Next
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' The class, structure or module around ll (ll itself when it is one).
    ''' </summary>
    Private Function ContainingTypeOf(ByVal ll As LogicalLine) As LogicalLine
        Dim p As LogicalLine = ll
        While p IsNot Nothing
            If p.IsClassLine OrElse p.IsStructureLine OrElse p.IsModuleLine Then Return p
            p = p.Parent
        End While
        Return Nothing
    End Function

    Private Function SuperclassDefinition(ByVal sc As IClassDefinition) As IIdentifierDefinition
        Dim cl As ClassLine = TryCast(sc, ClassLine)
        If cl IsNot Nothing Then Return cl.Name
        Return sc
    End Function

    ''' <summary>
    ''' The declaration named text that a reference on line ll sees: one in a block around ll
    ''' (the innermost wins), one inherited by a class around ll, or one visible in the whole
    ''' project (a type, or a member of a Module).
    ''' </summary>
    Private Function FindLocal(ByVal ll As LogicalLine, ByVal text As String, Optional ByVal typesOnly As Boolean = False) As DefiningIdentifierToken
        Dim pr As VBProjectFile = Nothing
        If ll IsNot Nothing Then pr = ll.Project
        If pr Is Nothing Then pr = CurrentProject
        If pr Is Nothing OrElse pr.Identifiers Is Nothing Then Return Nothing
        ' count, count% and count$ name the same variable.
        Dim candidates As New ArrayList(pr.Identifiers.DefinitionsNamed(text))
        For Each typeChar As Char In "$%&@!#"
            candidates.AddRange(pr.Identifiers.DefinitionsNamed(text & typeChar))
        Next
        If candidates.Count = 0 Then Return Nothing

        Dim best As DefiningIdentifierToken = Nothing
        Dim bestDepth As Integer = -1
        Dim around As LogicalLine() = New LogicalLine() {}
        If ll IsNot Nothing Then around = LinesAround(ll)
        For Each o As Object In candidates
            Dim d As DefiningIdentifierToken = TryCast(o, DefiningIdentifierToken)
            If d Is Nothing Then Continue For
            If typesOnly AndAlso (d.IsVariableNameToken OrElse d.IsArgumentNameToken OrElse TypeOf d Is VariableConstantNameToken OrElse
                                  d.IsPropertyNameToken OrElse d.IsEnumMemberNameToken OrElse
                                  (d.IsRoutineNameToken AndAlso Not TypeOf d.LogicalLine Is DelegateLine)) Then Continue For
            Dim scope As LogicalLine = ScopeOf(d)
            Dim depth As Integer = Array.IndexOf(around, scope)
            If scope Is Nothing Then
                depth = 0
            ElseIf depth >= 0 Then
                ' Nearer blocks are deeper: around is innermost first.
                depth = around.Length - depth
                ' A local is only seen after its declaration.
                If d.IsVariableNameToken AndAlso Not d.IsArgumentNameToken AndAlso scope.IsAggregateLogicalLine AndAlso
                   Not scope.IsClassLine AndAlso Not scope.IsModuleLine AndAlso Not scope.IsStructureLine AndAlso
                   d.LogicalLine IsNot Nothing AndAlso ll IsNot Nothing AndAlso d.LogicalLine.LineNumber > ll.LineNumber Then
                    Continue For
                End If
            ElseIf IsInheritedScope(scope, around) OrElse IsProjectWide(d, scope) Then
                depth = 0
            Else
                Continue For
            End If
            If depth > bestDepth Then
                best = d
                bestDepth = depth
            End If
        Next
        Return best
    End Function

    ''' <summary>
    ''' ll and the blocks around it, innermost first.
    ''' </summary>
    Private Function LinesAround(ByVal ll As LogicalLine) As LogicalLine()
        Dim l As New List(Of LogicalLine)
        l.Add(ll)
        l.AddRange(ll.ContainingLines())
        Return l.ToArray()
    End Function

    ''' <summary>
    ''' The block a declaration is visible in: a routine for its arguments, the block holding the
    ''' declaring line otherwise (Nothing at file level).
    ''' </summary>
    Private Function ScopeOf(ByVal d As DefiningIdentifierToken) As LogicalLine
        Dim dl As LogicalLine = d.LogicalLine()
        If dl Is Nothing Then Return Nothing
        If d.IsArgumentNameToken Then Return dl
        ' The variable a For or For Each declares is seen inside the loop only.
        If dl.IsForLineAbstract Then Return dl
        ' A named block's own name belongs to the block around it.
        Return dl.Parent
    End Function

    ''' <summary>
    ''' True when scope is a class that a class around the reference inherits from.
    ''' </summary>
    Private Function IsInheritedScope(ByVal scope As LogicalLine, ByVal around As LogicalLine()) As Boolean
        If Not scope.IsClassLine Then Return False
        Dim target As ClassLine = CType(scope, ClassLine)
        For Each l As LogicalLine In around
            If l.IsClassLine Then
                Try
                    If CType(l, ClassLine).IsSubClassOf(target) Then Return True
                Catch ex As Exception
                End Try
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Types are seen in the whole project, and so are the non-private members of a Module
    ''' declared at namespace level.
    ''' </summary>
    Private Function IsProjectWide(ByVal d As DefiningIdentifierToken, ByVal scope As LogicalLine) As Boolean
        If d.IsAggregateNameToken AndAlso (d.IsClassNameToken OrElse d.IsModuleNameToken OrElse d.IsStructureNameToken OrElse
                                            d.IsInterfaceNameToken OrElse d.IsEnumNameToken OrElse d.IsNamespaceNameToken) Then
            Return True
        End If
        If scope.IsModuleLine Then
            Dim p As LogicalLine = scope.Parent
            If p Is Nothing OrElse p.IsNamespaceLine Then
                Dim dl As LogicalLine = d.LogicalLine
                If dl IsNot Nothing AndAlso dl.Modifiers IsNot Nothing AndAlso dl.Modifiers.IsPrivate Then Return False
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' C# reaches a module member from outside its module through the module's class, so the
    ''' term is written ModuleName.Member there.
    ''' </summary>
    Private Sub QualifyModuleMember(ByVal it As IdentifierToken, ByVal trm As Term, ByVal d As DefiningIdentifierToken)
        Dim scope As LogicalLine = ScopeOf(d)
        If scope Is Nothing OrElse Not scope.IsModuleLine Then Return
        Dim ll As LogicalLine = it.LogicalLine
        If ll Is Nothing Then Return
        If ll Is scope OrElse Array.IndexOf(ll.ContainingLines(), scope) >= 0 Then Return
        Dim ml As ModuleLine = CType(scope, ModuleLine)
        If ml.Name Is Nothing Then Return
        If trm.AltName Is Nothing OrElse trm.AltName = "" Then
            trm.AltName = ml.Name.ToTargetLanguage("") & "." & trm.ToTargetLanguage(True)
        End If
    End Sub

    ''' <summary>
    ''' A member reached without qualification through an import (e.g. Len of
    ''' Microsoft.VisualBasic.Strings) is written qualified by its declaring type.
    ''' </summary>
    Private Sub QualifyExternalMember(ByVal trm As Term)
        Dim emi As ExternalMemberInfo = TryCast(trm.Definition, ExternalMemberInfo)
        If emi Is Nothing OrElse emi.MemberInfo Is Nothing Then Return
        Dim dt As System.Type = emi.MemberInfo.DeclaringType
        If dt Is Nothing Then Return
        If trm.AltName Is Nothing OrElse trm.AltName = "" Then
            trm.AltName = ExternalType.TypeFullName(dt) & "." & emi.MemberInfo.Name
        End If
    End Sub

    Private Function IsReferencedNamespace(ByVal pr As VBProjectFile, ByVal name As String) As Boolean
        Try
            Dim ht As Hashtable = pr.References.Namespaces
            If ht Is Nothing Then Return False
            For Each k As Object In ht.Keys
                If String.Compare(CStr(k), name, True) = 0 Then Return True
            Next
            ' Part of a namespace, e.g. "System" of "System.Collections".
            For Each k As Object In ht.Keys
                If CStr(k).ToUpper.StartsWith(name.ToUpper & ".") Then Return True
            Next
        Catch ex As Exception
        End Try
        Return False
    End Function

#End Region

#Region " Further terms "

    ''' <summary>
    ''' trm is a member of prev: of the type prev names, or of the type of the variable, property
    ''' or function prev stands for.
    ''' </summary>
    Private Function ResolveMember(ByVal it As IdentifierToken, ByVal prev As IIdentifierDefinition, ByVal trm As Term, ByVal prefix As String, ByVal resolveExternal As Boolean) As Boolean
        Dim text As String = IdentifierToken.WithoutTypeCharacter(trm.IdentifierText)
        Dim container As IIdentifierDefinition = prev
        Dim tryCount As Integer = 0
        While container IsNot Nothing AndAlso tryCount < 8
            tryCount += 1
            ' A project type: look among the declarations inside it and its base classes.
            Dim nal As NamedAggregrateLogicalLine = TypeLineOf(container)
            If nal IsNot Nothing Then
                Dim d As DefiningIdentifierToken = FindMember(nal, text, it)
                If d IsNot Nothing Then
                    trm.Definition = d
                    trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
                    Return True
                End If
                If nal.IsClassLine Then
                    Dim sc As IClassDefinition = CType(nal, ClassLine).Superclass
                    If sc IsNot Nothing AndAlso sc.IsExternalObject Then
                        If sc.ResolveTerm(trm, text, False) Then
                            trm.ResolutionType = ModResolutionTypes.ResolutionType.SUPERCLASS_IDENTIFIER
                            Return True
                        End If
                    End If
                End If
                If nal.IsNamespaceLine Then Return ResolveInNamespace(it, trm, text, prefix, resolveExternal, False)
                Return False
            End If
            ' An external type or member.
            If container.IsExternalObject Then
                Return container.ResolveTerm(trm, text, False)
            End If
            ' A variable, property, function or enum member: its type.
            Dim nextContainer As IIdentifierDefinition = Nothing
            Try
                nextContainer = container.Type
            Catch ex As Exception
            End Try
            If nextContainer Is container Then Exit While
            Dim tt As TypeToken = TryCast(nextContainer, TypeToken)
            If tt IsNot Nothing Then
                If tt.Definition Is Nothing Then tt.ResolveIdentifier(resolveExternal)
                nextContainer = tt.Definition
            End If
            container = nextContainer
        End While
        Return False
    End Function

    ''' <summary>
    ''' The Class, Structure, Module, Interface, Enum or Namespace line def names (the type a
    ''' class line stands for), or Nothing.
    ''' </summary>
    Private Function TypeLineOf(ByVal def As IIdentifierDefinition) As NamedAggregrateLogicalLine
        Dim l As LogicalLine = Nothing
        If TypeOf def Is LogicalLine Then
            l = CType(def, LogicalLine)
        ElseIf TypeOf def Is AggregateNameToken Then
            l = CType(def, AggregateNameToken).LogicalLine
        End If
        If l Is Nothing OrElse Not l.IsNamedAggregateLogicalLine Then Return Nothing
        If l.IsClassLine OrElse l.IsStructureLine OrElse l.IsModuleLine OrElse l.IsInterfaceLine OrElse l.IsEnumLine OrElse l.IsNamespaceLine Then
            Return CType(l, NamedAggregrateLogicalLine)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' A declaration named text directly inside typeLine (or inherited by it from a project
    ''' class).
    ''' </summary>
    Private Function FindMember(ByVal typeLine As NamedAggregrateLogicalLine, ByVal text As String, ByVal it As IdentifierToken) As DefiningIdentifierToken
        Dim pr As VBProjectFile = typeLine.Project
        If pr Is Nothing OrElse pr.Identifiers Is Nothing Then Return Nothing
        Dim visited As New List(Of LogicalLine)
        Dim current As NamedAggregrateLogicalLine = typeLine
        While current IsNot Nothing AndAlso Not visited.Contains(current)
            visited.Add(current)
            For Each o As Object In pr.Identifiers.DefinitionsNamed(text)
                Dim d As DefiningIdentifierToken = TryCast(o, DefiningIdentifierToken)
                If d Is Nothing OrElse d.IsArgumentNameToken Then Continue For
                Dim scope As LogicalLine = ScopeOf(d)
                ' Regions do not open a scope.
                While scope IsNot Nothing AndAlso scope.IsRegionLine
                    scope = scope.Parent
                End While
                If scope Is current Then Return d
            Next
            If current.IsClassLine Then
                current = TryCast(CType(current, ClassLine).Superclass, ClassLine)
            Else
                current = Nothing
            End If
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' trm follows a namespace (or Global): a nested namespace, a project type declared in it, or
    ''' a type or namespace of a referenced assembly.
    ''' </summary>
    Private Function ResolveInNamespace(ByVal it As IdentifierToken, ByVal trm As Term, ByVal text As String, ByVal prefix As String, ByVal resolveExternal As Boolean, ByRef isNamespace As Boolean) As Boolean
        isNamespace = False
        Dim pr As VBProjectFile = it.Project
        If pr Is Nothing Then Return False
        ' A project type whose qualified name is the prefix (Global. and the root namespace may
        ' be left out or written).
        Dim qualified As String = prefix
        If qualified.ToUpper.StartsWith("GLOBAL.") Then qualified = qualified.Substring(7)
        For Each o As Object In pr.Identifiers.DefinitionsNamed(text)
            Dim d As DefiningIdentifierToken = TryCast(o, DefiningIdentifierToken)
            If d Is Nothing OrElse Not d.IsAggregateNameToken Then Continue For
            Dim fq As String = d.FullyQualifiedName
            If String.Compare(fq, qualified, True) = 0 OrElse
               (pr.RootNamespace <> "" AndAlso String.Compare(fq, pr.RootNamespace & "." & qualified, True) = 0) Then
                trm.Definition = d
                trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
                Return True
            End If
        Next
        ' A member of a Module of that namespace ("Tools.Text.Twice" for Twice of Module
        ' Strings2 in Namespace Tools.Text): C# reaches it through the module's class.
        Dim nsName As String = ""
        If qualified.Length > text.Length Then nsName = qualified.Substring(0, qualified.Length - text.Length - 1)
        If nsName <> "" Then
            For Each o As Object In pr.Identifiers.DefinitionsNamed(text)
                Dim d As DefiningIdentifierToken = TryCast(o, DefiningIdentifierToken)
                If d Is Nothing Then Continue For
                Dim scope As LogicalLine = ScopeOf(d)
                If scope Is Nothing OrElse Not scope.IsModuleLine Then Continue For
                Dim ml As ModuleLine = CType(scope, ModuleLine)
                If ml.Name Is Nothing Then Continue For
                Dim mfq As String = ml.Name.FullyQualifiedName
                If mfq Is Nothing OrElse mfq.LastIndexOf("."c) < 0 Then Continue For
                Dim mns As String = mfq.Substring(0, mfq.LastIndexOf("."c))
                If String.Compare(mns, nsName, True) = 0 OrElse (pr.RootNamespace <> "" AndAlso String.Compare(mns, pr.RootNamespace & "." & nsName, True) = 0) Then
                    trm.Definition = d
                    trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
                    If trm.AltName Is Nothing OrElse trm.AltName = "" Then trm.AltName = ml.Name.ToTargetLanguage("") & "." & trm.ToTargetLanguage(True)
                    Return True
                End If
            Next
        End If
        If pr.Namespaces IsNot Nothing AndAlso (pr.Namespaces.Contains(qualified) OrElse (pr.RootNamespace <> "" AndAlso pr.Namespaces.Contains(pr.RootNamespace & "." & qualified))) Then
            isNamespace = True
            Return True
        End If
        If resolveExternal AndAlso pr.References IsNot Nothing Then
            If pr.References(trm, qualified) AndAlso trm.Definition IsNot Nothing Then
                trm.ResolutionType = ModResolutionTypes.ResolutionType.CONTAINING_IDENTIFIER
                Return True
            End If
            If IsReferencedNamespace(pr, qualified) Then
                isNamespace = True
                Return True
            End If
        End If
        Return False
    End Function

#End Region

End Module
