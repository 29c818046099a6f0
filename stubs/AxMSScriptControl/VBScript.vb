' Stand-in for the VBScript engine behind the MS Script Control: a small interpreter for the subset the
' program's formulas use. Statements: name = expr, If/ElseIf/Else/End If (block and one-line),
' Select Case, Dim, ' and Rem comments, ":" separators, " _" continuations. Expressions: numbers,
' "strings", #dates#, True/False/Null/Empty, vbCr/vbLf/vbCrLf/vbTab, [bracketed] and plain names
' (case-insensitive), ^ - * / \ Mod + - & comparisons Not And Or Xor, and a few built-in functions.
' Values are Variants: Nothing (Empty), DBNull (Null), Double, String, Date, Boolean.
Imports System.Globalization
Imports System.Text

Namespace MSScriptControl
    ''' <summary>A script error at a line of the code (0 = not known yet, filled by the statement).</summary>
    Friend Class ScriptException
        Inherits Exception
        Public ReadOnly Line As Integer
        Public Sub New(ByVal Line As Integer, ByVal Message As String)
            MyBase.New(Message)
            Me.Line = Line
        End Sub
    End Class

    Friend Class Token
        Public Kind As Char ' n number, s string, d date, i word, b [name], o operator, l new line, e end
        Public Text As String
        Public Value As Object
        Public Line As Integer
    End Class

    Friend Class VBScriptEngine
        Private ReadOnly Vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private Toks As List(Of Token)
        Private P As Integer
        Private Shared ReadOnly Reserved As New HashSet(Of String)(Split("if then else elseif end and or not xor mod true false null empty nothing dim select case is rem"), StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly NoArgFunctions As New HashSet(Of String)(Split("now date time"), StringComparer.OrdinalIgnoreCase)
        ' Binary operator levels, lowest first; "Not" and unary "-" are prefix levels.
        Private Shared ReadOnly Levels()() As String = Array.ConvertAll(Split("Xor|Or|And|Not|= <> < > <= >=|&|+ -|Mod|\|* /|-|^", "|"), Function(L) Split(L, " "))
        Private Const NotLevel As Integer = 3, NegLevel As Integer = 10

        Public Sub Execute(ByVal Code As String)
            Toks = Tokenize(If(Code, "")) : P = 0
            Dim Body As List(Of Action) = ParseBlock()
            If Cur.Kind <> "e"c Then Throw New ScriptException(Cur.Line, "语法错误")
            RunAll(Body)
        End Sub

        Public Function Evaluate(ByVal Expression As String) As Object
            Toks = Tokenize(If(Expression, "")) : P = 0
            Dim E As Func(Of Object) = ParseExpr()
            SkipSeps()
            If Cur.Kind <> "e"c Then Throw New ScriptException(Cur.Line, "语句未结束")
            Return AtLine(1, E)()
        End Function

        Private Shared Sub RunAll(ByVal Body As List(Of Action))
            For Each S As Action In Body
                S()
            Next
        End Sub

        ' ---- tokens ----
        Private Shared Function Tokenize(ByVal Code As String) As List(Of Token)
            Dim T As New List(Of Token), i As Integer = 0, Line As Integer = 1, n As Integer = Code.Length
            Dim Add = Sub(Kind As Char, Text As String, Value As Object) T.Add(New Token With {.Kind = Kind, .Text = Text, .Value = Value, .Line = Line})
            Dim EndOfLine = Function(From As Integer) As Integer
                                Dim k As Integer = From
                                Do While k < n AndAlso Code(k) <> vbCr AndAlso Code(k) <> vbLf : k += 1 : Loop
                                Return k
                            End Function
            Do While i < n
                Dim c As Char = Code(i), St As Integer = i
                If c = " "c OrElse c = vbTab OrElse c = ChrW(&H3000) Then
                    i += 1
                ElseIf c = vbCr OrElse c = vbLf Then
                    Add("l"c, vbLf, Nothing)
                    If c = vbCr AndAlso i + 1 < n AndAlso Code(i + 1) = vbLf Then i += 1
                    i += 1 : Line += 1
                ElseIf c = "'"c Then
                    i = EndOfLine(i)
                ElseIf c = "_"c AndAlso Code.Substring(i + 1, EndOfLine(i) - i - 1).Trim() = "" Then
                    i = EndOfLine(i) ' a continuation joins the next line
                    If i < n AndAlso Code(i) = vbCr AndAlso i + 1 < n AndAlso Code(i + 1) = vbLf Then i += 1
                    i += 1 : Line += 1
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(Code(i + 1))) Then
                    Do While i < n AndAlso (Char.IsDigit(Code(i)) OrElse Code(i) = "."c) : i += 1 : Loop
                    If i < n AndAlso (Code(i) = "E"c OrElse Code(i) = "e"c) Then
                        i += 1
                        If i < n AndAlso (Code(i) = "+"c OrElse Code(i) = "-"c) Then i += 1
                        Do While i < n AndAlso Char.IsDigit(Code(i)) : i += 1 : Loop
                    End If
                    Dim D As Double
                    If Not Double.TryParse(Code.Substring(St, i - St), NumberStyles.Float, CultureInfo.InvariantCulture, D) Then Throw New ScriptException(Line, "语法错误")
                    ' Every numeric literal becomes a Double here, whereas VBScript gives
                    ' whole-number literals the Integer or Long subtype.
                    Add("n"c, Code.Substring(St, i - St), D)
                ElseIf c = """"c Then
                    Dim Sb As New StringBuilder : i += 1
                    Do
                        If i >= n OrElse Code(i) = vbCr OrElse Code(i) = vbLf Then Throw New ScriptException(Line, "未结束的字符串常量")
                        If Code(i) = """"c Then
                            If i + 1 < n AndAlso Code(i + 1) = """"c Then Sb.Append(""""c) : i += 2 Else i += 1 : Exit Do
                        Else
                            Sb.Append(Code(i)) : i += 1
                        End If
                    Loop
                    Add("s"c, Sb.ToString, Sb.ToString)
                ElseIf c = "#"c OrElse c = "["c Then
                    Dim Close As Integer = Code.IndexOf(If(c = "#"c, "#"c, "]"c), i + 1)
                    If Close < 0 OrElse Close > EndOfLine(i) Then Throw New ScriptException(Line, If(c = "#"c, "语法错误", "缺少 ']'"))
                    Dim S As String = Code.Substring(i + 1, Close - i - 1)
                    i = Close + 1
                    If c = "["c Then
                        Add("b"c, S, Nothing)
                    Else
                        Dim D As DateTime
                        If Not DateTime.TryParse(S, CultureInfo.CurrentCulture, DateTimeStyles.None, D) AndAlso Not DateTime.TryParse(S, CultureInfo.InvariantCulture, DateTimeStyles.None, D) Then Throw New ScriptException(Line, "语法错误")
                        Add("d"c, S, D)
                    End If
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Do While i < n AndAlso (Char.IsLetterOrDigit(Code(i)) OrElse Code(i) = "_"c) : i += 1 : Loop
                    Dim W As String = Code.Substring(St, i - St)
                    If String.Equals(W, "Rem", StringComparison.OrdinalIgnoreCase) Then i = EndOfLine(i) Else Add("i"c, W, Nothing)
                ElseIf i + 1 < n AndAlso (Code.Substring(i, 2) = "<=" OrElse Code.Substring(i, 2) = ">=" OrElse Code.Substring(i, 2) = "<>") Then
                    Add("o"c, Code.Substring(i, 2), Nothing) : i += 2
                ElseIf "+-*/\^&(),=<>:".IndexOf(c) >= 0 Then
                    Add("o"c, c.ToString, Nothing) : i += 1
                Else
                    Throw New ScriptException(Line, "无效字符")
                End If
            Loop
            Add("e"c, "", Nothing)
            Return T
        End Function

        ' ---- statements ----
        Private ReadOnly Property Cur As Token
            Get
                Return Toks(P)
            End Get
        End Property

        Private Function Is_(ByVal W As String) As Boolean
            If Char.IsLetter(W(0)) Then Return Cur.Kind = "i"c AndAlso String.Equals(Cur.Text, W, StringComparison.OrdinalIgnoreCase)
            Return Cur.Kind = "o"c AndAlso Cur.Text = W
        End Function

        Private Sub Expect(ByVal W As String)
            If Not Is_(W) Then Throw New ScriptException(Cur.Line, "缺少 '" & W & "'")
            P += 1
        End Sub

        Private Function AtSep() As Boolean
            Return Cur.Kind = "l"c OrElse Is_(":")
        End Function

        Private Sub SkipSeps()
            Do While AtSep() : P += 1 : Loop
        End Sub

        ''' <summary>Statements up to the end or a word that closes a block (End, Else, ElseIf, Case).</summary>
        Private Function ParseBlock() As List(Of Action)
            Dim L As New List(Of Action)
            Do
                SkipSeps()
                If Cur.Kind = "e"c OrElse Is_("End") OrElse Is_("Else") OrElse Is_("ElseIf") OrElse Is_("Case") Then Return L
                L.Add(ParseStatement())
                If Not AtSep() AndAlso Cur.Kind <> "e"c Then Throw New ScriptException(Cur.Line, "语句未结束")
            Loop
        End Function

        ''' <summary>The statements of a one-line If part, up to the line end or Else.</summary>
        Private Function ParseLine() As List(Of Action)
            Dim L As New List(Of Action)
            Do
                L.Add(ParseStatement())
                If Is_(":") Then P += 1 Else Exit Do
            Loop
            If Cur.Kind <> "l"c AndAlso Cur.Kind <> "e"c AndAlso Not Is_("Else") Then Throw New ScriptException(Cur.Line, "语句未结束")
            Return L
        End Function

        Private Function ParseStatement() As Action
            Dim Line As Integer = Cur.Line, Body As Action
            If Is_("If") Then
                P += 1 : Body = ParseIf()
            ElseIf Is_("Select") Then
                P += 1 : Body = ParseSelect()
            ElseIf Is_("Dim") Then
                P += 1
                Dim Names As New List(Of String)
                Do
                    If Not (Cur.Kind = "b"c OrElse Cur.Kind = "i"c AndAlso Not Reserved.Contains(Cur.Text)) Then Throw New ScriptException(Cur.Line, "缺少标识符")
                    Names.Add(Cur.Text) : P += 1
                    If Is_(",") Then P += 1 Else Exit Do
                Loop
                Body = Sub()
                           For Each N As String In Names
                               ' A name that is already held keeps its value and raises no error.
                               ' VBScript instead rejects a second Dim of the same name in one
                               ' scope as a redefinition.
                               If Not Vars.ContainsKey(N) Then Vars(N) = Nothing
                           Next
                       End Sub
            ElseIf Cur.Kind = "b"c OrElse Cur.Kind = "i"c AndAlso Not Reserved.Contains(Cur.Text) Then
                Dim Name As String = Cur.Text
                P += 1 : Expect("=")
                Dim E As Func(Of Object) = ParseExpr()
                Body = Sub() Vars(Name) = E()
            Else
                ' Any other statement stops here with a syntax error, including For, Do and While
                ' loops, Sub and Function definitions, Set, Call and bare procedure calls such as
                ' MsgBox. VBScript accepts all of these.
                Throw New ScriptException(Line, "语法错误")
            End If
            Dim Guarded As Func(Of Object) = AtLine(Line, Function()
                                                              Body()
                                                              Return Nothing
                                                          End Function)
            Return Sub() Guarded.Invoke()
        End Function

        Private Function ParseIf() As Action
            Dim Conds As New List(Of Func(Of Object)) From {ParseExpr()}
            Expect("Then")
            If Cur.Kind = "l"c OrElse Cur.Kind = "e"c Then
                Dim Bodies As New List(Of List(Of Action)) From {ParseBlock()}
                Do While Is_("ElseIf")
                    Dim Line As Integer = Cur.Line
                    P += 1 : Conds.Add(AtLine(Line, ParseExpr())) : Expect("Then")
                    Bodies.Add(ParseBlock())
                Loop
                If Is_("Else") Then P += 1 : Conds.Add(Function() True) : Bodies.Add(ParseBlock())
                Expect("End") : Expect("If")
                Return Sub()
                           For k As Integer = 0 To Conds.Count - 1
                               If ToBool(Conds(k)()) Then RunAll(Bodies(k)) : Return
                           Next
                       End Sub
            End If
            Dim ThenPart As List(Of Action) = ParseLine(), ElsePart As New List(Of Action)
            If Is_("Else") Then P += 1 : ElsePart = ParseLine()
            Return Sub() RunAll(If(ToBool(Conds(0)()), ThenPart, ElsePart))
        End Function

        Private Function ParseSelect() As Action
            Expect("Case")
            Dim Subject As Func(Of Object) = ParseExpr()
            Dim Tests As New List(Of List(Of Func(Of Object))), Bodies As New List(Of List(Of Action))
            SkipSeps()
            Do While Is_("Case")
                P += 1
                Dim L As New List(Of Func(Of Object))
                If Is_("Else") Then
                    P += 1 : L = Nothing
                Else
                    Do
                        L.Add(ParseExpr())
                        If Is_(",") Then P += 1 Else Exit Do
                    Loop
                End If
                Tests.Add(L) : Bodies.Add(ParseBlock())
            Loop
            Expect("End") : Expect("Select")
            Return Sub()
                       Dim V As Object = Subject()
                       For k As Integer = 0 To Tests.Count - 1
                           If Tests(k) Is Nothing OrElse Tests(k).Any(Function(T) ToBool(Compare("=", V, T()))) Then RunAll(Bodies(k)) : Return
                       Next
                   End Sub
        End Function

        ''' <summary>Gives errors without a line the statement's line, and plain .NET errors VBScript's words.</summary>
        Private Shared Function AtLine(ByVal Line As Integer, ByVal F As Func(Of Object)) As Func(Of Object)
            Return Function()
                       Try
                           Return F()
                       Catch ex As ScriptException When ex.Line <> 0
                           Throw
                       Catch ex As ScriptException
                           Throw New ScriptException(Line, ex.Message)
                       Catch ex As DivideByZeroException
                           Throw New ScriptException(Line, "被零除")
                       Catch ex As OverflowException
                           Throw New ScriptException(Line, "溢出")
                       Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is IndexOutOfRangeException
                           Throw New ScriptException(Line, "无效的过程调用或参数")
                       Catch ex As Exception
                           Throw New ScriptException(Line, "类型不匹配")
                       End Try
                   End Function
        End Function

        ' ---- expressions ----
        Private Function ParseExpr() As Func(Of Object)
            Return ParseLevel(0)
        End Function

        Private Function ParseLevel(ByVal k As Integer) As Func(Of Object)
            If k = Levels.Length Then Return ParsePrimary()
            If k = NotLevel OrElse k = NegLevel Then
                If Not Is_(Levels(k)(0)) Then Return ParseLevel(k + 1)
                P += 1
                Return MakeUnary(Levels(k)(0), ParseLevel(k))
            End If
            Dim L As Func(Of Object) = ParseLevel(k + 1)
            Do
                Dim Op As String = Levels(k).FirstOrDefault(Function(W) Is_(W))
                If Op Is Nothing Then Return L
                P += 1
                L = MakeBinary(Op, L, ParseLevel(k + 1))
            Loop
        End Function

        Private Shared Function MakeUnary(ByVal Op As String, ByVal A As Func(Of Object)) As Func(Of Object)
            Return Function() Unary(Op, A())
        End Function

        Private Shared Function MakeBinary(ByVal Op As String, ByVal A As Func(Of Object), ByVal B As Func(Of Object)) As Func(Of Object)
            Return Function() Binary(Op, A(), B())
        End Function

        Private Function ParsePrimary() As Func(Of Object)
            Dim T As Token = Cur
            P += 1
            Select Case T.Kind
                Case "n"c, "s"c, "d"c
                    Dim V As Object = T.Value
                    Return Function() V
                Case "b"c
                    Return Function() Lookup(T.Text)
                Case "o"c
                    If T.Text = "(" Then
                        Dim E As Func(Of Object) = ParseExpr()
                        Expect(")")
                        Return E
                    End If
                    If T.Text = "-" OrElse T.Text = "+" Then Return MakeUnary(T.Text, ParseLevel(NegLevel))
                Case "i"c
                    Dim C As Object = Nothing
                    Select Case T.Text.ToLowerInvariant
                        Case "not" : Return MakeUnary("Not", ParseLevel(NotLevel))
                        Case "true" : C = True
                        Case "false" : C = False
                        Case "null" : C = DBNull.Value
                        Case "empty", "nothing" : Return Function() Nothing
                        Case "vbcr" : C = vbCr
                        Case "vblf" : C = vbLf
                        Case "vbcrlf", "vbnewline" : C = vbCrLf
                        Case "vbtab" : C = vbTab
                    End Select
                    If C IsNot Nothing Then Return Function() C
                    If Reserved.Contains(T.Text) Then Exit Select
                    If Is_("(") Then
                        P += 1
                        Dim Args As New List(Of Func(Of Object))
                        If Not Is_(")") Then
                            Do
                                Args.Add(ParseExpr())
                                If Is_(",") Then P += 1 Else Exit Do
                            Loop
                        End If
                        Expect(")")
                        Return Function() CallFunction(T.Text, Args.Select(Function(A) A()).ToArray)
                    End If
                    If NoArgFunctions.Contains(T.Text) Then Return Function() CallFunction(T.Text, New Object() {})
                    Return Function() Lookup(T.Text)
            End Select
            Throw New ScriptException(T.Line, If(T.Kind = "e"c OrElse T.Kind = "l"c, "缺少表达式", "语法错误"))
        End Function

        Private Function Lookup(ByVal Name As String) As Object
            Dim V As Object = Nothing
            Vars.TryGetValue(Name, V)
            Return V
        End Function

        ' ---- values ----
        Private Shared Function TryNum(ByVal V As Object, ByRef D As Double) As Boolean
            If V Is Nothing Then
                D = 0
            ElseIf TypeOf V Is Boolean Then
                D = If(CBool(V), -1, 0)
            ElseIf TypeOf V Is DateTime Then
                D = CDate(V).ToOADate
            ElseIf TypeOf V Is String Then
                Return Double.TryParse(CStr(V), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, D) OrElse
                       Double.TryParse(CStr(V), NumberStyles.Float, CultureInfo.InvariantCulture, D)
            ElseIf IsDBNull(V) OrElse Not TypeOf V Is IConvertible Then
                Return False
            Else
                D = Convert.ToDouble(V)
            End If
            Return True
        End Function

        Private Shared Function Num(ByVal V As Object) As Double
            Dim D As Double
            If Not TryNum(V, D) Then Throw New InvalidCastException()
            Return D
        End Function

        Private Shared Function Str(ByVal V As Object) As String
            If V Is Nothing OrElse IsDBNull(V) Then Return ""
            If TypeOf V Is Boolean Then Return If(CBool(V), "True", "False")
            Return CStr(V)
        End Function

        Private Shared Function ToBool(ByVal V As Object) As Boolean
            If V Is Nothing OrElse IsDBNull(V) Then Return False
            If TypeOf V Is Boolean Then Return CBool(V)
            If TypeOf V Is String AndAlso (String.Equals(V, "True", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(V, "False", StringComparison.OrdinalIgnoreCase)) Then Return String.Equals(V, "True", StringComparison.OrdinalIgnoreCase)
            Return Num(V) <> 0
        End Function

        Private Shared Function ToDate(ByVal V As Object) As DateTime
            If TypeOf V Is DateTime Then Return CDate(V)
            If TypeOf V Is String Then Return CDate(V)
            Return DateTime.FromOADate(Num(V))
        End Function

        Private Shared Function Unary(ByVal Op As String, ByVal A As Object) As Object
            If IsDBNull(A) Then Return A
            If Op = "+" Then Return A
            If Op = "-" Then Return -Num(A)
            If TypeOf A Is Boolean Then Return Not CBool(A)
            Return CDbl(Not CLng(Num(A)))
        End Function

        Private Shared Function Binary(ByVal Op As String, ByVal A As Object, ByVal B As Object) As Object
            Select Case Op
                Case "&"
                    If IsDBNull(A) AndAlso IsDBNull(B) Then Return DBNull.Value
                    Return Str(A) & Str(B)
                Case "=", "<>", "<", ">", "<=", ">="
                    Return Compare(Op, A, B)
            End Select
            ' Null with any other operand gives Null here, including under And, Or and Xor.
            ' VBScript uses three-valued logic there instead: False And Null is False, and True Or
            ' Null is True.
            If IsDBNull(A) OrElse IsDBNull(B) Then Return DBNull.Value
            If Op = "And" OrElse Op = "Or" OrElse Op = "Xor" Then
                If TypeOf A Is Boolean AndAlso TypeOf B Is Boolean Then
                    Return If(Op = "And", CBool(A) And CBool(B), If(Op = "Or", CBool(A) Or CBool(B), CBool(A) Xor CBool(B)))
                End If
                Dim X As Long = CLng(Num(A)), Y As Long = CLng(Num(B))
                Return CDbl(If(Op = "And", X And Y, If(Op = "Or", X Or Y, X Xor Y)))
            End If
            If Op = "+" Then
                ' Two strings (or a string and Empty) join; a string with a number adds when it reads as one.
                Dim Dx, Dy As Double
                If (TypeOf A Is String OrElse A Is Nothing) AndAlso (TypeOf B Is String OrElse B Is Nothing) AndAlso Not (A Is Nothing AndAlso B Is Nothing) Then Return Str(A) & Str(B)
                If (TypeOf A Is String OrElse TypeOf B Is String) AndAlso Not (TryNum(A, Dx) AndAlso TryNum(B, Dy)) Then Return Str(A) & Str(B)
            End If
            Dim L As Double = Num(A), R As Double = Num(B), Result As Double
            Select Case Op
                Case "+" : Result = L + R
                Case "-" : Result = L - R
                Case "*" : Result = L * R
                Case "^" : Result = Math.Pow(L, R)
                Case "/"
                    If R = 0 Then Throw New DivideByZeroException()
                    Result = L / R
                Case Else ' \ and Mod work on the operands rounded to whole numbers
                    L = Math.Round(L) : R = Math.Round(R)
                    If R = 0 Then Throw New DivideByZeroException()
                    Result = If(Op = "\", Math.Truncate(L / R), L Mod R)
            End Select
            Dim DateA As Boolean = TypeOf A Is DateTime, DateB As Boolean = TypeOf B Is DateTime
            If (Op = "+" AndAlso DateA <> DateB) OrElse (Op = "-" AndAlso DateA AndAlso Not DateB) Then Return DateTime.FromOADate(Result)
            Return Result
        End Function

        Private Shared Function Compare(ByVal Op As String, ByVal A As Object, ByVal B As Object) As Object
            If IsDBNull(A) OrElse IsDBNull(B) Then Return DBNull.Value
            If TypeOf A Is DateTime AndAlso TypeOf B Is String AndAlso IsDate(B) Then B = CDate(B)
            If TypeOf B Is DateTime AndAlso TypeOf A Is String AndAlso IsDate(A) Then A = CDate(A)
            Dim C As Integer, X, Y As Double
            If TypeOf A Is String AndAlso TypeOf B Is String Then
                C = String.CompareOrdinal(CStr(A), CStr(B))
            ElseIf TryNum(A, X) AndAlso TryNum(B, Y) Then
                C = X.CompareTo(Y)
            Else
                C = String.CompareOrdinal(Str(A), Str(B))
            End If
            Select Case Op
                Case "=" : Return C = 0
                Case "<>" : Return C <> 0
                Case "<" : Return C < 0
                Case ">" : Return C > 0
                Case "<=" : Return C <= 0
                Case Else : Return C >= 0
            End Select
        End Function

        Private Shared Function CallFunction(ByVal Name As String, ByVal A() As Object) As Object
            Dim F As String = Name.ToLowerInvariant
            ' A Null first argument returns Null for every function whose name does not start with
            ' "is". This includes CStr, CDbl, CInt, CLng, CDate and CBool, where VBScript raises
            ' an "Invalid use of Null" error instead.
            If A.Length > 0 AndAlso IsDBNull(A(0)) AndAlso Not F.StartsWith("is") Then Return DBNull.Value
            Select Case F
                Case "int" : Return Math.Floor(Num(A(0)))
                Case "fix" : Return Math.Truncate(Num(A(0)))
                Case "abs" : Return Math.Abs(Num(A(0)))
                Case "sgn" : Return CDbl(Math.Sign(Num(A(0))))
                Case "sqr" : Return Math.Sqrt(Num(A(0)))
                Case "round" : Return Math.Round(Num(A(0)), If(A.Length > 1, CInt(Num(A(1))), 0))
                ' The result stays a Double and is never range-checked. VBScript returns an
                ' Integer or Long and raises Overflow when the value falls outside that type, for
                ' example CInt(40000).
                Case "cint", "clng" : Return Math.Round(Num(A(0)))
                Case "cdbl" : Return Num(A(0))
                Case "cstr" : Return Str(A(0))
                Case "cdate" : Return ToDate(A(0))
                Case "cbool" : Return ToBool(A(0))
                Case "len" : Return CDbl(Str(A(0)).Length)
                Case "left" : Return Strings.Left(Str(A(0)), CInt(Num(A(1))))
                Case "right" : Return Strings.Right(Str(A(0)), CInt(Num(A(1))))
                Case "mid" : Return If(A.Length > 2, Mid(Str(A(0)), CInt(Num(A(1))), CInt(Num(A(2)))), Mid(Str(A(0)), CInt(Num(A(1)))))
                Case "trim" : Return Trim(Str(A(0)))
                Case "ltrim" : Return LTrim(Str(A(0)))
                Case "rtrim" : Return RTrim(Str(A(0)))
                Case "ucase" : Return UCase(Str(A(0)))
                Case "lcase" : Return LCase(Str(A(0)))
                Case "instr" : Return CDbl(If(A.Length > 2, InStr(CInt(Num(A(0))), Str(A(1)), Str(A(2))), InStr(Str(A(0)), Str(A(1)))))
                Case "replace" : Return Replace(Str(A(0)), Str(A(1)), Str(A(2)))
                Case "year" : Return CDbl(ToDate(A(0)).Year)
                Case "month" : Return CDbl(ToDate(A(0)).Month)
                Case "day" : Return CDbl(ToDate(A(0)).Day)
                Case "weekday" : Return CDbl(Weekday(ToDate(A(0))))
                Case "datediff" : Return CDbl(DateDiff(Str(A(0)), ToDate(A(1)), ToDate(A(2))))
                Case "dateadd" : Return DateAdd(Str(A(0)), Num(A(1)), ToDate(A(2)))
                Case "dateserial" : Return DateSerial(CInt(Num(A(0))), CInt(Num(A(1))), CInt(Num(A(2))))
                Case "now" : Return DateTime.Now
                Case "date" : Return DateTime.Today
                Case "time" : Return DateTime.FromOADate(DateTime.Now.ToOADate Mod 1)
                Case "isnull" : Return IsDBNull(A(0))
                Case "isempty" : Return A(0) Is Nothing
                Case "isnumeric" : Return TryNum(A(0), 0) AndAlso Not IsDBNull(A(0)) AndAlso Not TypeOf A(0) Is DateTime
                Case "isdate" : Return TypeOf A(0) Is DateTime OrElse (TypeOf A(0) Is String AndAlso IsDate(A(0)))
            End Select
            ' Any built-in function that this list lacks fails here with the type-mismatch error,
            ' although VBScript provides it. Examples are FormatNumber, IIf-style helpers written
            ' as functions, Array, UBound and MsgBox.
            Throw New ScriptException(0, "类型不匹配: '" & Name & "'")
        End Function
    End Class
End Namespace
