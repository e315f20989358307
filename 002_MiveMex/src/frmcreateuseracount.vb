Imports System.Data.OleDb
''' <summary>
''' A form that collects a candidate name, email id and password, checks them, and adds one row to
''' multiuser_login. The create button runs validate_useract and calls insert_muserlogintable only
''' when it returns True. The insert reads the current highest candid and writes the next number
''' through the shared modcon.con connection, which must already be open. KeyPress handlers filter
''' keystrokes before validation, and validation then checks blanks, lengths and the number of dots.
''' </summary>
Public Class frmcreateuseracount


    Private Sub butcreateuseract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcreateuseract.Click

        If validate_useract() = True Then
            insert_muserlogintable()
        End If
    End Sub
    Private Sub getconn()

    End Sub
    Private Sub insert_muserlogintable()
        Dim rst As OleDbDataReader
        Dim candname As String = txtcandname.Text
        Dim emailid As String = txtemailid.Text
        Dim passwd As String = txtpasswd.Text
        ' Int16 holds at most 32767, so candid cannot go past that value.
        Dim candid As Int16
        Dim cmd As OleDbCommand
        ' MAX over an empty table still returns one row holding NULL, so the first account gets
        ' candid 1. With a highest candid of 7, the new row gets 8.
        cmd = New OleDbCommand("select max(candid) from multiuser_login", modcon.con)
        rst = cmd.ExecuteReader
        If rst.HasRows Then
            rst.Read()
            candid = IIf(IsDBNull(rst.Item(0)), 0, rst.Item(0))
        End If
        rst.Close()

        candid = candid + 1
        ' OleDb matches "?" placeholders by position and ignores parameter names, so the
        ' AddWithValue calls must stay in column order.
        cmd = New OleDbCommand("insert into multiuser_login(candid,candname,emailid,passwd) values(?,?,?,?)", modcon.con)
        cmd.Parameters.AddWithValue("@candid", CInt(candid))
        cmd.Parameters.AddWithValue("@candname", candname)
        cmd.Parameters.AddWithValue("@emailid", emailid)
        cmd.Parameters.AddWithValue("@passwd", passwd)
        cmd.ExecuteNonQuery()
        Dim s As Integer

        s = MsgBox("User account created successfully" & vbCrLf & "Do you want to create one more user account?", MsgBoxStyle.YesNo)
        ' Yes clears the boxes for the next account. Any other answer closes and disposes this
        ' form.
        If s = MsgBoxResult.Yes Then
            txtcandname.Text = ""
            txtemailid.Text = ""
            txtpasswd.Text = ""
            txtcandname.Focus()
            Exit Sub
        Else
            Dim objloginfrm As New frmmultiuserlogin
            objloginfrm.Activate()
            Me.Close()
            Me.Dispose(False)
        End If

    End Sub
    Private Function validate_useract() As Boolean

        Dim cntperiod As Integer = 0
        ' The result starts as True. The ElseIf chain stops at the first failing check, shows a
        ' message, focuses that box and returns False.
        validate_useract = True
        If txtcandname.Text = "" Then
            MsgBox("Candidate name cannot be blank")
            txtcandname.Focus()
            validate_useract = False
        ElseIf Len(txtcandname.Text) > 10 Then
            MsgBox("Candidate name cannot be more than 10 characters")
            txtcandname.Text = ""
            txtcandname.Focus()
            validate_useract = False
        ElseIf txtemailid.Text = "" Then
            MsgBox("emailid cannot be blank")
            txtemailid.Focus()
            validate_useract = False
        Else
            Dim strval As String = Trim(txtemailid.Text)
            Dim strchk As Integer
            ' InStr is 1-based and returns 0 when "@" is absent.
            If InStr(1, strval, "@") = 0 Then
                MsgBox("@ symbol to be used atleast once")
                txtemailid.Text = ""
                txtemailid.Focus()
                validate_useract = False
                Exit Function
            End If
            Do While InStr(1, strval, ".") <> 0
                strchk = InStr(1, strval, ".", CompareMethod.Text)
                strval = Mid(strval, strchk + 1)
                cntperiod += 1
            Loop
            If cntperiod > 2 Then
                MsgBox("for email-id maximumm two dots are allowed")
                txtemailid.Text = ""
                txtemailid.Focus()
                validate_useract = False
            ElseIf txtpasswd.Text = "" Then
                MsgBox("Password cannot be blank")
                txtpasswd.Focus()
                validate_useract = False
            ElseIf Len(txtpasswd.Text) > 8 Then
                MsgBox("Password cannot be more than 8 characters")
                txtpasswd.Text = ""
                txtpasswd.Focus()
                validate_useract = False
            End If
        End If
    End Function
   
    Private Sub frmcreateuseracount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getconn()
        txtcandname.Focus()
    End Sub
    Private Sub txtcandname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcandname.KeyPress
        ' Letters, digits and control keys such as Backspace pass. Any other key is cancelled and
        ' a message is shown.
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And Char.IsLetter(e.KeyChar) = False Then

            ' Cancels the keystroke
            e.Handled = True
            MsgBox("Please enter valid name")
        End If
    End Sub

    Private Sub txtemailid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtemailid.KeyPress
        Dim txtbx As TextBox
        txtbx = CType(sender, TextBox)

        ' Letters, digits, control keys and a first "." or "@" pass here. The blocks below
        ' override the result for those two characters.
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsLetter(e.KeyChar) Or Char.IsControl(e.KeyChar) Or (e.KeyChar = "." And txtbx.Text.IndexOf(".") < 0) Or (e.KeyChar = "@" And txtbx.Text.IndexOf("@") < 0)) Then
            e.Handled = True
        End If
        ' Allow period, but not as the first character.
        If e.KeyChar = "." Then
            ' Once the box holds any text, every dot is accepted, so more than two can be typed.
            ' The two-dot limit is enforced only in validate_useract.
            If CType(sender, TextBox).TextLength > 0 Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
        ' Allow "@" but only once.
        If e.KeyChar = "@" Then
            ' "@" needs existing text and no earlier "@". Exiting here keeps the final assignment
            ' from cancelling it.
            If CType(sender, TextBox).TextLength > 0 And txtbx.Text.IndexOf("@") < 0 Then
                e.Handled = False
                Exit Sub
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtpasswd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpasswd.KeyPress
        ' Same filter as the name box, so passwords can contain only letters and digits.
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And Char.IsLetter(e.KeyChar) = False Then

            ' Cancels the keystroke
            e.Handled = True
            MsgBox("Please enter valid password")
        End If
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        ' Closes the form without validating or saving.
        Me.Close()
    End Sub
End Class
