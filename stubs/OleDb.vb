' Stand-in for System.Data.OleDb and the update server's SQL Server behind it, for builds off
' Windows: Mono has no OleDb. It holds only the members the programs call and hands every
' statement on to SQLite (Mono.Data.Sqlite). The database value of the connection string names the
' SQLite file <value>.db in the program's folder; the server value is never called.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String = ""
        Friend Sqlite As SqliteConnection

        Public Sub Open()
            Dim database As Match = Regex.Match(ConnectionString, "(?:^|;)\s*database\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Dim file As String = IO.Path.Combine(Application.StartupPath, database.Groups(1).Value.Trim() & ".db")
            Sqlite = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                Sqlite.Close()
            End If
        End Sub

        ' SQL Server's SELECT TOP n … runs as SELECT … LIMIT n; every other statement as written.
        Friend Function Command(ByVal query As String) As SqliteCommand
            Dim top As Match = Regex.Match(query, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If top.Success Then
                query = "SELECT " & top.Groups(2).Value & " LIMIT " & top.Groups(1).Value
            End If
            Return New SqliteCommand(query, Sqlite)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly adapter As SqliteDataAdapter

        Public Sub New(ByVal query As String, ByVal connection As OleDbConnection)
            adapter = New SqliteDataAdapter(connection.Command(query))
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return adapter.Fill(dataSet, srcTable)
        End Function
    End Class

    Public Class OleDbCommand
        Private ReadOnly command As SqliteCommand

        Public Sub New(ByVal query As String, ByVal connection As OleDbConnection)
            command = connection.Command(query)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return command.ExecuteNonQuery()
        End Function
    End Class
End Namespace
