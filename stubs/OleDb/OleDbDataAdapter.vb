' Stand-in for System.Data.OleDb.OleDbDataAdapter: fills a DataSet table or a DataTable from its
' select command, run on SQLite with the same rewrites as OleDbCommand.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using cmd As SqliteCommand = SelectCommand.ToSqlite()
                Return New SqliteDataAdapter(cmd).Fill(dataSet, srcTable)
            End Using
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using cmd As SqliteCommand = SelectCommand.ToSqlite()
                Return New SqliteDataAdapter(cmd).Fill(dataTable)
            End Using
        End Function
    End Class
End Namespace
