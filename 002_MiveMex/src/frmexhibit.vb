Imports System.Data.OleDb
''' <summary>
''' Shows the exhibit picture of the current question each time the form becomes visible, reading
''' its ExhibitPath by the global gintqid over the shared connection con.
''' </summary>
Public Class frmexhibit

    Public Sub butclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
    End Sub

    'The default instance is shown again for each question, so the exhibit is loaded on every showing.
    Private Sub frmexhibit_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub
        Me.Text = "Exhibit"
        ' Cleared first, so a question without an exhibit does not keep the previous question's
        ' picture.
        picexhibit.Image = Nothing
        Dim cmd As New OleDbCommand("SELECT ExhibitPath FROM Questions WHERE QId = ?", con)
        cmd.Parameters.AddWithValue("@QId", CInt(gintqid))
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.Read() Then
            ' "NA" means the question has no exhibit.
            If dr.Item(0) <> "NA" Then
                picexhibit.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, dr.Item(0)))
            End If
        End If
        dr.Close()
    End Sub
End Class
