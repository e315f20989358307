' Stand-in for System.Data.OleDb.OleDbConnection (Jet 4.0 provider). Compiled into each program as
' source, so it is used instead of System.Data's type. It opens the file named by "Data Source=" as
' a SQLite database through Mono.Data.Sqlite; the provider, the Jet password and the other keys
' are ignored. As Jet does, it fails when the file is missing and never creates one.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Private ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Dim source As String = ""
            For Each part As String In ConnectionString.Split(";"c)
                Dim kv() As String = part.Split("="c)
                If kv(0).Trim().ToLower() = "data source" Then source = kv(1).Trim()
            Next
            ' SQLite's own file open does not go through MONO_IOMAP, so the path gets '/' here.
            Dim path As String = source.Replace("\", "/")
            If Not IO.File.Exists(path) Then
                Throw New IO.FileNotFoundException("Could not find file '" & source & "'.", source)
            End If
            Sqlite = New SqliteConnection("Data Source=" & path & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub
    End Class
End Namespace
