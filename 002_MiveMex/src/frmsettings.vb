' Lets the user choose which questions an exam draws from and how long it lasts, then prepares the
' exam tables and opens frmexam. On load the form counts the Questions table through the shared
' connection con, and uses the BookMarkExam and incorrectques counts to enable the clear buttons.
' Each source radio button stores the count its mode needs in a form field, and validate_data
' checks the entered range and duration against those counts. butnext_Click validates first, then
' empties QuestIds and AnsIds and hands off to fetch_custquest or FetchQuest. It then flags
' bookmarked rows and sets gintExamTime and gintExTotQues for the exam form.
Imports System.Data.OleDb

Public Class frmsettings

    ''' <summary>
    ''' Row count of Questions taken on load; every range check treats it as the highest valid
    ''' question number.
    ''' </summary>
    Dim intTotalQuest As Int16
    ''' <summary>
    ''' Counts for the bookmarked, incorrect and customized sources. Each is set only when its radio
    ''' button becomes checked, or when a clear button refreshes it, so validate_data and
    ''' butnext_Click read the value from that moment; being Int16, each count must fit in 32767.
    ''' </summary>
    Dim inttotbkques As Int16, inttotincorques As Int16, inttotcustques As Int16

    Private Sub butback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butback.Click

        ' Opens the mode form before disposing this one, so a form stays open for the user.
        Dim frmmd As New frmmode

        frmmd.Show()

        Me.Dispose()

    End Sub

    Private Sub frmsettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Defaults assume the whole bank: start at question 1 and take all of them.
        txtstartfrom.Text = 1

        Dim cmdquest As New OleDbCommand("select count(*) from Questions", con)

        Dim drquest As OleDbDataReader

        'getting total questions
        drquest = cmdquest.ExecuteReader

        drquest.Read()
        ' A count(*) without grouping returns a single row, so one Read is enough; the value is
        ' converted to Int16 on assignment.
        intTotalQuest = drquest(0)
        drquest.Close()

        lbltotalques.Text = intTotalQuest.ToString

        txtnoofques.Text = intTotalQuest.ToString

        ' An empty bank shows 0 for both start and count instead of the default start of 1;
        ' validate_data skips its zero checks in this case.
        If intTotalQuest = 0 Then
            txtstartfrom.Text = 0
            txtnoofques.Text = 0
        End If


        txtnoofques.ReadOnly = True
        txtstartfrom.ReadOnly = True

        ' If the option was not already checked, this raises rdoselallques_CheckedChanged, which
        ' reapplies the same defaults and locks the fields.
        rdoselallques.Checked = True

        ' Default exam duration in minutes; validate_data accepts 1 to 999.
        txtexamduration.Text = 180

        Dim inttotbkq As Integer, inttotincorq As Integer

        ' These counts only decide whether the clear buttons are usable; they are not stored in
        ' inttotbkques or inttotincorques, which are filled when the matching option is chosen.
        inttotbkq = fetch_bookmarkedques()
        inttotincorq = fetch_incorrectques()

        If inttotbkq = 0 Then

            butclearbookmark.Enabled = False

        Else

            butclearbookmark.Enabled = True

        End If

        ' Only disabled here; with a nonzero count the button keeps its existing Enabled state.
        If inttotincorq = 0 Then

            butclearincorrectques.Enabled = False

        End If


    End Sub

    Private Sub rdoselallques_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoselallques.CheckedChanged

        ' Restores the full-bank defaults, since the custom range option may have changed the
        ' fields, and locks them again.
        If rdoselallques.Checked = True Then

            txtstartfrom.Text = 1
            txtnoofques.Text = intTotalQuest
            lbltotalques.Text = intTotalQuest
            txtnoofques.ReadOnly = True
            txtstartfrom.ReadOnly = True

        End If

    End Sub

    Private Sub rdobookmarkques_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdobookmarkques.CheckedChanged

        Dim drbk As OleDbDataReader

        If rdobookmarkques.Checked = True Then

            ' Counts the bookmarked questions now so validate_data can refuse this mode when none
            ' exist. The range fields are locked but keep their text, which butnext_Click does not
            ' pass to fetch_custquest.
            Dim cmdquest As New OleDbCommand("SELECT Count (*) FROM BookMarkExam", con)

            drbk = cmdquest.ExecuteReader()
            drbk.Read()

            inttotbkques = CType(drbk.Item(0), Short)

            drbk.Close()
            txtnoofques.ReadOnly = True
            txtstartfrom.ReadOnly = True

        End If

    End Sub

    Private Sub rdoselectnoofques_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoselectnoofques.CheckedChanged

        ' Unlocks the range fields and resets them to start 1 and the full count, which the user
        ' then narrows.
        If rdoselectnoofques.Checked = True Then
            txtnoofques.ReadOnly = False
            txtstartfrom.ReadOnly = False
            txtnoofques.Text = intTotalQuest
            txtstartfrom.Text = 1
            lbltotalques.Text = intTotalQuest

        End If
    End Sub

    Private Sub txtnoofques_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnoofques.Enter

        ' Clicking or tabbing into the count field switches to the custom range option; that
        ' handler resets the field to the full count and start 1 before typing begins.
        If rdoselectnoofques.Checked = False Then

            rdoselectnoofques.Checked = True

        End If

    End Sub

    Private Sub txtnoofques_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnoofques.KeyPress

        ' Digits and control characters such as Backspace pass; anything else is swallowed by
        ' setting Handled and reported.
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
            MsgBox("Please enter valid number ")
        End If


    End Sub

    Private Sub txtstartfrom_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtstartfrom.Enter

        ' Same switch as for the count field, so entering either range field unlocks both.
        If rdoselectnoofques.Checked = False Then

            rdoselectnoofques.Checked = True

        End If
    End Sub

    Private Sub txtstartfrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstartfrom.KeyPress

        ' Same digit filter as the count field.
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
            MsgBox("Please enter valid number ")
        End If


    End Sub

    Private Sub rdocustques_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdocustques.CheckedChanged
        Dim cmdcust As OleDbCommand
        Dim drcust As OleDbDataReader
        ' Created on every change of this option, but shown only when it becomes checked.
        Dim frmcustque As New frmcustomizeques

        If rdocustques.Checked = True Then

            ' Modal, so the count below is taken after the user has finished choosing customized
            ' questions.
            frmcustque.ShowDialog()

            txtstartfrom.ReadOnly = True
            txtnoofques.ReadOnly = True

            'Get the count of customized questions
            cmdcust = New OleDbCommand("select count(Qid) from Cust_Ques", con)

            drcust = cmdcust.ExecuteReader

            ' count(Qid) counts rows with a non-null Qid; if the reader has no row, inttotcustques
            ' keeps its earlier value.
            If drcust.HasRows = True Then

                drcust.Read()

                inttotcustques = CType(drcust(0), Short)
            End If
            drcust.Close()


        End If

    End Sub

    Private Function validate_data() As Boolean

        ' Starts True and each failed check sets it False; most checks then exit, so only the
        ' first problem is reported and focused.
        validate_data = True
        Dim strtime As String
        Dim strbkinc As String
        Dim intcnt As Integer

        ' Blank fields are caught first because the comparisons below convert the text to numbers.
        If txtnoofques.Text = "" Then
            MsgBox("Please Enter the number of Questions", MsgBoxStyle.Information, "Exam Questions")

            validate_data = False
            txtnoofques.Focus()
            Exit Function
        End If

        If txtstartfrom.Text = "" Then
            MsgBox("Please Enter the starting Question number", MsgBoxStyle.Information, "Exam Questions")

            validate_data = False
            txtstartfrom.Focus()
            Exit Function
        End If

        If txtexamduration.Text = "" Then
            MsgBox("Duration of the exam cannot be blank", MsgBoxStyle.Information, "Exam Questions")
            validate_data = False
            txtexamduration.Focus()
            Exit Function
        End If

        ' Questions section Processing.

        If intTotalQuest <> 0 Then
            ' The text is compared to 0 after numeric conversion, so "0" and "00" both match.
            If txtnoofques.Text = 0 And lbltotalques.Text <> 0 Then
                MsgBox("Number of Questions selected cannot be zero", MsgBoxStyle.Information, "Number of Questions")
                validate_data = False
                txtnoofques.Text = ""
                txtnoofques.Focus()
                Exit Function
            End If
            If txtstartfrom.Text = 0 And lbltotalques.Text <> 0 Then
                MsgBox("Starting Question Number cannot be zero", MsgBoxStyle.Information)
                validate_data = False
                txtstartfrom.Text = ""
                txtstartfrom.Focus()

            End If

        End If

        ' Each list mode needs its own count, filled by the radio handlers, so a mode whose list
        ' was empty when selected is refused.
        If rdobookmarkques.Checked = True Then
            If inttotbkques = 0 Then
                MsgBox("BookMarked questions are not available", MsgBoxStyle.Information)
                validate_data = False
                Exit Function
            End If
        ElseIf rdoincorrectques.Checked = True Then

            If inttotincorques = 0 Then
                MsgBox("Incorrect questions are not available", MsgBoxStyle.Information)
                validate_data = False
                Exit Function
            End If

        ElseIf rdocustques.Checked = True Then
            If inttotcustques = 0 Then
                MsgBox("Number of customized questions selected cannot be zero", MsgBoxStyle.Information)
                validate_data = False
                Exit Function
            End If

        ElseIf rdoselallques.Checked = True Then
            ' The last question used is start plus count minus one: start 5 with 10 questions
            ' reaches question 14, which fails when intTotalQuest is 12. Val reads leading digits,
            ' so an empty or non-numeric field counts as 0.
            If Val(txtnoofques.Text) + Val(txtstartfrom.Text) - 1 > intTotalQuest Then
                MsgBox("Sufficient Questions not avialable", MsgBoxStyle.Information, "Exam Questions")
                validate_data = False
                txtnoofques.Focus()
                Exit Function
            ElseIf Val(txtnoofques.Text) = 0 Then
                MsgBox("Questions are not available", MsgBoxStyle.Information)
                validate_data = False
                Exit Function
            End If

        ElseIf rdoselectnoofques.Checked = True Then
            ' Same upper bound as the all-questions branch, using the user's own start and count.
            If Val(txtnoofques.Text) + Val(txtstartfrom.Text.ToString) - 1 > intTotalQuest Then

                MsgBox("Sufficient Questions not available", MsgBoxStyle.Information, "Exam Questions")
                validate_data = False
                txtnoofques.Focus()
                Exit Function
            End If
        End If

        'Exam time section processing

        strtime = txtexamduration.Text

        ' Each pass tests the first character of strtime against ASCII digit codes 48 to 57, then
        ' Right drops that character, so after Len passes every character has been tested. For
        ' "18a" the third pass finds 'a' and stops.
        For intcnt = 1 To Len(txtexamduration.Text)

            strbkinc = strtime.Substring(0, 1)

            If Asc(strbkinc) < 48 Or Asc(strbkinc) > 57 Then
                MsgBox("Please Specify the Time Properly", MsgBoxStyle.Information, "Exam TIme")
                validate_data = False
                txtexamduration.Focus()
                Exit Function
            End If
            strtime = Microsoft.VisualBasic.Right(strtime, Len(strtime) - 1)
        Next

        ' The text is now digits only, so it compares as a number; "0" and "1000" are both
        ' rejected.
        If txtexamduration.Text <= 0 Then

            MsgBox("Please Specify the Time Properly", MsgBoxStyle.Information, "Exam TIme")
            validate_data = False
            txtexamduration.Focus()

        ElseIf txtexamduration.Text > 999 Then

            MsgBox("Please Specify the Time Less than 1000 Minutes", MsgBoxStyle.Information, "Exam TIme")
            validate_data = False
            txtexamduration.Focus()

        Else
            ' Only an accepted duration is stored here; butnext_Click assigns it again after
            ' validation.
            gintExamTime = txtexamduration.Text
        End If

    End Function

    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click

        Me.Cursor = Cursors.WaitCursor

        ' Validation runs before any table is touched, so refused settings leave QuestIds and
        ' AnsIds as they were.
        If validate_data() = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        gintExamTime = txtexamduration.Text

        'delete previous values
        Dim cmd As OleDbCommand

        'delete Questids
        cmd = New OleDbCommand("delete * from QuestIds", con)
        ' QuestIds and AnsIds hold the previous exam's selection; emptying them first means the
        ' fetch below starts from empty tables.
        cmd.ExecuteNonQuery()

        'delete Ansids
        cmd = New OleDbCommand("delete * from AnsIds", con)
        cmd.ExecuteNonQuery()


        If rdobookmarkques.Checked = True Then

            'Calling fetch bookmarked questions
            fetch_custquest("BookMarkExam", inttotbkques, CType(chkrandques.CheckState, Boolean), CType(chkrandans.CheckState, Boolean))
            ' gintExTotQues tells the exam how many questions to expect; for list modes it is the
            ' count read when the option was chosen.
            gintExTotQues = inttotbkques
        ElseIf rdocustques.Checked = True Then
            'Calling fetch Customized questions
            fetch_custquest("Cust_Ques", inttotcustques, CType(chkrandques.CheckState, Boolean), CType(chkrandans.CheckState, Boolean))
            gintExTotQues = inttotcustques
        ElseIf rdoincorrectques.Checked = True Then
            'Calling fetch incorrect questions
            fetch_custquest("incorrectques", inttotincorques, CType(chkrandques.CheckState, Boolean), CType(chkrandans.CheckState, Boolean))
            gintExTotQues = inttotincorques
        Else
            'Calling fetch Function
            FetchQuest("Questions", txtnoofques.Text, CType(chkrandques.CheckState, Boolean), CType(chkrandans.CheckState, Boolean), txtstartfrom.Text)

            ' All-questions and custom range modes share this branch, with FetchQuest receiving
            ' the typed count and start; the count text is converted to a number here.
            gintExTotQues = txtnoofques.Text
        End If

        ' Update the Bookmark flag by the procedure

        procto_updatebookmarkflag()

        ' frmexam is used through its default instance; this form is disposed only after the exam
        ' form is shown.
        frmexam.Show()

        Me.Cursor = Cursors.Default


        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Runs after the fetch call, so it marks rows in the rebuilt QuestIds. For each BookMarkExam
    ''' row, the first column is read as the question id and that QId's Bookmarked field is set to
    ''' Yes; ids with no row in QuestIds update nothing.
    ''' </summary>
    Private Sub procto_updatebookmarkflag()
        Dim cmdup As OleDbCommand
        Dim drbk As OleDbDataReader
        Dim intqid As Int16
        Dim cmdbkfrs As New OleDbCommand("select * from BookMarkExam", con)


        drbk = cmdbkfrs.ExecuteReader

        Do While drbk.Read

            intqid = CType(drbk(0), Int16)


            ' The id is an Int16, so it is concatenated into the SQL as a plain number.
            cmdup = New OleDbCommand("update QuestIds set Bookmarked=Yes where QId=" & intqid, con)
            cmdup.ExecuteNonQuery()
        Loop

        drbk.Close()

    End Sub

    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        ' procto_saveusercount runs first. Application.Exit closes forms with
        ' CloseReason.ApplicationExitCall, so FormClosing below does not reopen frmmode.
        procto_saveusercount()

        Application.Exit()


    End Sub

    Private Sub frmsettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim blnstate As Boolean

        ' e.Cancel is captured before and written back after, so the close goes ahead unchanged;
        ' only a user-initiated close reopens frmmode.
        blnstate = e.Cancel
        If e.CloseReason = CloseReason.UserClosing Then

            Dim frmmd As New frmmode

            frmmd.Show()
            Me.Dispose(False)

        End If

        e.Cancel = blnstate

    End Sub

    Private Sub mnuabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabout.Click

        Dim frmaboutobj As New frmabout

        frmaboutobj.ShowDialog()

    End Sub

    Private Sub mnucontents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontents.Click
        Dim strexamloc As String

        ' The help file is looked up in the application's own directory and opened at its table of
        ' contents.
        strexamloc = My.Application.Info.DirectoryPath
        strexamloc = strexamloc & "\Examsim.chm"

        Help.ShowHelp(Me.ParentForm, strexamloc, HelpNavigator.TableOfContents)

    End Sub

    Private Sub mnudiscl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudiscl.Click
        Dim strexamloc As String

        strexamloc = My.Application.Info.DirectoryPath
        strexamloc = strexamloc & "\Examsim.chm"

        ' Opens one named topic inside the same help file.
        Help.ShowHelp(Me.ParentForm, strexamloc, HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    Private Sub mnuregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuregister.Click
        Dim frmobj As New frmhelpregister

        frmobj.ShowDialog()

    End Sub

    Private Sub txtexamduration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtexamduration.KeyPress

        ' Same digit filter as the range fields but without a message; validate_data checks each
        ' character again.
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True

        End If

    End Sub

    Private Sub rdoincorrectques_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoincorrectques.CheckedChanged

        Dim drinc As OleDbDataReader

        If rdoincorrectques.Checked = True Then

            Dim cmdincorrectquest As New OleDbCommand("SELECT Count (*) FROM incorrectques", con)

            drinc = cmdincorrectquest.ExecuteReader()
            drinc.Read()

            inttotincorques = CType(drinc.Item(0), Short)

            drinc.Close()
            txtnoofques.ReadOnly = True
            txtstartfrom.ReadOnly = True

        End If
    End Sub

    Private Sub butclearbookmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclearbookmark.Click

        Dim intans As Integer
        Dim cmdbkclear As OleDbCommand

        intans = MsgBox("Do you want to clear all Bookmarked Questions?", MsgBoxStyle.YesNo)

        ' Only an explicit No stops the deletion.
        If intans <> vbNo Then

            ' Removes every bookmark and disables the button, matching what Load does for an empty
            ' list.
            cmdbkclear = New OleDbCommand("delete * from BookMarkExam", con)
            cmdbkclear.ExecuteNonQuery()
            butclearbookmark.Enabled = False
            txtnoofques.ReadOnly = True
            txtstartfrom.ReadOnly = True

            ' Refresh the count if the option is checked
            If rdobookmarkques.Checked = True Then

                Dim drbk As OleDbDataReader
                Dim cmdquest As New OleDbCommand("SELECT Count (*) FROM BookMarkExam", con)


                ' Recounts so validate_data sees the list after deletion rather than the count
                ' taken when the option was chosen.
                drbk = cmdquest.ExecuteReader()
                drbk.Read()

                inttotbkques = CType(drbk.Item(0), Short)

                drbk.Close()
                txtnoofques.ReadOnly = True
                txtstartfrom.ReadOnly = True

            End If

        End If

    End Sub

    Private Function fetch_bookmarkedques() As Integer
        Dim cmdbk As OleDbCommand
        Dim drbk As OleDbDataReader


        ' Reads the single row of the count and closes the reader before returning, converting the
        ' count to Integer rather than Int16.
        cmdbk = New OleDbCommand("SELECT Count (*) FROM BookMarkExam", con)

        drbk = cmdbk.ExecuteReader

        drbk.Read()

        fetch_bookmarkedques = CType(drbk(0), Integer)
        drbk.Close()


    End Function

    Private Function fetch_incorrectques() As Integer

        Dim cmdinc As OleDbCommand
        Dim drinc As OleDbDataReader


        ' Same pattern as fetch_bookmarkedques, applied to incorrectques.
        cmdinc = New OleDbCommand("SELECT Count (*) FROM incorrectques", con)

        drinc = cmdinc.ExecuteReader

        drinc.Read()

        fetch_incorrectques = CType(drinc(0), Integer)
        drinc.Close()

    End Function

    Private Sub butclearincorrectques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclearincorrectques.Click


        Dim intans As Integer
        Dim cmdincclear As OleDbCommand

        intans = MsgBox("Do you want to clear all Incorrect Questions?", MsgBoxStyle.YesNo)

        ' Mirrors butclearbookmark_Click for the incorrect list: only No cancels, the table is
        ' emptied and the count is refreshed if that option is selected.
        If intans <> vbNo Then

            cmdincclear = New OleDbCommand("delete * from incorrectques", con)
            cmdincclear.ExecuteNonQuery()
            butclearincorrectques.Enabled = False
            txtnoofques.ReadOnly = True
            txtstartfrom.ReadOnly = True

            ' Refresh the count if the option is checked
            If rdoincorrectques.Checked = True Then

                Dim drinc As OleDbDataReader
                Dim cmdquest As New OleDbCommand("SELECT Count (*) FROM incorrectques", con)


                drinc = cmdquest.ExecuteReader()
                drinc.Read()

                inttotincorques = CType(drinc.Item(0), Short)

                drinc.Close()
                txtnoofques.ReadOnly = True
                txtstartfrom.ReadOnly = True

            End If

        End If

    End Sub

End Class
