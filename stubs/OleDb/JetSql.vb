' Part of the System.Data.OleDb stand-in (Jet 4.0 on SQLite): rewrites Jet SQL for SQLite, binds the "?"
' parameters, and turns stored values into the types Jet gives (Boolean, Int32, Double, DateTime, String, Byte()).
' Jet's date functions (Date, Now, Year, Month, Day, DateAdd, DateDiff) are given to SQLite as SqliteFunction classes.
' Types are decided from the declared column type. Dates are stored as 'yyyy-MM-dd HH:mm:ss' text, booleans as -1/0.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module JetSql
        Private ReadOnly ZhCN As New CultureInfo("zh-CN")
        Private Const DateFmt As String = "yyyy-MM-dd HH:mm:ss"

        Private Class Tok
            Public T As String   ' text
            Public K As Char     ' " " space, W word, Q quoted name, S string, N number, P "?", O other
            Public Kind As Char  ' kind of the column this value goes to (parameters and literals)
            Sub New(ByVal t As String, ByVal k As Char)
                Me.T = t : Me.K = k
            End Sub
        End Class

        ' ---- connection strings ----

        ''' <summary>The Data Source of a Jet connection string (keys in any case, values quoted or not) as a full path.</summary>
        Friend Function DataSourceOf(ByVal cs As String) As String
            For Each part As String In SplitCs(cs & "")
                Dim i As Integer = part.IndexOf("="c)
                If i > 0 AndAlso String.Equals(part.Substring(0, i).Trim, "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Dim v As String = part.Substring(i + 1).Trim
                    If v.Length >= 2 AndAlso (v(0) = "'"c OrElse v(0) = """"c) AndAlso v(v.Length - 1) = v(0) Then v = v.Substring(1, v.Length - 2)
                    If Path.DirectorySeparatorChar = "/"c Then v = v.Replace("\"c, "/"c)
                    Return If(v = "", "", Path.GetFullPath(v))
                End If
            Next
            Return ""
        End Function

        Private Function SplitCs(ByVal cs As String) As List(Of String)
            Dim r As New List(Of String), sb As New StringBuilder, q As Char = Nothing
            For Each c As Char In cs
                If q <> Nothing Then
                    If c = q Then q = Nothing
                    sb.Append(c)
                ElseIf (c = "'"c OrElse c = """"c) AndAlso sb.ToString.Contains("=") AndAlso sb.ToString.Substring(sb.ToString.IndexOf("="c) + 1).Trim = "" Then
                    q = c : sb.Append(c)
                ElseIf c = ";"c Then
                    r.Add(sb.ToString) : sb.Clear()
                Else
                    sb.Append(c)
                End If
            Next
            r.Add(sb.ToString)
            Return r
        End Function

        ' ---- schema ----

        ''' <summary>Table name -> (column name -> declared type), in column order; cached until DDL runs.</summary>
        Friend Function SchemaOf(ByVal con As OleDbConnection) As Dictionary(Of String, Dictionary(Of String, String))
            If con.Schema IsNot Nothing Then Return con.Schema
            Dim s As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
            Dim names As New List(Of String)
            Using c As SqliteCommand = con.Sq.CreateCommand()
                c.CommandText = "SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite\_%' ESCAPE '\' ORDER BY name"
                Using r As SqliteDataReader = c.ExecuteReader()
                    While r.Read() : names.Add(r.GetString(0)) : End While
                End Using
                For Each t As String In names
                    Dim cols As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    c.CommandText = "PRAGMA table_info(""" & t.Replace("""", """""") & """)"
                    Using r As SqliteDataReader = c.ExecuteReader()
                        While r.Read() : cols(r("name").ToString) = r("type").ToString : End While
                    End Using
                    s(t) = cols
                Next
            End Using
            con.Schema = s
            Return s
        End Function

        Friend Sub AfterRun(ByVal con As OleDbConnection, ByVal sql As String)
            Dim w As String = (sql & "").TrimStart.Split(" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf)(0).ToUpperInvariant
            If w = "CREATE" OrElse w = "ALTER" OrElse w = "DROP" Then con.Schema = Nothing
        End Sub

        ' ---- value types ----

        ''' <summary>B Boolean, I Int32, D Double, T DateTime, S String, X Byte(), " " unknown (expressions).</summary>
        Friend Function KindOf(ByVal declType As String) As Char
            Dim t As String = (declType & "").ToUpperInvariant
            If t.Contains("(") Then t = t.Substring(0, t.IndexOf("("c))
            Select Case t.Trim
                Case "BIT", "YESNO", "BOOLEAN", "LOGICAL", "BOOL" : Return "B"c
                ' SMALLINT, SHORT, BYTE and TINYINT come back as Int32 here, whereas OleDb on Jet
                ' gives Int16 for SMALLINT/SHORT and Byte for BYTE columns.
                Case "INTEGER", "INT", "LONG", "COUNTER", "AUTOINCREMENT", "SMALLINT", "SHORT", "BYTE", "TINYINT" : Return "I"c
                ' SINGLE, CURRENCY, MONEY, NUMERIC and DECIMAL all come back as Double here,
                ' whereas OleDb on Jet gives Single for SINGLE and Decimal for CURRENCY/MONEY and
                ' DECIMAL/NUMERIC columns.
                Case "DOUBLE", "FLOAT", "REAL", "SINGLE", "CURRENCY", "MONEY", "NUMERIC", "DECIMAL", "NUMBER" : Return "D"c
                Case "DATE", "DATETIME", "TIME", "TIMESTAMP" : Return "T"c
                Case "TEXT", "MEMO", "CHAR", "VARCHAR", "NVARCHAR", "NCHAR", "LONGTEXT", "STRING", "NTEXT" : Return "S"c
                Case "BINARY", "VARBINARY", "LONGBINARY", "OLEOBJECT", "BLOB", "IMAGE", "GENERAL" : Return "X"c
            End Select
            Return " "c
        End Function

        Friend Function TypeOfKind(ByVal k As Char) As Type
            Select Case k
                Case "B"c : Return GetType(Boolean)
                Case "I"c : Return GetType(Integer)
                Case "D"c : Return GetType(Double)
                Case "T"c : Return GetType(DateTime)
                Case "S"c : Return GetType(String)
                Case "X"c : Return GetType(Byte())
            End Select
            Return Nothing
        End Function

        Friend Function RawValue(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
            Try
                Return r.GetValue(i)
            Catch
                Try
                    Return r.GetString(i)
                Catch
                    Return DBNull.Value
                End Try
            End Try
        End Function

        Friend Function ParseDate(ByVal s As String, ByRef d As DateTime) As Boolean
            s = s.Trim
            If s = "" Then Return False
            Return DateTime.TryParse(s, ZhCN, DateTimeStyles.AllowWhiteSpaces, d) OrElse
                   DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        ''' <summary>A stored value as Jet gives it for a column of kind k.</summary>
        Friend Function ToKind(ByVal v As Object, ByVal k As Char) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return If(k = "B"c, CObj(False), DBNull.Value)
            Try
                Select Case k
                    Case "B"c
                        If TypeOf v Is Boolean Then Return v
                        If TypeOf v Is String Then
                            Dim s As String = CStr(v).Trim
                            If String.Equals(s, "True", StringComparison.OrdinalIgnoreCase) Then Return True
                            Return IsNumeric(s) AndAlso CDbl(s) <> 0
                        End If
                        Return CDbl(v) <> 0
                    Case "I"c
                        If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
                        If TypeOf v Is String AndAlso Not IsNumeric(v) Then Return v
                        Return CInt(v)
                    Case "D"c
                        If TypeOf v Is Boolean Then Return If(CBool(v), -1.0, 0.0)
                        If TypeOf v Is String AndAlso Not IsNumeric(v) Then Return v
                        Return CDbl(v)
                    Case "T"c
                        If TypeOf v Is DateTime Then Return v
                        Dim d As DateTime
                        If TypeOf v Is String Then Return If(ParseDate(CStr(v), d), CObj(d), v)
                        If TypeOf v Is Byte() Then Return v
                        Return DateTime.FromOADate(CDbl(v))
                    Case "S"c
                        If TypeOf v Is String Then Return v
                        If TypeOf v Is Byte() Then Return Encoding.Unicode.GetString(CType(v, Byte()))
                        If TypeOf v Is DateTime Then Return CDate(v).ToString(DateFmt)
                        Return CStr(v)
                    Case "X"c
                        If TypeOf v Is Byte() Then Return v
                        If TypeOf v Is DateTime Then v = CDate(v).ToString(DateFmt)
                        Return Encoding.Unicode.GetBytes(CStr(v))
                End Select
                If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Catch
            End Try
            Return v
        End Function

        ''' <summary>A value written to a column of kind k, in the form it is stored in.</summary>
        Private Function ToStore(ByVal v As Object, ByVal k As Char) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Dim d As DateTime
            If TypeOf v Is Boolean Then
                If k = "S"c Then Return CStr(v)
                Return If(CBool(v), -1, 0)
            ElseIf TypeOf v Is DateTime Then
                If k = "S"c Then Return CStr(v)
                Return CDate(v).ToString(DateFmt, CultureInfo.InvariantCulture)
            ElseIf TypeOf v Is Decimal OrElse TypeOf v Is Single Then
                Return CDbl(v)
            ElseIf TypeOf v Is Byte OrElse TypeOf v Is Short Then
                Return CInt(v)
            ElseIf TypeOf v Is String OrElse TypeOf v Is Char Then
                Dim s As String = CStr(v)
                Select Case k
                    Case "T"c
                        If s.Trim = "" Then Return DBNull.Value
                        If ParseDate(s, d) Then Return d.ToString(DateFmt, CultureInfo.InvariantCulture)
                    Case "B"c
                        If s.Trim = "" Then Return DBNull.Value
                        Return If(CBool(ToKind(s, "B"c)), -1, 0)
                    Case "I"c, "D"c
                        If s.Trim = "" Then Return DBNull.Value
                    Case "X"c
                        Return Encoding.Unicode.GetBytes(s)
                End Select
                Return s
            End If
            Return v
        End Function

        ' ---- SQL ----

        Private Function Lex(ByVal s As String) As List(Of Tok)
            Dim r As New List(Of Tok), i As Integer = 0
            While i < s.Length
                Dim c As Char = s(i), j As Integer = i + 1, k As Char = "O"c
                If Char.IsWhiteSpace(c) Then
                    While j < s.Length AndAlso Char.IsWhiteSpace(s(j)) : j += 1 : End While
                    k = " "c
                ElseIf c = "'"c OrElse c = """"c OrElse c = "["c Then
                    Dim e As Char = If(c = "["c, "]"c, c)
                    Dim sb As New StringBuilder
                    Do
                        Dim p As Integer = s.IndexOf(e, j)
                        If p < 0 Then sb = Nothing : j = s.Length : Exit Do   ' unterminated: left for SQLite to reject
                        sb.Append(s, j, p - j)
                        If p + 1 < s.Length AndAlso s(p + 1) = e Then sb.Append(e) : j = p + 2 Else j = p + 1 : Exit Do
                    Loop
                    ' Jet: "x" is a string like 'x'; [x] a name, written "x" for SQLite.
                    If sb Is Nothing Then
                        r.Add(New Tok(s.Substring(i), "O"c))
                    ElseIf c = "["c Then
                        r.Add(New Tok("""" & sb.ToString.Replace("""", """""") & """", "Q"c)) 
                    Else
                        r.Add(New Tok(Quote(sb.ToString), "S"c))
                    End If
                    i = j : Continue While
                ElseIf c = "#"c AndAlso s.IndexOf("#"c, j) > 0 Then
                    ' Jet always reads a #…# literal in US order (month before day); here the text
                    ' goes to ParseDate, which tries the zh-CN culture before the invariant one.
                    Dim p As Integer = s.IndexOf("#"c, j), d As DateTime
                    If ParseDate(s.Substring(j, p - j), d) Then
                        r.Add(New Tok(Quote(d.ToString(DateFmt, CultureInfo.InvariantCulture)), "S"c))
                        i = p + 1 : Continue While
                    End If
                ElseIf c = "?"c Then
                    k = "P"c
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < s.Length AndAlso Char.IsDigit(s(j))) Then
                    While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c) : j += 1 : End While
                    k = "N"c
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c) : j += 1 : End While
                    k = "W"c
                ElseIf (c = "<"c OrElse c = ">"c OrElse c = "!"c) AndAlso j < s.Length AndAlso (s(j) = "="c OrElse (c = "<"c AndAlso s(j) = ">"c)) Then
                    j += 1
                End If
                r.Add(New Tok(s.Substring(i, j - i), k))
                i = j
            End While
            Return r
        End Function

        Private Function Quote(ByVal s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        Private Function Name(ByVal t As Tok) As String
            If t.K = "Q"c Then Return t.T.Substring(1, t.T.Length - 2).Replace("""""", """")
            Return t.T
        End Function

        Private Function Is_(ByVal t As Tok, ByVal ParamArray words As String()) As Boolean
            If t Is Nothing OrElse t.K <> "W"c Then Return False
            For Each w As String In words
                If String.Equals(t.T, w, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        ''' <summary>Rewrites Jet SQL for SQLite and binds the parameters, converted for the columns they go to.</summary>
        Friend Function Prepare(ByVal con As OleDbConnection, ByVal sql As String, ByVal ps As OleDbParameterCollection) As SqliteCommand
            ' Comparisons pass through unchanged, so = on text stays case-sensitive in SQLite,
            ' whereas Jet compares text without regard to case.
            Dim all As List(Of Tok) = Lex(sql & "")
            Dim t As List(Of Tok) = all.FindAll(Function(x) x.K <> " "c)   ' significant tokens
            Dim schema As Dictionary(Of String, Dictionary(Of String, String)) = SchemaOf(con)
            Dim first As Tok = If(t.Count > 0, t(0), Nothing)
            Dim ddl As Boolean = Is_(first, "CREATE", "ALTER")
            Dim tables As New List(Of String)
            For Each x As Tok In t
                If (x.K = "W"c OrElse x.K = "Q"c) AndAlso schema.ContainsKey(Name(x)) AndAlso Not tables.Contains(Name(x)) Then tables.Add(Name(x))
            Next
            Dim colKind = Function(col As Tok) As Char
                              If col Is Nothing OrElse (col.K <> "W"c AndAlso col.K <> "Q"c) Then Return " "c
                              For Each tb As String In tables
                                  If schema(tb).ContainsKey(Name(col)) Then Return KindOf(schema(tb)(Name(col)))
                              Next
                              Return " "c
                          End Function
            Dim dropPk As Boolean = False
            For i As Integer = 0 To t.Count - 1
                Dim x As Tok = t(i), prev As Tok = If(i > 0, t(i - 1), Nothing), nxt As Tok = If(i + 1 < t.Count, t(i + 1), Nothing)
                If Is_(x, "TRUE") Then x.T = "-1" : x.K = "N"c
                If Is_(x, "FALSE") Then x.T = "0" : x.K = "N"c
                ' Jet's & treats Null as an empty string ("a" & Null gives "a"), while SQLite's ||
                ' gives NULL when either side is NULL, so such concatenations can come back Null
                ' here.
                If x.T = "&" Then x.T = "||"
                ' DELETE * FROM
                If x.T = "*" AndAlso Is_(prev, "DELETE") Then x.T = ""
                ' SELECT TOP n  ->  ... LIMIT n at the end of that SELECT
                If Is_(x, "TOP") AndAlso Is_(prev, "SELECT", "DISTINCT") AndAlso nxt IsNot Nothing AndAlso nxt.K = "N"c Then
                    Dim depth As Integer = 0, endTok As Tok = Nothing
                    For j As Integer = i + 2 To t.Count - 1
                        If t(j).T = "(" Then depth += 1
                        If t(j).T = ")" Then depth -= 1
                        If depth < 0 Then endTok = t(j) : Exit For
                    Next
                    If endTok Is Nothing Then all.Add(New Tok(" LIMIT " & nxt.T, "O"c)) Else endTok.T = " LIMIT " & nxt.T & ")"
                    x.T = "" : nxt.T = "" : nxt.K = "O"c
                End If
                ' ALTER TABLE t DROP x  ->  DROP COLUMN x
                If ddl AndAlso Is_(x, "DROP") AndAlso Not Is_(nxt, "COLUMN", "CONSTRAINT") Then x.T = "DROP COLUMN"
                ' Jet column types
                If ddl AndAlso x.K = "W"c AndAlso i > 2 Then
                    Select Case x.T.ToUpperInvariant
                        Case "AUTOINCREMENT", "COUNTER"
                            x.T = "INTEGER PRIMARY KEY AUTOINCREMENT" : dropPk = True
                            ' The seed and step in AUTOINCREMENT(seed, step) are blanked out, so
                            ' keys follow SQLite's AUTOINCREMENT (one past the largest key ever
                            ' used, from 1) rather than the seed and step Jet would honour.
                            If nxt IsNot Nothing AndAlso nxt.T = "(" Then   ' AUTOINCREMENT(1,1)
                                Dim j As Integer = i + 1
                                While j < t.Count AndAlso t(j).T <> ")" : t(j).T = "" : j += 1 : End While
                                If j < t.Count Then t(j).T = ""
                            End If
                        Case "MEMO", "LONGTEXT", "NOTE" : x.T = "TEXT"
                        Case "YESNO", "LOGICAL" : x.T = "BIT"
                        Case "LONG" : x.T = "INTEGER"
                        Case "SINGLE", "CURRENCY", "MONEY", "FLOAT" : x.T = "DOUBLE"
                        Case "DATETIME" : x.T = "DATE"
                        Case "OLEOBJECT", "IMAGE", "GENERAL" : x.T = "LONGBINARY"
                    End Select
                    ' Jet's BIT is never NULL: default False where none is given
                    If x.T = "BIT" AndAlso Not Is_(nxt, "DEFAULT") Then x.T = "BIT DEFAULT 0"
                End If
            Next
            ' CREATE TABLE … , PRIMARY KEY (ID) after an AUTOINCREMENT column: the key is already declared
            If dropPk Then
                For i As Integer = 1 To t.Count - 2
                    If Is_(t(i), "PRIMARY") AndAlso Is_(t(i + 1), "KEY") AndAlso t(i - 1).T = "," AndAlso i + 2 < t.Count AndAlso t(i + 2).T = "(" Then
                        t(i - 1).T = ""
                        Dim j As Integer = i
                        While j < t.Count AndAlso t(j).T <> ")" : t(j).T = "" : j += 1 : End While
                        If j < t.Count Then t(j).T = ""
                        Exit For
                    End If
                Next
            End If
            ' INSERT INTO t SELECT a AS x, b …  ->  INSERT INTO t (x, b) SELECT …  (Jet matches columns by name)
            If Is_(first, "INSERT") AndAlso t.Count > 3 AndAlso Is_(t(1), "INTO") AndAlso Is_(t(3), "SELECT") Then
                Dim names As New List(Of String), depth As Integer = 0, last As Tok = Nothing, item As New List(Of Tok)
                For j As Integer = 4 To t.Count
                    Dim x As Tok = If(j < t.Count, t(j), Nothing)
                    If x IsNot Nothing AndAlso x.T = "(" Then depth += 1
                    If x IsNot Nothing AndAlso x.T = ")" Then depth -= 1
                    If x Is Nothing OrElse (depth = 0 AndAlso (x.T = "," OrElse Is_(x, "FROM"))) Then
                        If last IsNot Nothing Then
                            names.Add("""" & Name(last).Replace("""", """""") & """")
                            For Each y As Tok In item : y.Kind = colKind(last) : Next   ' its values go to that column
                        End If
                        last = Nothing : item.Clear()
                        If x Is Nothing OrElse Is_(x, "FROM") Then Exit For
                    ElseIf depth = 0 Then
                        item.Add(x)
                        If (x.K = "W"c OrElse x.K = "Q"c) AndAlso Not Is_(x, "AS", "DISTINCT", "NULL") Then last = x
                    End If
                Next
                t(2).T &= " (" & String.Join(",", names) & ")"
            End If
            ' Which column each value goes to: INSERT … (cols) VALUES (vals), and col = value / col <op> value
            If Is_(first, "INSERT") Then
                Dim a As Integer = t.FindIndex(Function(x) x.T = "("), v As Integer = t.FindIndex(Function(x) Is_(x, "VALUES"))
                If a > 0 AndAlso v > a AndAlso v + 1 < t.Count AndAlso t(v + 1).T = "(" Then
                    Dim cols As New List(Of Tok)
                    For j As Integer = a + 1 To v - 1
                        If t(j).K = "W"c OrElse t(j).K = "Q"c Then cols.Add(t(j))
                    Next
                    Dim n As Integer = 0, depth As Integer = 0
                    For j As Integer = v + 2 To t.Count - 1
                        If t(j).T = "(" Then depth += 1
                        If t(j).T = ")" Then depth -= 1
                        If depth < 0 Then Exit For
                        If depth = 0 AndAlso t(j).T = "," Then n += 1 : Continue For
                        If n < cols.Count Then t(j).Kind = colKind(cols(n))
                    Next
                End If
            End If
            For i As Integer = 2 To t.Count - 1
                If t(i).Kind = Nothing AndAlso (t(i).K = "S"c OrElse t(i).K = "P"c OrElse t(i).K = "N"c OrElse Is_(t(i), "NULL")) AndAlso
                   Array.IndexOf({"=", "<>", "<", ">", "<=", ">=", "!="}, t(i - 1).T) >= 0 Then t(i).Kind = colKind(t(i - 2))
            Next
            ' Literals written into typed columns: dates, booleans and binaries in the stored form
            For Each x As Tok In t
                If x.K <> "S"c OrElse x.Kind = Nothing Then Continue For
                Dim s As String = x.T.Substring(1, x.T.Length - 2).Replace("''", "'")
                Dim v As Object = ToStore(s, x.Kind)
                If TypeOf v Is DBNull Then
                    x.T = "NULL"
                ElseIf TypeOf v Is Byte() Then
                    x.T = "X'" & BitConverter.ToString(CType(v, Byte())).Replace("-", "") & "'"
                ElseIf TypeOf v Is Integer Then
                    x.T = CStr(v)
                Else
                    x.T = Quote(CStr(v))
                End If
            Next
            ' Parameters by position
            Dim cmd As SqliteCommand = con.Sq.CreateCommand()
            Dim np As Integer = 0
            For Each x As Tok In t
                If x.K <> "P"c Then Continue For
                ' OleDb on Jet reports a missing parameter value as an OleDbException; here it is
                ' an InvalidOperationException, so a Catch for OleDbException does not see it.
                If np >= ps.Count Then Throw New InvalidOperationException("没有为一个或多个必需的参数提供值。")
                x.T = "@p" & np
                Dim k As Char = x.Kind
                If (k = Nothing OrElse k = " "c) AndAlso ps(np).TypeSet Then
                    Select Case ps(np).OleDbType
                        Case OleDbType.Date : k = "T"c
                        Case OleDbType.Boolean : k = "B"c
                        Case OleDbType.VarBinary, OleDbType.Binary : k = "X"c
                    End Select
                End If
                cmd.Parameters.Add(New SqliteParameter(x.T, ToStore(ps(np).Value, k)))
                np += 1
            Next
            ' Jet's Yes/No is never NULL: a NULL written to one (INSERT, UPDATE … SET) is stored as False
            If Is_(first, "INSERT", "UPDATE") Then
                For Each x As Tok In t
                    If Is_(x, "WHERE") Then Exit For
                    If x.Kind = "B"c AndAlso (x.K = "P"c OrElse x.K = "S"c OrElse Is_(x, "NULL")) Then x.T = "IFNULL(" & x.T & ",0)"
                Next
            End If
            Dim sb As New StringBuilder
            For Each x As Tok In all : sb.Append(x.T) : Next
            cmd.CommandText = sb.ToString
            Return cmd
        End Function

        ''' <summary>Jet's date functions on stored dates (Null for a Null argument); dates come back in the stored form.</summary>
        Friend Function DateFunction(ByVal name As String, ByVal a() As Object) As Object
            Dim d(a.Length - 1) As Object
            For i As Integer = 0 To a.Length - 1
                If TypeOf a(i) Is DBNull Then Return DBNull.Value
                d(i) = ToKind(a(i), "T"c)
            Next
            Select Case name
                ' Date() and Now() return text in the stored yyyy-MM-dd HH:mm:ss form, where Jet
                ' returns a date value. Read through ToKind for a date column this becomes
                ' DateTime, but in an expression column (kind " ") the reader gets the string.
                Case "Date" : Return Today.ToString(DateFmt, CultureInfo.InvariantCulture)
                Case "Now" : Return Now.ToString(DateFmt, CultureInfo.InvariantCulture)
                Case "Year" : Return CDate(d(0)).Year
                Case "Month" : Return CDate(d(0)).Month
                Case "Day" : Return CDate(d(0)).Day
                Case "DateAdd" : Return DateAdd(CStr(a(0)), CDbl(a(1)), CDate(d(2))).ToString(DateFmt, CultureInfo.InvariantCulture)
            End Select
            Return DateDiff(CStr(a(0)), CDate(d(1)), CDate(d(2)))
        End Function
    End Module

    ''' <summary>A Jet function named by its SqliteFunction attribute: Mono.Data.Sqlite finds and registers every such class
    ''' (Date() takes the place of SQLite's date() without arguments).</summary>
    Friend MustInherit Class JetFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return JetSql.DateFunction(CType(Me.GetType.GetCustomAttributes(GetType(SqliteFunctionAttribute), False)(0), SqliteFunctionAttribute).Name, args)
        End Function
    End Class
    <SqliteFunction(Name:="Date", Arguments:=0, FuncType:=FunctionType.Scalar)> Friend Class JetDate : Inherits JetFunction : End Class
    <SqliteFunction(Name:="Now", Arguments:=0, FuncType:=FunctionType.Scalar)> Friend Class JetNow : Inherits JetFunction : End Class
    <SqliteFunction(Name:="Year", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class JetYear : Inherits JetFunction : End Class
    <SqliteFunction(Name:="Month", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class JetMonth : Inherits JetFunction : End Class
    <SqliteFunction(Name:="Day", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class JetDay : Inherits JetFunction : End Class
    <SqliteFunction(Name:="DateAdd", Arguments:=3, FuncType:=FunctionType.Scalar)> Friend Class JetDateAdd : Inherits JetFunction : End Class
    <SqliteFunction(Name:="DateDiff", Arguments:=3, FuncType:=FunctionType.Scalar)> Friend Class JetDateDiff : Inherits JetFunction : End Class
End Namespace
