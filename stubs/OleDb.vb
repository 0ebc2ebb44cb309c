' Stand-in for the Jet OLE DB provider, which Mono lacks: only the System.Data.OleDb members that
' frmMain calls, handing the work on to SQLite through Mono.Data.Sqlite. The database is the
' SQLite file stubs/dbDatabase.mdb; like Jet, a missing file is refused, not created.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As Mono.Data.Sqlite.SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim Jet As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim File As String = CStr(Jet("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            Sqlite = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & File & ";FailIfMissing=True")
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Friend ReadOnly Sqlite As Mono.Data.Sqlite.SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Sqlite = New Mono.Data.Sqlite.SqliteDataAdapter(selectCommandText, selectConnection.Sqlite)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Sqlite.Fill(dataSet, srcTable)
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Sqlite.Update(dataSet, srcTable)
        End Function
    End Class

    ' Attaches to the adapter and gives it the INSERT that Update runs.
    Public Class OleDbCommandBuilder
        Private ReadOnly Sqlite As Mono.Data.Sqlite.SqliteCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Sqlite = New Mono.Data.Sqlite.SqliteCommandBuilder(adapter.Sqlite)
        End Sub
    End Class

End Namespace
