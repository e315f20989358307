' Lets an administrator view, edit and save the exam settings held in the AdminConfig row with
' Index 1, using the shared OleDb connection con, which must already be open because nothing here
' opens it. On load that row fills the text boxes and check boxes; the show-defaults button
' refills the same controls from the AdminDef default columns instead. OK runs validate_data, then
' validate_noofquesperexam, which recomputes the number of exams from the question count, and then
' save_adminconf writes the controls back with one UPDATE. A close started by the user, from
' either button or the title bar, goes through FormClosing, which opens a new frmmode. Readers are
' closed before the next command runs on con.
Imports System.Data.OleDb

Public Class frmexamconf
    
    '
    'Modified on 8th Aug 2007
    '
    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        ' Close raises FormClosing with UserClosing, so cancelling also opens a new frmmode rather
        ' than only dismissing this form.
        Me.Close()
    End Sub

    Private Sub getconn()

    End Sub

    Private Sub frmexamconf_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Filling the controls from the saved configuration first makes the form open on the
        ' current values, not the defaults.
        disp_adminconf_det()
        'setting the cursor to the begining of the text
        txtexamname.SelectionStart = 0
    End Sub
    '
    'Function : DISP_ADMINCONF_DET
    'Purpose  : It will display default admin configuration details
    '           that is admin default configuration details
    '
    Private Sub disp_adminconf_det()
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        ' Etype, SimulatorMode, ExamNum and ExamName are selected but never copied to a control
        ' below.
        cmd = New OleDbCommand("SELECT ExamName,Etype,NofQues,PassPercentage,MaxScore,MaxTime,LearnMode,ExamMode,SimulatorMode,BeginScore,IntScore,ExpScore,Previous,Review,Exams,ExamNum,BookmarkDef,Pausetimerdef FROM AdminConfig where Index = 1 ", con)
        reader = cmd.ExecuteReader()
        ' When no row has Index 1, the controls keep whatever they already show.
        If reader.HasRows Then
            reader.Read()
            ' The exam name comes from modcon.gstrExamName, not the ExamName column, and
            ' save_adminconf never writes it back.
            txtexamname.Text = modcon.gstrExamName
            ' Values go straight into Text by implicit conversion; a null column value would throw
            ' here, before the reader is closed.
            txtnoofexams.Text = reader("Exams")
            txtnoofqusperexam.Text = reader("NofQues")
            txtpasspercentage.Text = reader("PassPercentage")
            txtmaxtime.Text = reader("MaxTime")
            txtmaxscore.Text = reader("MaxScore")
            txtbegscore.Text = reader("BeginScore")
            txtintscore.Text = reader("IntScore")
            txtexpscore.Text = reader("ExpScore")
            ' Each flag column maps to one check box: True gives Checked, anything else gives
            ' Unchecked.
            If reader("LearnMode") = True Then
                chklearnmode.CheckState = CheckState.Checked
            Else
                chklearnmode.CheckState = CheckState.Unchecked
            End If
            If reader("ExamMode") = True Then
                chkexammode.CheckState = CheckState.Checked
            Else
                chkexammode.CheckState = CheckState.Unchecked
            End If
            If reader("Previous") = True Then
                chkprev.CheckState = CheckState.Checked
            Else
                chkprev.CheckState = CheckState.Unchecked
            End If
            If reader("Review") = True Then
                chkreview.CheckState = CheckState.Checked
            Else
                chkreview.CheckState = CheckState.Unchecked
            End If
            If reader("BookmarkDef") = True Then
                chkbookmarkallowed.CheckState = CheckState.Checked
            Else
                chkbookmarkallowed.CheckState = CheckState.Unchecked
            End If
            If reader("Pausetimerdef") = True Then
                chkpausetimer.CheckState = CheckState.Checked
            Else
                chkpausetimer.CheckState = CheckState.Unchecked
            End If
        End If
        ' An open reader blocks any other command on the same connection, so it must be closed
        ' before the next query on con.
        reader.Close()
    End Sub
    '
    'Function : ADMIN_DEFCONFDET()
    'Purpose - It will display by default admin configuration defaulta details
    '
    Private Sub admin_defconfdet()
        ' Mirrors disp_adminconf_det but reads the Def columns of AdminDef, so the controls show
        ' the defaults without saving anything; they reach AdminConfig only if OK is pressed
        ' afterwards.
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        cmd = New OleDbCommand("SELECT ExamNameDef,EtypeDef,NofQuesDef,PassPercentageDef,MaxScoreDef,MaxTimeDef,LearnModeDef,ExamModeDef,SimulatorModeDef,BeginScoreDef,IntScoreDef,ExpScoreDef,PreviousDef,ReviewDef,ExamsDef,ExamNum,BookmarkDef,Pausetimerdef FROM AdminDef where Index = 1 ", con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            txtexamname.Text = modcon.gstrExamName
            txtnoofexams.Text = reader("ExamsDef")
            txtnoofqusperexam.Text = reader("NofQuesDef")
            txtpasspercentage.Text = reader("PassPercentageDef")
            txtmaxtime.Text = reader("MaxTimeDef")
            ' The reader finds columns regardless of case, so MaxScoredef still resolves to
            ' MaxScoreDef.
            txtmaxscore.Text = reader("MaxScoredef")
            txtbegscore.Text = reader("BeginScoreDef")
            txtintscore.Text = reader("IntScoreDef")
            txtexpscore.Text = reader("ExpScoreDef")
            If reader("LearnModeDef") = True Then
                chklearnmode.CheckState = CheckState.Checked
            Else
                chklearnmode.CheckState = CheckState.Unchecked
            End If
            If reader("ExamModeDef") = True Then
                chkexammode.CheckState = CheckState.Checked
            Else
                chkexammode.CheckState = CheckState.Unchecked
            End If
            If reader("PreviousDef") = True Then
                chkprev.CheckState = CheckState.Checked
            Else
                chkprev.CheckState = CheckState.Unchecked
            End If
            If reader("ReviewDef") = True Then
                chkreview.CheckState = CheckState.Checked
            Else
                chkreview.CheckState = CheckState.Unchecked
            End If
            ' BookmarkDef and Pausetimerdef have the same names in both tables, so these two
            ' blocks read the same column names as disp_adminconf_det.
            If reader("BookmarkDef") = True Then
                chkbookmarkallowed.CheckState = CheckState.Checked
            Else
                chkbookmarkallowed.CheckState = CheckState.Unchecked
            End If
            If reader("Pausetimerdef") = True Then
                chkpausetimer.CheckState = CheckState.Checked
            Else
                chkpausetimer.CheckState = CheckState.Unchecked
            End If
        End If
        reader.Close()
    End Sub
    Private Sub butshowdef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butshowdef.Click
        ' Only the controls change; the AdminConfig row stays as it was until OK saves.
        admin_defconfdet()
    End Sub

    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        If validate_data() = True Then 'data entered is valid
            ' Runs after validate_data has accepted the typed exam count and then overwrites
            ' txtnoofexams with the count derived from the question total, so the saved Exams
            ' value is the derived one. Example: 100 questions and 30 per exam give 3 exams
            ' whatever was typed.
            validate_noofquesperexam()
            ' Saving happens only when validate_data returned True; a failed check leaves the
            ' table unchanged and the form open.
            save_adminconf()
            ' Close raises FormClosing with UserClosing, and that handler opens the new frmmode.
            Me.Close()
        End If
    End Sub
    '
    'Function : save_adminconf
    'Purpose : this function will save the admin configuration
    '          details 
    Private Sub save_adminconf()
        ' Builds one UPDATE by string concatenation. Val reads the leading number of each box, so
        ' 75 becomes Passpercentage=75 and an empty box becomes 0; the Boolean flags go into the
        ' SQL text in their string form. The exam name and the AdminDef table are left unchanged.
        Dim cmd As OleDbCommand
        Dim learnmode, exammode, prev, review, bookmark, pausetimer As Boolean
        ' IIf returns Object, and assigning it to a Boolean converts it back, so a flag is True
        ' only when its box is Checked; Indeterminate gives False.
        learnmode = IIf(chklearnmode.CheckState = CheckState.Checked, True, False)
        exammode = IIf(chkexammode.CheckState = CheckState.Checked, True, False)
        prev = IIf(chkprev.CheckState = CheckState.Checked, True, False)
        review = IIf(chkreview.CheckState = CheckState.Checked, True, False)
        bookmark = IIf(chkbookmarkallowed.CheckState = CheckState.Checked, True, False)
        pausetimer = IIf(chkpausetimer.CheckState = CheckState.Checked, True, False)
        ' Only the row with Index 1 is updated, the same row the form loads.
        cmd = New OleDbCommand("UPDATE AdminConfig SET NofQues=" & Val(Me.txtnoofqusperexam.Text) & ", Passpercentage=" & Val(Me.txtpasspercentage.Text) & ", MaxScore=" & Val(Me.txtmaxscore.Text) & ", MaxTime=" & Val(Me.txtmaxtime.Text) & ",BeginScore=" & Val(Me.txtbegscore.Text) & ", IntScore=" & Val(Me.txtintscore.Text) & ",ExpScore=" & Val(Me.txtexpscore.Text) & ",Exams=" & Val(Me.txtnoofexams.Text) & ",LearnMode=" & learnmode & ", ExamMode=" & exammode & ", Previous=" & prev & ", Review=" & review & ",BookmarkDef=" & bookmark & ",Pausetimerdef=" & pausetimer & " where [Index]=1 ", con)
        cmd.ExecuteNonQuery()
        ' The message appears once ExecuteNonQuery returns without throwing; the row count it
        ' returns is not checked.
        MsgBox("Configuration Updated Successfully", MsgBoxStyle.OkOnly, "Update")
    End Sub
    '
    'Function : RETURN_TOTALQUES()
    'Purpose : To return the total number of questions in the database
    '
    Private Function functionto_rettotalques() As Int16
        ' Returns the number of rows in questions as Int16, so a count above 32767 cannot fit and
        ' the assignment would throw.
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        cmd = New OleDbCommand("select count(*) from questions", con)
        reader = cmd.ExecuteReader
        ' count(*) always yields exactly one row, so Read needs no check here.
        reader.Read()
        functionto_rettotalques = reader(0)
        reader.Close()
    End Function

    ''' <summary>
    ''' Checks the boxes in screen order and stops at the first failure: it shows a message, often
    ''' clears the box, moves focus there and returns False. Enforced: exams nonzero, questions per
    ''' exam nonzero and no more than the question total, pass percentage 1 to 100, maximum score 1
    ''' to 1000, time above 0 and at most 999, and the three level scores nonzero.
    ''' </summary>
    Private Function validate_data() As Boolean
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Dim ltotalques As Integer
        ltotalques = functionto_rettotalques()
        ' Reads the first AdminDef row with no Index filter; ExamsDef is held as Object, so the
        ' comparison below is resolved at run time.
        cmd = New OleDbCommand("select ExamsDef,NofQuesDef from AdminDef", con)
        reader = cmd.ExecuteReader()
        reader.Read()
        Dim glnoexam As Int16 = reader(1)
        Dim ldefexams As Object = reader(0)
        reader.Close()
        'default value assignment
        validate_data = True
        If txtexamname.Text = "" Then
            MsgBox("Please enter a exam name", MsgBoxStyle.Information, "Exam Name")
            validate_data = False
            txtexamname.Focus()
            Exit Function
        End If
        If txtnoofexams.Text = "" Then
            MsgBox("Please Enter the Number of Exams", MsgBoxStyle.Information, "Exams")
            validate_data = False
            txtnoofexams.Text = ""
            txtnoofexams.Focus()
            Exit Function
        End If
        If Val(txtnoofexams.Text) = 0 Then
            MsgBox("Number of Exams cannot be zero", MsgBoxStyle.Information, "Exams")
            validate_data = False
            txtnoofexams.Text = ""
            txtnoofexams.Focus()
            Exit Function
        End If
        ' A count is rejected only when it exceeds both the default and 10. Example: with a
        ' default of 5, 8 passes because it is not over 10, while 12 fails; with a default of 15,
        ' 12 passes.
        If (Val(txtnoofexams.Text) > ldefexams) And Val(txtnoofexams.Text) > 10 Then
            MsgBox("Number of exams should be less than the default number of exams", MsgBoxStyle.Information, "Exams")
            validate_data = False
            txtnoofexams.Text = ""
            txtnoofexams.Focus()
            Exit Function
        End If
        If txtnoofqusperexam.Text = "" Then
            MsgBox("Please Enter thequestions per exams", MsgBoxStyle.Information, "Exam Questions")
            validate_data = False
            txtnoofqusperexam.Focus()
            Exit Function
        End If
        If Val(txtnoofqusperexam.Text) = 0 Then
            MsgBox("Number of questions per exams cannot be zero", MsgBoxStyle.Information, "Exam Questions")
            validate_data = False
            txtnoofqusperexam.Text = ""
            txtnoofqusperexam.Focus()
            Exit Function
        End If
        
        ' validate_noofquesperexam repeats this limit, and it also runs whenever the box loses
        ' focus.
        If Val(txtnoofqusperexam.Text) > ltotalques Then
            MsgBox("Number of questions per exam cannot be greater than total question", MsgBoxStyle.Information, "Exam Questions")
            validate_data = False
            txtnoofqusperexam.Focus()
            Exit Function
        End If
        If txtpasspercentage.Text = "" Then
            MsgBox("Please Enter the Pass score", MsgBoxStyle.Information, "Pass Score")
            validate_data = False
            txtpasspercentage.Focus()
            Exit Function
        End If
        ' Typing is limited to digits by the key filter, so the accepted range here is 1 to 100.
        If Val(txtpasspercentage.Text) > 100 Then
            MsgBox("Pass Percentage should be Less than or Equal to 100", MsgBoxStyle.Information, "Pass Percentage")
            validate_data = False
            txtpasspercentage.Text = ""
            txtpasspercentage.Focus()
            Exit Function
        End If
        If Val(txtpasspercentage.Text) = 0 Then
            MsgBox("Pass Percentage cannot be zero", MsgBoxStyle.Information, "Pass Percentage")
            validate_data = False
            txtpasspercentage.Text = ""
            txtpasspercentage.Focus()
            Exit Function
        End If
        
        If txtmaxscore.Text = "" Then
            MsgBox("Please Enter the Maximum score", MsgBoxStyle.Information, "Maximim Score")
            validate_data = False
            txtmaxscore.Focus()
            Exit Function
        End If
        If Val(txtmaxscore.Text) = 0 Then
            MsgBox("Maximum score cannot be zero", MsgBoxStyle.Information, "Maximim Score")
            txtmaxscore.Text = ""
            validate_data = False
            txtmaxscore.Focus()
            Exit Function
        End If
        ' Together with the zero check above, the maximum score must lie between 1 and 1000.
        If Val(txtmaxscore.Text) > 1000 Then
            MsgBox("Maximum score cannot be greater than 1000", MsgBoxStyle.Information, "Maximim Score")
            validate_data = False
            txtmaxscore.Text = ""
            txtmaxscore.Focus()
            Exit Function
        End If
        If txtmaxtime.Text = "" Then
            MsgBox("Please Enter the Maximum time", MsgBoxStyle.Information, "Exam Time")
            validate_data = False
            txtmaxtime.Focus()
            Exit Function
        End If
        ' Val is used first because it just stops at non-numeric text, whereas the CDbl below
        ' throws on it.
        If Val(txtmaxtime.Text) > 999 Then
            MsgBox("Please Specify the Time Less than 1000 Minutes", MsgBoxStyle.Information, "Exam Time")
            validate_data = False
            txtmaxtime.Text = ""
            txtmaxtime.Focus()
            Exit Function
        End If
        ' An empty box has already returned above, so this mostly catches entries such as 0 or 00.
        If CDbl(txtmaxtime.Text) <= 0 Then
            MsgBox("Maximum time cannot be less than or equal to zero", MsgBoxStyle.Information, "Exam Time")
            validate_data = False
            txtmaxtime.Text = ""
            txtmaxtime.Focus()
            Exit Function
        End If
        If txtbegscore.Text = "" Then
            MsgBox("Please enter beginner score", MsgBoxStyle.Information, "Beginner Score")
            validate_data = False
            txtbegscore.Focus()
            Exit Function
        End If
        ' The three level scores are checked only for being nonzero; no order among beginner,
        ' intermediate and expert is required.
        If Val(txtbegscore.Text) = 0 Then
            MsgBox("Beginner score cannot be zero", MsgBoxStyle.Information, "Beginner Score")
            validate_data = False
            txtbegscore.Text = ""
            txtbegscore.Focus()
            Exit Function
        End If
        If txtintscore.Text = "" Then
            MsgBox("Please enter Intermediate score", MsgBoxStyle.Information, "Intermediate Score")
            validate_data = False
            txtintscore.Focus()
            Exit Function
        End If
        If Val(txtintscore.Text) = 0 Then
            MsgBox("Intermediate score cannot be zero", MsgBoxStyle.Information, "Intermediate Score")
            validate_data = False
            txtintscore.Text = ""
            txtintscore.Focus()
            Exit Function
        End If
        If txtexpscore.Text = "" Then
            MsgBox("Please enter Expert score", MsgBoxStyle.Information, "Expert Score")
            validate_data = False
            txtexpscore.Focus()
            Exit Function
        End If
        ' Passing this last check leaves the True set before the checks as the result.
        If Val(txtexpscore.Text) = 0 Then
            MsgBox("Expert score cannot be zero", MsgBoxStyle.Information, "Expert Score")
            validate_data = False
            txtexpscore.Text = ""
            txtexpscore.Focus()
            Exit Function
        End If
    End Function
    Private Sub txtnoofexams_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnoofexams.KeyPress
    End Sub

    Private Sub txtnoofqusperexam_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnoofqusperexam.KeyPress
        'the admin should be able to enter only numeric value in this text box
        If (Char.IsDigit(e.KeyChar) = False) And (Char.IsControl(e.KeyChar) = False) Then
            ' Only digits and control keys such as Backspace get through; setting Handled discards
            ' any other key before it reaches the box.
            e.Handled = True
            MsgBox("Please enter valid number")
        End If
    End Sub

    Private Sub txtpasspercentage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpasspercentage.KeyPress
        'the admin should be able to enter only numeric value in this text box
        If (Char.IsDigit(e.KeyChar) = False) And (Char.IsControl(e.KeyChar) = False) Then
            ' Same filter as the questions box: printable non-digit keys are discarded with a
            ' message.
            e.Handled = True
            MsgBox("Please enter valid digit")
        End If

    End Sub

    Private Sub txtmaxtime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmaxtime.KeyPress
        'the admin should be able to enter only numeric value in this text box
        If (Char.IsDigit(e.KeyChar) = False) And (Char.IsControl(e.KeyChar) = False) Then
            ' Same digit filter, which keeps minus signs and decimal points out of the time box
            ' when typing.
            e.Handled = True
            MsgBox("Please enter valid digit")
        End If
    End Sub

    Private Sub txtmaxscore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmaxscore.KeyPress
        'the admin should be able to enter only numeric value in this text box
        If (Char.IsDigit(e.KeyChar) = False) And (Char.IsControl(e.KeyChar) = False) Then
            ' Same digit filter for the maximum score box.
            e.Handled = True
            MsgBox("Please enter valid digit")
        End If
    End Sub

    Private Sub txtbegscore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbegscore.KeyPress
    End Sub

    Private Sub txtintscore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtintscore.KeyPress
    End Sub

    Private Sub txtexpscore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtexpscore.KeyPress
    End Sub

    Private Sub txtnoofqusperexam_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnoofqusperexam.Leave
        ' Leaving the box blank skips the count check; validate_data reports the blank when OK is
        ' pressed.
        If txtnoofqusperexam.Text <> "" Then 'not validating empty text box
            validate_noofquesperexam()
        End If
    End Sub

    ''' <summary>
    ''' Checks the per-exam question count against the question total, then derives the number of
    ''' exams as the total divided by the per-exam count, rounded down, and writes it into
    ''' txtnoofexams, replacing what was typed. A conversion failure during the derivation is
    ''' swallowed and the exam box keeps its old text.
    ''' </summary>
    Private Sub validate_noofquesperexam()
        Dim ltotalques As Integer
        Dim reader As OleDbDataReader
        Dim lnoofexam As Int16
        Dim ltotalquesavl As Int16
        Dim lnoofexams As Int16
        'this function will validate the number of questions per exam 
        ltotalques = functionto_rettotalques()
        ' On failure the box is cleared, focus returns to it and nothing else runs, so
        ' txtnoofexams keeps its value.
        If Val(txtnoofqusperexam.Text) > ltotalques Then
            MsgBox("Number of questions per exam cannot be greater than total question", MsgBoxStyle.Information, "Exam Questions")
            txtnoofqusperexam.Text = ""
            txtnoofqusperexam.Focus()
            Exit Sub
        End If
        ' The question count is read a second time, into an Int16, for the division below.
        Dim cmd As New OleDbCommand("select count(*) from questions", con)
        reader = cmd.ExecuteReader()
        reader.Read()
        ltotalquesavl = reader(0)
        reader.Close()
        ' This reader stays open through the Try block and is closed after it.
        cmd = New OleDbCommand("select ExamsDef,NofQuesDef from AdminDef", con)
        reader = cmd.ExecuteReader()
        reader.Read()
        'Again we have to make sure that the total number of exams are not increased than the default number of exams 
        Dim glnoexams As Integer = reader(1)
        Try
            ' The text must convert to Int16 here, and this conversion sits inside the Try.
            lnoofexam = CType(txtnoofqusperexam.Text, Int16)
            ' The / operator divides as Double and the assignment rounds to the nearest Int16,
            ' halves to even, so the result can be one too high. Example: 35 questions with 10 per
            ' exam gives 3.5, which rounds to 4.
            lnoofexams = ltotalquesavl / CType(txtnoofqusperexam.Text, Int16)
            ' Undoes an upward rounding: 4 × 10 = 40 exceeds 35, so it becomes 3; 27 questions
            ' give 2.7, rounded to 3, and 30 > 27 gives 2. A quotient that rounded down, such as
            ' 25/10 giving 2, is kept.
            If (lnoofexams * lnoofexam) > ltotalquesavl Then
                lnoofexams = lnoofexams - 1
            End If
            ' Reached only when both conversions succeed; with 0 per exam the Double division
            ' gives Infinity or NaN, the Int16 assignment throws, and the Catch leaves the exam
            ' count unchanged.
            txtnoofexams.Text = lnoofexams
        Catch ex As Exception
            'handling the divide by zero exception
        End Try
        ' Closing after the Try releases the AdminDef reader whether or not a conversion threw.
        reader.Close()
    End Sub

    ''' <summary>
    ''' Close calls from both buttons and the title-bar close all arrive as UserClosing, so each
    ''' opens a fresh frmmode and disposes this form. e.Cancel is put back to the value it had on
    ''' entry, so the close goes ahead as it arrived.
    ''' </summary>
    Private Sub frmexamconf_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim cancl As Boolean
        cancl = e.Cancel
        ' Other close reasons, such as an application exit or Windows shutting down, do not open
        ' frmmode.
        If e.CloseReason = CloseReason.UserClosing Then
            Dim frm As New frmmode
            frm.Show()
            Me.Dispose()
            e.Cancel = cancl
        End If
    End Sub
End Class
