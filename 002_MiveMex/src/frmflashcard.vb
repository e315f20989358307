' Loads the explanation for the question whose id is in gintqid from the Questions table through
' connection con and shows it in txtexpln, retitling the window when gblnResOpen or gblnrevbutclk
' is set.
Imports System.Data.OleDb
Public Class frmflashcard

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub butclose_Click(sender As Object, e As EventArgs) Handles butclose.Click
        Me.Close()
        Me.Dispose(False)
    End Sub

    Private Sub frmflashcard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If gblnResOpen = True Or gblnrevbutclk = True Then
            Me.Text = "Explanation"
        End If

        Dim cmd = New OleDbCommand("SELECT Expln FROM Questions where QId = ?", con)
        cmd.Parameters.AddWithValue("@QId", CInt(gintqid))
        Dim dr As OleDbDataReader = cmd.ExecuteReader

        dr.Read()
        ' An explanation stored as "NA" leaves txtexpln with whatever text it already had.
        If dr.Item(0) <> "NA" Then
            txtexpln.Text = dr.Item(0)
        End If
        dr.Close()
        txtexpln.SelectionStart = 0

    End Sub
End Class
