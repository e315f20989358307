' Login form for a single user. On load it stores the trimmed product ID in StrPid and pre-fills
' the name as Guest. Enter validates the name and, for non-guest names, inserts it into
' Singuser_login through the shared connection con, which must already be open. It then sets
' gstrsuser, opens frmmode and disposes this form. Exit and a user close both call
' procto_saveusercount before ending the application.
Imports System
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.IO.File
Imports Microsoft.Win32
Public Class frmsingleuser
    Private Sub frmsingleuser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        StrPid = Trim(GetProdID())
        txtuname.Text = "Guest"
        gstrsuser = txtuname.Text
    End Sub


    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click

        procto_saveusercount()
        Application.Exit()

    End Sub

    Private Sub butenter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butenter.Click
        Dim struname As String

        struname = txtuname.Text

        If txtuname.Text = "" Then

            MsgBox("User Name cannot be empty,Please enter user name")
            txtuname.Focus()
            Exit Sub
        End If

        ' The check ignores case, so any spelling of guest skips the insert; other names are
        ' inserted on every entry, repeats included.
        If struname.ToUpper <> "GUEST" Then

            Dim coder As New OleDb.OleDbCommand("insert into Singuser_login (User_Name) values(?)", con)
            coder.Parameters.AddWithValue("@User_Name", struname)
            coder.ExecuteNonQuery()

        End If
        gstrsuser = struname

        Dim frm As New frmmode
        frm.Show()
        Me.Dispose(False)

    End Sub

    Private Sub frmsingleuser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim cancl As Boolean
        cancl = e.Cancel
        ' Only user-initiated closes save and exit; for any other reason the incoming Cancel value
        ' is kept.
        If e.CloseReason = CloseReason.UserClosing Then


            procto_saveusercount()
            Me.Dispose(False)
            Application.Exit()
            cancl = False
        End If
        e.Cancel = cancl

    End Sub

    Private Sub txtuname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtuname.KeyPress
        ' Symbols and punctuation are blocked, while Backspace and other control keys still pass.
        If (Char.IsDigit(e.KeyChar)) Or (Char.IsLetter(e.KeyChar)) Or (Char.IsControl(e.KeyChar)) Or (Char.IsWhiteSpace(e.KeyChar)) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

End Class
