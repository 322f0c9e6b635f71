' The converter engine: VB source through ConvertText to C# that the C# compiler takes and that runs as the VB did.
Public Class EngineTests

    ''' <summary>
    ''' Compiles C# text with CodeDom's C# compiler and runs its Main, returning what it printed.
    ''' With a library, the program is written beside it, named after it, and references it.
    ''' </summary>
    Private Shared Function CompileAndRun(ByVal csharp As String, Optional ByVal library As String = Nothing) As String
        ' The converted code calls Microsoft.VisualBasic.CompilerServices helpers, so that
        ' assembly is referenced. Without a library, the executable is built in memory.
        Dim parameters As New CompilerParameters({"System.dll", "System.Core.dll", "System.Data.dll", "System.Xml.dll", "System.Xml.Linq.dll", "Microsoft.VisualBasic.dll"}) With {.GenerateExecutable = True, .GenerateInMemory = True}
        If library IsNot Nothing Then
            parameters.ReferencedAssemblies.Add(library)
            ' With a library, the program is written to a file beside it. For example, Sizes.dll
            ' gives Sizes.Program.exe through Path.ChangeExtension.
            parameters.GenerateInMemory = False
            parameters.OutputAssembly = Path.ChangeExtension(library, ".Program.exe")
        End If
        Dim results As CompilerResults
        Using provider As New Microsoft.CSharp.CSharpCodeProvider()
            results = provider.CompileAssemblyFromSource(parameters, csharp)
        End Using
        ' Only errors are kept, not warnings, each as "line: text" and joined by line feeds. An
        ' empty string means the C# compiled.
        Dim errors As String = String.Join(vbLf, results.Errors.Cast(Of System.CodeDom.Compiler.CompilerError).Where(Function(e) Not e.IsWarning).Select(Function(e) e.Line & ": " & e.ErrorText))
        ' On failure, the message carries the C# text as well as the errors, so the failing output
        ' can be read from the test result.
        Assert.True(errors = "", errors & vbLf & csharp)
        ' Console output is redirected to capture what Main prints. It is restored in Finally even
        ' when Main throws.
        Dim saved As TextWriter = Console.Out
        Dim output As New StringWriter
        Console.SetOut(output)
        Try
            Dim main As MethodInfo = results.CompiledAssembly.EntryPoint
            ' A Main with no parameters is invoked with Nothing, while Main(string[]) gets an
            ' empty array.
            main.Invoke(Nothing, If(main.GetParameters().Length = 0, Nothing, New Object() {New String() {}}))
        Finally
            Console.SetOut(saved)
        End Try
        ' CRLF is turned into LF so that the expected strings can be written with vbLf alone.
        Return output.ToString().Replace(vbCrLf, vbLf)
    End Function

    ''' <summary>
    ''' VB text of a Module1 whose Sub Main holds the given lines.
    ''' </summary>
    Private Shared Function MainModule(ParamArray ByVal lines() As String) As String
        ' The given lines are placed between the module and Sub Main header and the closing lines,
        ' all joined with CRLF. MainModule("x") gives five lines.
        Return String.Join(vbCrLf, {"Module Module1", "    Sub Main()"}.Concat(lines).Concat({"    End Sub", "End Module"}))
    End Function

    <Fact>
    Public Sub DeclarationsConvertToCSharpThatCompiles()
        ' The source covers Option Strict, imports, a comment, a namespace, a class with each kind
        ' of member, an enum and a structure, all in one conversion.
        Dim vb As String = String.Join(vbCrLf, {
            "Option Strict On",
            "Imports System",
            "Imports System.Collections.Generic",
            "",
            "' shapes and a calculator",
            "Namespace Demo",
            "    Module Module1",
            "        Sub Main()",
            "            Dim c As New Calc(3)",
            "            Console.WriteLine(c.Add(2, 5))",
            "            c.Base = 10",
            "            Console.WriteLine(c.Name & "" "" & c.Base & "" "" & Color.Green)",
            "        End Sub",
            "    End Module",
            "",
            "    Public Class Calc",
            "        Private m_Base As Integer",
            "        Public Count As Integer = 0",
            "        Dim label As String",
            "",
            "        Public Sub New(ByVal b As Integer)",
            "            m_Base = b",
            "        End Sub",
            "",
            "        Public Function Add(ByVal a As Integer, ByVal b As Integer) As Integer",
            "            Return a + b + m_Base",
            "        End Function",
            "",
            "        Public ReadOnly Property Name() As String",
            "            Get",
            "                Return ""calc""",
            "            End Get",
            "        End Property",
            "",
            "        Public Property Base() As Integer",
            "            Get",
            "                Return m_Base",
            "            End Get",
            "            Set(ByVal value As Integer)",
            "                m_Base = value",
            "            End Set",
            "        End Property",
            "    End Class",
            "",
            "    Public Enum Color",
            "        Red",
            "        Green = 5",
            "    End Enum",
            "",
            "    Public Structure Point",
            "        Public X As Integer",
            "        Public Y As Integer",
            "    End Structure",
            "End Namespace"})

        Dim csharp As String = ConvertText(vb, VisualStudioVersionEnum.VS2017)

        Assert.Contains("namespace Demo", csharp)
        Assert.Contains("public enum Color", csharp)
        Assert.Contains("public struct Point", csharp)
        ' The VB comment is expected to come through as a C# line comment.
        Assert.Contains("// shapes and a calculator", csharp)
        ' Add(2, 5) with base 3 gives 10. After Base = 10, the second line joins "calc", 10 and
        ' Color.Green, which prints its name "Green" rather than 5.
        Assert.Equal("10" & vbLf & "calc 10 Green" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub StatementsAndExpressionsRunAsTheVBDid()
        Dim vb As String = String.Join(vbCrLf, {
            "Module Module1",
            "    Function Fact(ByVal n As Integer) As Long",
            "        If n <= 1 Then",
            "            Return 1",
            "        ElseIf n = 2 Then",
            "            Return 2",
            "        Else",
            "            Return n * Fact(n - 1)",
            "        End If",
            "    End Function",
            "",
            "    Sub Main()",
            "        Dim total As Integer = 0",
            "        For i As Integer = 1 To 10 Step 2",
            "            total += i",
            "        Next",
            "        Dim names() As String = {""a"", ""b"", ""c""}",
            "        For Each s As String In names",
            "            If s = ""b"" AndAlso total > 3 Then Console.WriteLine(""found "" & s)",
            "        Next",
            "        Dim k As Integer = 0",
            "        Do While k < 3",
            "            k += 1",
            "        Loop",
            "        Do",
            "            k -= 1",
            "        Loop Until k = 1",
            "        While k < 4",
            "            k *= 2",
            "        End While",
            "        Select Case k",
            "            Case 1, 2",
            "                Console.WriteLine(""small"")",
            "            Case Else",
            "                Console.WriteLine(""k="" & k)",
            "        End Select",
            "        Try",
            "            Throw New InvalidOperationException(""boom"")",
            "        Catch ex As Exception",
            "            Console.WriteLine(ex.Message)",
            "        Finally",
            "            Console.WriteLine(""done"")",
            "        End Try",
            "        Console.WriteLine(Fact(5))",
            "        Console.WriteLine(10 \ 3 & "" "" & 10 Mod 3 & "" "" & 2 ^ 3)",
            "        Dim o As Object = Nothing",
            "        If o Is Nothing AndAlso Not (k <> 4) Then Console.WriteLine(""nothing"")",
            "        Console.WriteLine(names(1) & total.ToString())",
            "    End Sub",
            "End Module"})

        Dim output As String = CompileAndRun(ConvertText(vb, VisualStudioVersionEnum.VS2017))

        ' Traced: the For loop sums 1+3+5+7+9 = 25. k rises to 3, falls to 1, then doubles to 4,
        ' so the Case Else prints "k=4". Fact(5) is 5*4*3*Fact(2) with Fact(2) = 2, giving 120.
        ' 10\3, 10 Mod 3 and 2^3 give "3 1 8". Finally names(1) & 25 gives "b25".
        Assert.Equal(String.Join(vbLf, {"found b", "k=4", "boom", "done", "120", "3 1 8", "nothing", "b25", ""}), output)
    End Sub

    <Fact>
    Public Sub MultiLineSubLambdaKeepsTheRestOfItsRoutine()
        ' The script project takes the source as separate lines rather than one text.
        Dim script As New VBScriptProject({
            "Module Module1",
            "    Sub Main()",
            "        Dim g = Sub(s As String)",
            "                    Console.WriteLine(s)",
            "                End Sub",
            "        Dim t As String = ""5""",
            "        g(t)",
            "    End Sub",
            "End Module"})
        script.DoConversion()
        Dim csharp As String = script.ConvertedText()

        ' A Sub lambda with a String parameter becomes an Action<string> with its body in braces.
        Assert.Contains("System.Action<string> g = (string s) =>", csharp)
        ' The "5" printed shows that the statements after the lambda, the declaration of t and the
        ' call g(t), stayed inside Main.
        Assert.Equal("5" & vbLf, CompileAndRun(csharp))
        ' The formatter takes the lambda's closing line for the end of a lambda, not of Main.
        Dim closing As TargetLine = CType(script.VbFiles("SCRIPT.VB"), VBFile).TargetLines.Contents.Cast(Of TargetLine).First(Function(tl) tl.Text.Trim = "};")
        ' The script file is looked up under the key "SCRIPT.VB" to read its classified target
        ' lines.
        Assert.Equal(TargetLineType.END_MULTI_LINE_LAMBDA, closing.LineClassification)
    End Sub

    <Fact>
    Public Sub MultiLineFunctionLambdaReturnsItsValue()
        Dim vb As String = String.Join(vbCrLf, {
            "Module Module1",
            "    Sub Main()",
            "        Dim f = Function(x As Integer) As Integer",
            "                    Return x * 2",
            "                End Function",
            "        Dim t As String = ""5""",
            "        Console.WriteLine(f(3) & t)",
            "    End Sub",
            "End Module"})

        Dim csharp As String = ConvertText(vb, VisualStudioVersionEnum.VS2017)

        ' A typed Function lambda becomes a Func whose type arguments are the parameter type
        ' followed by the return type.
        Assert.Contains("System.Func<int, int> f = (int x) =>", csharp)
        ' f(3) returns 6, which is joined with t = "5" to print "65".
        Assert.Equal("65" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub ArrayOfGenericTypeKeepsItsArrayPart()
        Dim csharp As String = ConvertText("Dim lists() As List(Of Integer) = New List(Of Integer)(2) {}", VisualStudioVersionEnum.VS2017)

        ' The VB bound 2 is the upper bound, so the array holds three elements and its C# length
        ' is written as "2 + 1".
        Assert.Contains("List<int>[] lists = new List<int>[2 + 1];", csharp)
    End Sub

    <Fact>
    Public Sub StringOperandOfArithmeticIsConvertedToANumber()
        ' s = "7" is used in every arithmetic operator and in unary minus, where VB converts the
        ' text to a number.
        Dim csharp As String = ConvertText(MainModule(
            "        Dim s As String = ""7""",
            "        Dim x As Double = s - 2",
            "        Dim y = -s",
            "        Dim z = s + 1",
            "        Console.WriteLine(x & "" "" & 10 - s & "" "" & s * 2 & "" "" & s / 2 & "" "" & s \ 2 & "" "" & s Mod 4 & "" "" & s ^ 2 & "" "" & 2 ^ s & "" "" & y & "" "" & z & "" "" & s - ""2"")"), VisualStudioVersionEnum.VS2017)

        Assert.Contains("double x = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(s) - 2;", csharp)
        Assert.Contains("double y = -Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(s);", csharp)
        ' Traced with s = 7: 7-2=5, 10-7=3, 7*2=14, 7/2=3.5, 7\2=3, 7 Mod 4=3, 7^2=49, 2^7=128,
        ' -7, 7+1=8 and 7-"2"=5.
        Assert.Equal("5 3 14 3.5 3 3 49 128 -7 8 5" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub ObjectOperandsAreWorkedLateBound()
        Dim csharp As String = ConvertText(MainModule(
            "        Dim o As Object = 1",
            "        Dim z As Object = o + o + 2",
            "        Dim b As Boolean = o = 2",
            "        Dim f = Function(x) x > 1",
            "        If Not o < 1 Then Console.WriteLine(-o & "" "" & b & "" "" & f(3))",
            "        Console.WriteLine(z & "" "" & o * 6 - z / 2 & "" "" & 7 \ (o + 1) & "" "" & 7 Mod (o + 1) & "" "" & (o + 1) ^ ""3"")"), VisualStudioVersionEnum.VS2017)

        ' The additions are worked left to right: o + o is nested inside the addition of 2, each
        ' through AddObject.
        Assert.Contains("Operators.AddObject(Microsoft.VisualBasic.CompilerServices.Operators.AddObject(o, o), 2)", csharp)
        ' Traced with o = 1: z = 1+1+2 = 4, b is False and f(3) is True. The second line gives 4,
        ' 1*6 - 4/2 = 4, 7\2 = 3, 7 Mod 2 = 1 and 2^"3" = 8.
        Assert.Equal("-1 False True" & vbLf & "4 4 3 1 8" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub UntypedLambdaParameterIsAnObjectAndTheLambdaIsCalled()
        Dim csharp As String = ConvertText(MainModule(
            "        Dim l = Function(v) v * 2",
            "        Dim n = l(3)",
            "        Console.WriteLine(n)"), VisualStudioVersionEnum.VS2017)

        ' An untyped parameter becomes object, so the lambda is a Func<object, object> and its
        ' result n is object.
        Assert.Contains("System.Func<object, object> l = (v) =>", csharp)
        Assert.Contains("object n = l(3);", csharp)
        Assert.Equal("6" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub UntypedParameterIsAnObjectInTheBodyOfAMultiLineLambda()
        Dim csharp As String = ConvertText(MainModule(
            "        Dim h = Function(x)",
            "                    Return x * 2",
            "                End Function",
            "        Console.WriteLine(h(3))"), VisualStudioVersionEnum.VS2017)

        ' In a multi-line body the untyped x is object, so x * 2 goes through MultiplyObject.
        Assert.Contains("return Microsoft.VisualBasic.CompilerServices.Operators.MultiplyObject(x, 2);", csharp)
        Assert.Equal("6" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub ForEachIntoAVariableDeclaredBeforeConvertsAnItemOfAnArrayList()
        Dim csharp As String = ConvertText(MainModule(
            "        Dim items As New ArrayList",
            "        items.Add(""a"")",
            "        Dim line As String",
            "        For Each line In items",
            "            Console.WriteLine(line.ToUpper())",
            "        Next"), VisualStudioVersionEnum.VS2017)

        ' The ArrayList yields object items, so each one has to become the String line declared
        ' before the loop for ToUpper to compile and print "A".
        Assert.Equal("A" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub NamespaceInsideAnImportedOneIsWrittenInFull()
        Dim csharp As String = ConvertText(MainModule(
            "        Console.WriteLine(IO.Path.GetFileName(""/a/b.txt""))"), VisualStudioVersionEnum.VS2017)

        ' VB resolves IO through the imported System namespace. The C# compiles only when the
        ' namespace is written out in full.
        Assert.Equal("b.txt" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub EveryPartOfAClassIsPartial()
        ' The first declaration lacks Partial, yet C# needs partial on every part of a class
        ' declared twice. The 2 printed comes from the second part's Y.
        Dim csharp As String = ConvertText(String.Join(vbCrLf, {
            "Public Class F",
            "    Public Shared Sub Main()",
            "        Console.WriteLine(Y)",
            "    End Sub",
            "End Class",
            "Partial Public Class F",
            "    Public Shared Y As Integer = 2",
            "End Class"}), VisualStudioVersionEnum.VS2017)

        Assert.Equal("2" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub MembersOfACatchVariableAreFollowed()
        Dim csharp As String = ConvertText(MainModule(
            "        Try",
            "            Throw New ArgumentException(""bad "")",
            "        Catch ex As ArgumentException",
            "            Console.WriteLine(ex.Message.Trim.ToUpper)",
            "        End Try"), VisualStudioVersionEnum.VS2017)

        ' The members of the catch variable are chained: "bad " is trimmed and upper-cased to
        ' "BAD".
        Assert.Equal("BAD" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub MembersAfterAnIndexedPropertyAreFollowed()
        Dim csharp As String = ConvertText(MainModule(
            "        Dim dt As New System.Data.DataTable",
            "        dt.Columns.Add("" a "")",
            "        Console.WriteLine(dt.Columns(0).ColumnName.Trim & dt.Columns.Item(0).ColumnName.Trim.Length)"), VisualStudioVersionEnum.VS2017)

        ' Columns(0) uses the default indexed property and Columns.Item(0) names it. Both lead to
        ' " a ", which trims to "a" of length 1, printing "a1".
        Assert.Equal("a1" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub AnOmittedArgumentIsTheParametersDefault()
        ' Split with an omitted delimiter uses its default space: with limit 2 it gives {"a", "b
        ' c"}. Pad with n omitted uses 3, so StrDup gives "xxx".
        Dim csharp As String = ConvertText(MainModule(
            "        Console.WriteLine(Split(""a b c"", , 2)(1) & Pad(, ""x""))",
            "    End Sub",
            "    Function Pad(Optional ByVal n As Integer = 3, Optional ByVal s As String = ""-"") As String",
            "        Return StrDup(n, s)").Replace("End Sub" & vbCrLf & "End Module", "End Function" & vbCrLf & "End Module"), VisualStudioVersionEnum.VS2017)

        ' The Replace swaps only the final End Sub, the one before End Module, so Pad is closed as
        ' a Function.
        Assert.Equal("b cxxx" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub AWithMemberInADeclarationIsOfTheWithObject()
        Dim csharp As String = ConvertText(MainModule(
            "        With New IO.StringReader(""abc"")",
            "            Dim s$ = .ReadToEnd",
            "            Console.WriteLine(s)",
            "        End With"), VisualStudioVersionEnum.VS2017)

        ' The $ suffix types s as String. .ReadToEnd in the declaration must be called on the
        ' StringReader of the With block.
        Assert.Equal("abc" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub ABracketedNameIsNotTheKeyword()
        ' The enum is appended after the module, and its member [MyClass] is an escaped
        ' identifier, not the keyword.
        Dim csharp As String = ConvertText(MainModule("        Console.WriteLine(E.[MyClass].ToString())") & vbCrLf &
            "Enum E" & vbCrLf & "    [MyClass] = 1" & vbCrLf & "End Enum", VisualStudioVersionEnum.VS2017)

        ' The enum member's ToString prints its name.
        Assert.Equal("MyClass" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub AnIndexedVBConstantIsItsChar()
        ' vbTab(0) takes the first character of the constant, so Split gets a Char separator and
        ' "a" & tab & "b" gives "b" at index 1.
        Dim csharp As String = ConvertText(MainModule(
            "        Dim s As String = ""a"" & vbTab & ""b""",
            "        Console.WriteLine(s.Split(vbTab(0))(1))"), VisualStudioVersionEnum.VS2017)

        Assert.Equal("b" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub ABaseClassIsMadeAsVisibleAsTheProtectedClassDerivedFromIt()
        ' Hidden is private while FromHidden is protected and derives from it. C# requires a base
        ' class at least as visible as the class derived from it.
        Dim csharp As String = ConvertText(MainModule(
            "        Console.WriteLine(New Outer().Bases())") & vbCrLf & String.Join(vbCrLf, {
            "Public Class Outer",
            "    Private Class Hidden",
            "    End Class",
            "    Protected Class FromHidden",
            "        Inherits Hidden",
            "    End Class",
            "    Protected Class FromBase",
            "        Inherits Base",
            "    End Class",
            "    Public Function Bases() As String",
            "        Return GetType(FromHidden).BaseType.Name & "" "" & GetType(FromBase).BaseType.Name",
            "    End Function",
            "End Class",
            "Public Class Base",
            "End Class"}), VisualStudioVersionEnum.VS2017)

        ' Base, already public, is expected to stay public.
        Assert.Contains("public class Base", csharp)
        ' Each derived class keeps its own base, printing "Hidden Base".
        Assert.Equal("Hidden Base" & vbLf, CompileAndRun(csharp))
    End Sub

    <Fact>
    Public Sub AProjectImportGivenTwiceInOtherCasingIsWrittenOnce()
        ' The module text is split back into lines for the script project.
        Dim script As New VBScriptProject(Split(MainModule("        Console.WriteLine(New XmlDocument().GetType().Name)"), vbCrLf))
        ' "System.Xml" and "System.XML" differ only in casing and are both added as project
        ' imports.
        For Each name As String In {"System", "System.Xml", "System.XML"}
            script.ImportDefinitions.Add(name, name)
        Next
        script.DoConversion()

        ' The program must compile with XmlDocument found through the imports and print its type
        ' name.
        Assert.Equal("XmlDocument" & vbLf, CompileAndRun(script.ConvertedText()))
    End Sub

    <Fact>
    Public Sub AnOmittedLongArgumentOfALibraryMayLieOutsideTheIntegerRange()
        ' The default 5000000000 lies outside the Int32 range, so the omitted argument must be
        ' written as a long. 5000000000 + 3 prints 5000000003.
        Assert.Equal("5000000003" & vbLf, ConvertAndRunWithLibrary("Sizes",
            "namespace Sizes { public static class Calc { public static long Sum(long a = 5000000000L, long b = 1) { return a + b; } } }",
            "        Console.WriteLine(Sizes.Calc.Sum(, 3))"))
    End Sub

    <Fact>
    Public Sub AnOmittedBooleanOrNumericTextArgumentOfALibraryKeepsItsType()
        ' With b and s omitted, the defaults true and "12" keep their bool and string types beside
        ' c = 5, printing "1 True 12 5".
        Assert.Equal("1 True 12 5" & vbLf, ConvertAndRunWithLibrary("Opts",
            "namespace Opts { public static class Calc { public static string Show(int a, bool b = true, string s = ""12"", int c = 0) { return a + "" "" + b + "" "" + s + "" "" + c; } } }",
            "        Console.WriteLine(Opts.Calc.Show(1, , , 5))"))
    End Sub

    ''' <summary>
    ''' Builds a library from C# text, converts a Main holding the given line with the library referenced, and runs it.
    ''' </summary>
    Private Shared Function ConvertAndRunWithLibrary(ByVal name As String, ByVal librarySource As String, ByVal mainLine As String) As String
        ' Each library is placed in a new folder, so every test gets its own DLL path.
        Dim library As String = Path.Combine(NewFolder(), name & ".dll")
        Using provider As New Microsoft.CSharp.CSharpCodeProvider()
            Dim built As CompilerResults = provider.CompileAssemblyFromSource(New CompilerParameters({"System.dll"}) With {.OutputAssembly = library}, librarySource)
            ' The library must build with no errors and no warnings, since Errors.Count counts
            ' both.
            Assert.Equal(0, built.Errors.Count)
        End Using
        Dim script As New VBScriptProject(Split(MainModule(mainLine), vbCrLf))
        ' The library is registered on the script with its file, so the conversion can read the
        ' parameter defaults that the omitted arguments need.
        script.References.Add(New AssemblyReference With {.Name = name, .AssemblyName = name, .FileName = library, .Project = script})
        script.DoConversion()
        ' Passing the library makes the program reference it and be written beside it.
        Return CompileAndRun(script.ConvertedText(), library)
    End Function

    <Fact>
    Public Sub AnEventImplementingALibraryEventHasItsHandlerType()
        ' The three forms name the interface event by full name, by imported name and with an
        ' explicit handler type. Each is expected to give the event the
        ' PropertyChangedEventHandler type.
        For Each declaration As String In {"Changed(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged",
                                           "Changed(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged",
                                           "PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged"}
            ' Imports System.ComponentModel is placed before the module so the short type names
            ' resolve.
            Dim csharp As String = ConvertText("Imports System.ComponentModel" & vbCrLf & MainModule(
                "        Console.WriteLine(GetType(Person).GetEvents()(0).EventHandlerType.Name)") & vbCrLf & String.Join(vbCrLf, {
                "Public Class Person",
                "    Implements INotifyPropertyChanged",
                "    Public Event " & declaration,
                "End Class"}), VisualStudioVersionEnum.VS2017)

            ' Person declares one event, so GetEvents()(0) is that event, and its handler type
            ' name is checked.
            Assert.Equal("PropertyChangedEventHandler" & vbLf, CompileAndRun(csharp))
        Next
    End Sub

End Class
