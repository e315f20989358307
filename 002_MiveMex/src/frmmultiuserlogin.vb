Imports System.Data.OleDb

''' <summary>
''' Lets a user pick a name from the multiuser_login table, checks the typed password against the
''' stored one, saves the remember-password choice for that name, then opens frmmode and disposes
''' itself. Loading clears the shared flag stredcr and enables the create and edit buttons from
''' gblncruser and gblnedituser. Those buttons set stredcr to "cr" or "ed" before showing
''' frmadminlogin modally. Choosing a name refills the password box when that row's rempasswd is
''' true. Every query runs on the shared connection con, which has to be open already because
''' getconn has an empty body.
''' </summary>
Public Class frmmultiuserlogin

    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click, mnuexit.Click
        If MsgBox("Do you want to exit?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Application.Exit()
        End If
    End Sub

    Private Sub frmmultiuserlogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call getconn()
        stredcr = ""
        If gblncruser = True Then
            butcruseract.Enabled = True
        Else
            butcruseract.Enabled = False
        End If

        If gblnedituser = True Then
            butedituseract.Enabled = True
        Else
            butedituseract.Enabled = False
        End If
        Call populate_cbouser()
    End Sub

    Private Sub getconn()

    End Sub

    Private Sub populate_cbouser()
        ' Names are added in candid order, not alphabetically.
        Dim cursor As New OleDbCommand("select candname from multiuser_login order by candid", con)
        Dim rdr As OleDbDataReader = cursor.ExecuteReader
        Do While (rdr.Read = True)
            cbousername.Items.Add(rdr(0))
        Loop
        rdr.Close()
    End Sub

    Private Sub butenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butenter.Click
        ' "[SELECT]" is the placeholder text. Any other text, including a typed name missing from
        ' the table, goes on to the password check.
        If cbousername.Text = "[SELECT]" Then
            MsgBox("Please select the user name from dropdown list to login")
            cbousername.Focus()
            Exit Sub
        End If

        If txtpasswd.Text = "" Then
            MsgBox("Please enter the password")
            txtpasswd.Focus()
            Exit Sub
        End If

        ' check_passwd gives False both for a wrong password and for a name with no row.
        If check_passwd(txtpasswd.Text) = False Then
            MsgBox("Enter correct password of a user")
            txtpasswd.Text = ""
            txtpasswd.Focus()
            Exit Sub
        Else
            gstrmuser = cbousername.Text
            If chkrempass.Checked = True Then
                ' The choice is stored per name, so proctorempasswd can refill the password the
                ' next time this name is selected.
                Dim cursor As New OleDbCommand("update multiuser_login set rempasswd=Yes where candname=?", con)
                cursor.Parameters.AddWithValue("?", cbousername.Text)
                cursor.ExecuteNonQuery()
            ElseIf chkrempass.Checked = False Then
                Dim cursor As New OleDbCommand("update multiuser_login set rempasswd=No where candname=?", con)
                cursor.Parameters.AddWithValue("?", cbousername.Text)
                cursor.ExecuteNonQuery()
            End If
            Dim frm As New frmmode
            frm.Show()
            Me.Dispose(False)
        End If
    End Sub


    ''' <summary>
    ''' check_passwd is only assigned inside the HasRows branch, so an unknown name returns the
    ''' default False. gstremailid is set from the row before the comparison, so it is filled even
    ''' when the password is wrong.
    ''' </summary>
    Private Function check_passwd(ByVal strpass As String) As Boolean
        Dim cursor As New OleDbCommand("select passwd,emailid from multiuser_login where candname=?", con)
        cursor.Parameters.AddWithValue("?", cbousername.Text)
        Dim rdr As OleDbDataReader = cursor.ExecuteReader
        Try
            If rdr.HasRows Then
                rdr.Read()
                gstremailid = rdr(1)
                If strpass = rdr(0) Then
                    check_passwd = True
                Else
                    check_passwd = False
                End If
            End If
        Finally
            rdr.Close()
        End Try
    End Function

    Private Sub butcruseract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcruseract.Click
        stredcr = "cr"
        Dim frm As New frmadminlogin
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog()
    End Sub

    Private Sub cbousername_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbousername.GotFocus
        ' Clearing first stops every focus from adding the names a second time.
        cbousername.Items.Clear()
        Call populate_cbouser()

    End Sub

    Private Sub butedituseract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butedituseract.Click
        stredcr = "ed"
        Dim frm As New frmadminlogin
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog()
    End Sub

    Private Sub frmmultiuserlogin_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' lblncancel starts from the incoming e.Cancel, so closes not started by the user keep
        ' whatever cancel state they arrived with.
        Dim lblncancel As Boolean = e.Cancel
        If e.CloseReason = CloseReason.UserClosing Then
            If MsgBox("Do you want to exit?", MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then
                Me.Dispose(False)
                Application.Exit()
                lblncancel = False

            Else
                ' Answering No cancels the close and returns at once, leaving the form open.
                lblncancel = True
                e.Cancel = lblncancel
                Exit Sub
            End If
        End If
        e.Cancel = lblncancel
    End Sub

    Private Sub cbousername_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbousername.SelectedIndexChanged
        proctorempasswd()
    End Sub

    Private Sub proctorempasswd()
        txtpasswd.Text = ""
        ' Resetting first means a name without a remembered password shows an empty box and an
        ' unticked check.
        chkrempass.CheckState = CheckState.Unchecked
        Dim cursor As New OleDbCommand("select passwd,rempasswd from multiuser_login where candname=?", con)
        cursor.Parameters.AddWithValue("?", cbousername.Text)
        Dim rdr As OleDbDataReader = cursor.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            ' For example, a row with rempasswd Yes puts its stored passwd into txtpasswd and
            ' ticks chkrempass. With No, the fields stay cleared.
            If rdr(1) = True Then
                txtpasswd.Text = rdr(0)
                chkrempass.CheckState = CheckState.Checked
            End If
        End If
        rdr.Close()
    End Sub

End Class
