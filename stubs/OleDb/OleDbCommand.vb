' Stand-in for System.Data.OleDb.OleDbCommand and its OleDbParameterCollection. The SQL is written
' in the Access (Jet) dialect; it is rewritten for SQLite just before it runs, and only outside
' quoted '...' literals and [bracketed] names:
'   DELETE * FROM          -> DELETE FROM
'   Index (reserved word)  -> [Index]
'   yes/true, no/false     -> 1, 0
'   12and                  -> 12 and   (a number glued to a keyword; names like Simulator1qus stay)
'   ?                      -> @p1, @p2, ... bound by position, whatever name the code gave the value
' A parameter value "True"/"False" (a string) given for a column declared BOOLEAN in an insert is
' bound as a Boolean, as Jet turns it into a Yes/No value.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbParameterCollection
        Friend Values As New List(Of Object)

        ' Jet binds by position, so the name is not kept.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Using cmd As SqliteCommand = ToSqlite()
                Return New OleDbDataReader(cmd.ExecuteReader())
            End Using
        End Function

        Friend Function ToSqlite() As SqliteCommand
            ' Odd entries are the quoted literals and bracketed names, which are left as they are.
            Dim parts() As String = Regex.Split(CommandText, "('[^']*'?|\[[^\]]*\]?)")
            Dim n As Integer = 0
            For i As Integer = 0 To parts.Length - 1 Step 2
                Dim s As String = parts(i)
                s = Regex.Replace(s, "\bdelete\s*\*\s*from\b", "DELETE FROM", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "\bIndex\b", "[$0]", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "\b(yes|true)\b", "1", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "\b(no|false)\b", "0", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "(?<![\w.])(\d+)(?=[A-Za-z_])", "$1 ")
                Dim bits() As String = s.Split("?"c)
                s = bits(0)
                For j As Integer = 1 To bits.Length - 1
                    n += 1
                    s &= "@p" & n & bits(j)
                Next
                parts(i) = s
            Next
            Dim cmd As New SqliteCommand(String.Join("", parts), Connection.Sqlite)
            For k As Integer = 1 To Parameters.Values.Count
                Dim value As Object = Parameters.Values(k - 1)
                If TypeOf value Is String AndAlso (String.Equals(value, "True", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(value, "False", StringComparison.OrdinalIgnoreCase)) AndAlso IsYesNo(parts, k) Then
                    value = CBool(value)
                End If
                cmd.Parameters.AddWithValue("@p" & k, If(value, DBNull.Value))
            Next
            Return cmd
        End Function

        ' Whether @pk fills a column declared BOOLEAN in "insert into t(c1,c2,...) values(v1,v2,...)".
        Private Function IsYesNo(ByVal parts() As String, ByVal k As Integer) As Boolean
            Dim masked As String = ""
            For i As Integer = 0 To parts.Length - 1
                masked &= If(i Mod 2 = 0, parts(i), "''")
            Next
            Dim m As Match = Regex.Match(masked, "^\s*insert\s+into\s+(\w+)\s*\(([^)]*)\)\s*values\s*\((.*)\)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Return False
            Dim cols() As String = m.Groups(2).Value.Split(","c)
            Dim vals() As String = m.Groups(3).Value.Split(","c)
            Dim col As Integer = Array.FindIndex(vals, Function(v) v.Trim() = "@p" & k)
            If col < 0 OrElse col >= cols.Length Then Return False
            Using info As New SqliteCommand("PRAGMA table_info(" & m.Groups(1).Value & ")", Connection.Sqlite)
                Using r As SqliteDataReader = info.ExecuteReader()
                    While r.Read()
                        If String.Equals(r("name"), cols(col).Trim(), StringComparison.OrdinalIgnoreCase) Then
                            Return String.Equals(r("type"), "BOOLEAN", StringComparison.OrdinalIgnoreCase)
                        End If
                    End While
                End Using
            End Using
            Return False
        End Function
    End Class
End Namespace
