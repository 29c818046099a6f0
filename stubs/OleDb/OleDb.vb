' Stands in for System.Data.OleDb with the Microsoft Jet 4.0 provider (Mono's OleDb is not implemented):
' the classes and members the program calls, doing the work on a SQLite file through Mono.Data.Sqlite.
' The Jet SQL is rewritten for SQLite in JetSql.vb; values come back typed as Jet gives them.
Imports System.Collections.Generic
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Double] = 5
        [Date] = 7
        [Boolean] = 11
        Binary = 128
        WChar = 130
        VarWChar = 202
        LongVarWChar = 203
        VarBinary = 204
    End Enum

    Public NotInheritable Class OleDbSchemaGuid
        ''' <summary>
        ''' These GUIDs are not the schema GUIDs that System.Data.OleDb defines, so only this stub's
        ''' GetOleDbSchemaTable knows them, and it treats any GUID other than Columns as Tables.
        ''' </summary>
        Public Shared ReadOnly Tables As New Guid("0e1f5c01-0000-4000-8000-000000000001")
        Public Shared ReadOnly Columns As New Guid("0e1f5c01-0000-4000-8000-000000000002")
    End Class

    Public Class OleDbConnection
        Implements IDisposable
        Public Property ConnectionString As String = ""
        Friend Sq As SqliteConnection
        Friend Schema As Dictionary(Of String, Dictionary(Of String, String))
        Friend Pending As OleDbTransaction

        Public Sub New()
        End Sub
        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>The full path of the account file named by Data Source.</summary>
        Public ReadOnly Property DataSource As String
            Get
                Return JetSql.DataSourceOf(ConnectionString)
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Sq Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            If Sq IsNot Nothing Then Throw New InvalidOperationException("连接已打开。")
            Dim p As String = DataSource
            ' A missing file gives FileNotFoundException here, whereas the real Jet provider
            ' reports it as an OleDbException.
            If Not File.Exists(p) Then Throw New FileNotFoundException("找不到文件“" & p & "”。", p)
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = p
            Sq = New SqliteConnection(b.ConnectionString)
            Sq.Open()
            ' The file is copied and zipped while open: keep the plain rollback journal.
            Using c As SqliteCommand = Sq.CreateCommand()
                c.CommandText = "PRAGMA journal_mode=DELETE"
                c.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            If Sq Is Nothing Then Exit Sub
            Sq.Close() : Sq.Dispose() : Sq = Nothing : Schema = Nothing : Pending = Nothing
        End Sub

        ''' <summary>One local transaction at a time; while it is pending every command on the connection must carry it.</summary>
        Public Function BeginTransaction() As OleDbTransaction
            If Sq Is Nothing Then Throw New InvalidOperationException("连接未打开。")
            If Pending IsNot Nothing Then Throw New InvalidOperationException("不支持并行事务。")
            Pending = New OleDbTransaction(Me)
            Return Pending
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>Tables: TABLE_NAME, TABLE_TYPE. Columns: TABLE_NAME, COLUMN_NAME, ORDINAL_POSITION,
        ''' DATA_TYPE (OleDbType code), IS_NULLABLE. Restrictions {catalog, schema, table, type|column}.</summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            If Sq Is Nothing Then Throw New InvalidOperationException("连接未打开。")
            Dim r(3) As String
            If restrictions IsNot Nothing Then
                For i As Integer = 0 To Math.Min(3, restrictions.Length - 1)
                    If restrictions(i) IsNot Nothing AndAlso Not IsDBNull(restrictions(i)) Then r(i) = restrictions(i).ToString
                Next
            End If
            Dim dt As New DataTable(If(schema = OleDbSchemaGuid.Columns, "Columns", "Tables"))
            For Each n As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME"}
                dt.Columns.Add(n, GetType(String))
            Next
            Dim s As Dictionary(Of String, Dictionary(Of String, String)) = JetSql.SchemaOf(Me)
            If schema = OleDbSchemaGuid.Columns Then
                dt.Columns.Add("COLUMN_NAME", GetType(String))
                dt.Columns.Add("ORDINAL_POSITION", GetType(Long))
                dt.Columns.Add("IS_NULLABLE", GetType(Boolean))
                dt.Columns.Add("DATA_TYPE", GetType(Integer))
                For Each t As String In s.Keys
                    If r(2) IsNot Nothing AndAlso Not String.Equals(t, r(2), StringComparison.OrdinalIgnoreCase) Then Continue For
                    Dim pos As Long = 0
                    For Each c As KeyValuePair(Of String, String) In s(t)
                        pos += 1
                        If r(3) IsNot Nothing AndAlso Not String.Equals(c.Key, r(3), StringComparison.OrdinalIgnoreCase) Then Continue For
                        Dim code As Integer = 130
                        Select Case JetSql.KindOf(c.Value)
                            Case "B"c : code = 11
                            Case "I"c : code = 3
                            Case "D"c : code = 5
                            Case "T"c : code = 7
                            Case "X"c : code = 128
                        End Select
                        ' IS_NULLABLE is always True here, whereas the real provider reports each
                        ' column's own nullability. The real rowset also has many more columns,
                        ' such as COLUMN_DEFAULT and CHARACTER_MAXIMUM_LENGTH.
                        dt.Rows.Add(Nothing, Nothing, t, c.Key, pos, True, code)
                    Next
                Next
            Else
                dt.Columns.Add("TABLE_TYPE", GetType(String))
                For Each t As String In s.Keys
                    If r(2) IsNot Nothing AndAlso Not String.Equals(t, r(2), StringComparison.OrdinalIgnoreCase) Then Continue For
                    ' Every table is reported with the type TABLE. The real Jet rowset also lists
                    ' views, system tables and others under their own TABLE_TYPE, so a restriction
                    ' such as VIEW finds nothing here.
                    If r(3) IsNot Nothing AndAlso r(3).ToUpperInvariant <> "TABLE" Then Continue For
                    dt.Rows.Add(Nothing, Nothing, t, "TABLE")
                Next
            End If
            Return dt
        End Function
    End Class

    Public Class OleDbTransaction
        Private Con As OleDbConnection

        Friend Sub New(ByVal connection As OleDbConnection)
            Con = connection
            Run("BEGIN")
        End Sub

        ''' <summary>Nothing once the transaction is committed or rolled back.</summary>
        Public ReadOnly Property Connection As OleDbConnection
            Get
                Return Con
            End Get
        End Property

        Public Sub Commit()
            Finish("COMMIT")
        End Sub
        Public Sub Rollback()
            If Con IsNot Nothing Then Con.Schema = Nothing
            Finish("ROLLBACK")
        End Sub

        Private Sub Finish(ByVal sql As String)
            If Con Is Nothing OrElse Con.Pending IsNot Me Then Throw New InvalidOperationException("该事务已完成，无法再使用。")
            Run(sql)
            Con.Pending = Nothing : Con = Nothing
        End Sub

        Private Sub Run(ByVal sql As String)
            Using c As SqliteCommand = Con.Sq.CreateCommand()
                c.CommandText = sql
                c.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String = ""
        Public Property OleDbType As OleDbType = OleDbType.VarWChar
        Public Property Size As Integer
        Public Property SourceColumn As String = ""
        Public Property Value As Object
        Friend TypeSet As Boolean

        Public Sub New()
        End Sub
        ''' <summary>
        ''' System.Data.OleDb infers OleDbType from the value; this stub leaves it at VarWChar with
        ''' TypeSet False, so the property says nothing about the value's type.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name : Me.Value = value
        End Sub
        Public Sub New(ByVal name As String, ByVal type As OleDbType, Optional ByVal size As Integer = 0, Optional ByVal sourceColumn As String = "")
            ParameterName = name : OleDbType = type : Me.Size = size : Me.SourceColumn = sourceColumn : TypeSet = True
        End Sub
    End Class

    ''' <summary>Bound by position to the "?" markers; the names are ignored.</summary>
    Public Class OleDbParameterCollection
        Inherits System.Collections.ObjectModel.Collection(Of OleDbParameter)

        Public Overloads Function Add(ByVal p As OleDbParameter) As OleDbParameter
            MyBase.Add(p) : Return p
        End Function
        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType, Optional ByVal size As Integer = 0) As OleDbParameter
            Return Add(New OleDbParameter(name, type, size))
        End Function
        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(name, value))
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub
        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText : Me.Connection = connection
        End Sub
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            CommandText = cmdText : Me.Connection = connection : Me.Transaction = transaction
        End Sub

        Private Function Make() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Sq Is Nothing Then Throw New InvalidOperationException("连接未打开。")
            If Connection.Pending IsNot Nothing AndAlso Transaction IsNot Connection.Pending Then Throw New InvalidOperationException("连接处于挂起的本地事务中时，命令须带有该事务对象。")
            Return JetSql.Prepare(Connection, CommandText, Parameters)
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Make()
                Dim n As Integer = c.ExecuteNonQuery()
                JetSql.AfterRun(Connection, CommandText)
                Return n
            End Using
        End Function

        ''' <summary>The rows are read at once, so other commands can run while this reader is open.</summary>
        Public Function ExecuteReader() As OleDbDataReader
            Using c As SqliteCommand = Make()
                Dim rd As New OleDbDataReader
                Using r As SqliteDataReader = c.ExecuteReader()
                    rd.Load(r)
                End Using
                JetSql.AfterRun(Connection, CommandText)
                Return rd
            End Using
        End Function

        ''' <summary>Nothing when there is no row, DBNull for NULL.</summary>
        Public Function ExecuteScalar() As Object
            Dim rd As OleDbDataReader = ExecuteReader()
            If rd.FieldCount = 0 OrElse Not rd.Read() Then Return Nothing
            Return rd(0)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable
        Private Names As New List(Of String), Types As New List(Of Type), Rows As New List(Of Object())
        Private Pos As Integer = -1, Shut As Boolean

        Friend Sub Load(ByVal r As SqliteDataReader)
            Dim kinds As New List(Of Char)
            For i As Integer = 0 To r.FieldCount - 1
                Names.Add(r.GetName(i))
                kinds.Add(JetSql.KindOf(r.GetDataTypeName(i)))
            Next
            While r.Read()
                Dim v(r.FieldCount - 1) As Object
                For i As Integer = 0 To v.Length - 1
                    v(i) = JetSql.ToKind(JetSql.RawValue(r, i), kinds(i))
                Next
                Rows.Add(v)
            End While
            For i As Integer = 0 To Names.Count - 1
                Dim t As Type = JetSql.TypeOfKind(kinds(i))
                If t Is Nothing Then
                    For Each row As Object() In Rows
                        If Not TypeOf row(i) Is DBNull Then t = row(i).GetType : Exit For
                    Next
                End If
                Types.Add(If(t, GetType(String)))
            Next
        End Sub

        Public Function Read() As Boolean
            If Shut Then Throw New InvalidOperationException("阅读器已关闭。")
            Pos += 1
            Return Pos < Rows.Count
        End Function

        Public ReadOnly Property FieldCount As Integer
            Get
                Return Names.Count
            End Get
        End Property

        Public Function GetName(ByVal i As Integer) As String
            Return Names(i)
        End Function
        Public Function GetFieldType(ByVal i As Integer) As Type
            Return Types(i)
        End Function
        Public Function GetOrdinal(ByVal name As String) As Integer
            For i As Integer = 0 To Names.Count - 1
                If String.Equals(Names(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function
        Public Function GetValue(ByVal i As Integer) As Object
            If Shut OrElse Pos < 0 OrElse Pos >= Rows.Count Then Throw New InvalidOperationException("没有当前行。")
            Return Rows(Pos)(i)
        End Function
        Public Function IsDBNull(ByVal i As Integer) As Boolean
            Return TypeOf GetValue(i) Is DBNull
        End Function
        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return GetValue(i)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        ''' <summary>One row per column with ColumnName, ColumnOrdinal and DataType.</summary>
        Public Function GetSchemaTable() As DataTable
            ' The real reader's schema table also has ColumnSize, AllowDBNull, IsKey and other
            ' columns, so code that reads them finds none here.
            Dim dt As New DataTable("SchemaTable")
            dt.Columns.Add("ColumnName", GetType(String))
            dt.Columns.Add("ColumnOrdinal", GetType(Integer))
            dt.Columns.Add("DataType", GetType(Type))
            For i As Integer = 0 To Names.Count - 1
                dt.Rows.Add(Names(i), i, Types(i))
            Next
            Return dt
        End Function

        Public Sub Close()
            Shut = True
        End Sub
        Public ReadOnly Property IsClosed As Boolean
            Get
                Return Shut
            End Get
        End Property
        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub
        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub
        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            SelectCommand = New OleDbCommand(sql, connection)
        End Sub

        ''' <summary>Fills the DataSet's table "Table" (made if missing).</summary>
        Public Function Fill(ByVal ds As DataSet) As Integer
            If Not ds.Tables.Contains("Table") Then ds.Tables.Add("Table")
            Return Fill(ds.Tables("Table"))
        End Function

        ''' <summary>Columns the table lacks are added; values are converted to the types of those it has.</summary>
        Public Function Fill(ByVal dt As DataTable) As Integer
            ' The real adapter opens a closed connection for the fill and closes it afterwards;
            ' here ExecuteReader throws unless the connection is already open.
            Dim rd As OleDbDataReader = SelectCommand.ExecuteReader()
            Dim cols(rd.FieldCount - 1) As DataColumn
            For i As Integer = 0 To rd.FieldCount - 1
                If dt.Columns.Contains(rd.GetName(i)) Then
                    cols(i) = dt.Columns(rd.GetName(i))
                Else
                    cols(i) = dt.Columns.Add(rd.GetName(i), rd.GetFieldType(i))
                End If
            Next
            Dim n As Integer = 0
            dt.BeginLoadData()
            While rd.Read()
                Dim row As DataRow = dt.NewRow()
                For i As Integer = 0 To cols.Length - 1
                    Dim v As Object = rd(i)
                    If Not TypeOf v Is DBNull AndAlso v.GetType IsNot cols(i).DataType AndAlso TypeOf v Is IConvertible Then
                        Try
                            v = Convert.ChangeType(v, cols(i).DataType)
                        Catch
                        End Try
                    End If
                    row(cols(i)) = v
                Next
                dt.Rows.Add(row) : n += 1
            End While
            dt.EndLoadData()
            rd.Close()
            Return n
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
