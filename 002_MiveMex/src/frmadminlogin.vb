Imports System.Data.OleDb
Public Class frmadminlogin

    'The administrator's password is kept in the AdminLogin table of the database.
    Private Sub butenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butenter.Click
        If txtpasswd.Text = "" Then
            MsgBox("Please enter the password")
            txtpasswd.Focus()
            Exit Sub
        End If

        ' The shared connection con must already be open; the query counts AdminLogin rows whose
        ' passwd equals the typed text, and a count of zero keeps this form open with the box
        ' cleared.
        Dim cmd As New OleDbCommand("select count(*) from AdminLogin where passwd=?", con)
        cmd.Parameters.AddWithValue("?", txtpasswd.Text)
        If cmd.ExecuteScalar() = 0 Then
            MsgBox("Enter correct password of the administrator")
            txtpasswd.Text = ""
            txtpasswd.Focus()
            Exit Sub
        End If

        ' stredcr is set outside this form: "cr" opens frmcreateuseracount, "ed" opens
        ' frmeditremoveuseract, and any other value opens nothing, though this form still closes.
        If stredcr = "cr" Then
            Dim frm As New frmcreateuseracount
            frm.Show()
        ElseIf stredcr = "ed" Then
            Dim frm As New frmeditremoveuseract
            frm.Show()
        End If
        Me.Close()
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
End Class
