' Stand-in for System.Data.OleDb.OleDbDataReader. The rows of the SQLite result are read in full when
' the command runs and the SQLite statement is finished at once, so any number of readers can be open
' on one connection while it writes, and a reader that is never closed holds no lock.
' Columns are found by position or by name without regard to case, as Jet does. Mono.Data.Sqlite
' already gives columns declared BOOLEAN (Jet's Yes/No) as System.Boolean.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbDataReader
        Private names As New List(Of String)
        Private rows As New List(Of Object())
        Private pos As Integer = -1

        Friend Sub New(ByVal reader As SqliteDataReader)
            For i As Integer = 0 To reader.FieldCount - 1
                names.Add(reader.GetName(i))
            Next
            While reader.Read()
                Dim row(reader.FieldCount - 1) As Object
                reader.GetValues(row)
                rows.Add(row)
            End While
            reader.Close()
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            pos += 1
            Return pos < rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                If pos < 0 OrElse pos >= rows.Count Then
                    Throw New InvalidOperationException("No data exists for the row/column.")
                End If
                Return rows(pos)(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim ordinal As Integer = names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If ordinal < 0 Then Throw New IndexOutOfRangeException(name)
                Return Item(ordinal)
            End Get
        End Property

        Public Sub Close()
            rows.Clear()
        End Sub
    End Class
End Namespace
