Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' Builds a fresh database from the script that ships with MiveMex, where the program opens it, and
''' reads it back for the tests' checks.
''' </summary>
Public Module Db
    Public Function RepoRoot() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "MiveMex.slnx"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        Loop
        Return dir
    End Function

    Public Function FilePath() As String
        Return (MiveMex.modcon.App_path() & "\networkplus-Quatetro.mdb").Replace("\", "/")
    End Function

    ''' <summary>A fresh database from the shipped script, opened by the program's own procto_accdatabase.</summary>
    Public Sub Fresh()
        If MiveMex.modcon.con IsNot Nothing Then MiveMex.modcon.con.Close()
        Dim app As String = Path.GetDirectoryName(FilePath())
        For Each d As String In {"results", "Simures", "Reports"}
            Directory.CreateDirectory(Path.Combine(app, d))
        Next
        File.Delete(FilePath())
        Execute(File.ReadAllText(Path.Combine(RepoRoot(), "002_MiveMex/src/Data/networkplus-Quatetro.sql")))
        MiveMex.modcon.procto_accdatabase()
    End Sub

    Public Sub Execute(ByVal sql As String)
        Using c As New SqliteConnection("Data Source=" & FilePath())
            c.Open()
            Using cmd As New SqliteCommand(sql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Scalar(ByVal sql As String) As Object
        Using c As New SqliteConnection("Data Source=" & FilePath())
            c.Open()
            Using cmd As New SqliteCommand(sql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Module
