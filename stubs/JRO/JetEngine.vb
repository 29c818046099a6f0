' Stands in for JRO (Jet and Replication Objects) JetEngine: CompactDatabase compacts the account file named
' by the source connection string into the file named by the destination's, here a SQLite VACUUM INTO.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace JRO
    Public Interface JetEngine
        Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
    End Interface

    Public Class JetEngineClass
        Implements JetEngine

        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String) Implements JetEngine.CompactDatabase
            Dim src As String = DataSourceOf(SourceConnection), dst As String = DataSourceOf(Destconnection)
            If Not File.Exists(src) Then Throw New FileNotFoundException("找不到文件“" & src & "”。", src)
            If File.Exists(dst) Then Throw New IOException("数据库“" & dst & "”已存在。")
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = src
            Using con As New SqliteConnection(b.ConnectionString)
                con.Open()
                Using cmd As SqliteCommand = con.CreateCommand()
                    cmd.CommandText = "VACUUM INTO '" & dst.Replace("'", "''") & "'"
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ' Data Source of a Jet connection string (keys in any case, value quoted or not), as a full path.
        Private Shared Function DataSourceOf(ByVal cs As String) As String
            For Each part As String In (cs & "").Split(";"c)
                Dim i As Integer = part.IndexOf("="c)
                If i > 0 AndAlso String.Equals(part.Substring(0, i).Trim, "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Dim v As String = part.Substring(i + 1).Trim.Trim("'"c, """"c)
                    If Path.DirectorySeparatorChar = "/"c Then v = v.Replace("\"c, "/"c)
                    Return Path.GetFullPath(v)
                End If
            Next
            Throw New ArgumentException("连接字符串中没有 Data Source。")
        End Function
    End Class
End Namespace
