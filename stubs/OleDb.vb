' Stand-in for the Jet OLE DB provider, which is Windows-only: it runs the given SQL on SQLite,
' on the file named at the end of Data Source, in the current folder. A missing file is an error.
Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Friend ReadOnly Sqlite As Mono.Data.Sqlite.SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim dataSource As String = New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}("Data Source")
            Sqlite = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & dataSource.Substring(dataSource.LastIndexOfAny("\/".ToCharArray()) + 1) & ";FailIfMissing=True")
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits Common.DbDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New Mono.Data.Sqlite.SqliteCommand(selectCommandText, selectConnection.Sqlite)
        End Sub
    End Class
End Namespace
