' Lets the user pick learn mode, exam mode, exam configuration or saved results, then opens the
' matching next form and passes settings to it through global variables such as gintExTotQues,
' gintExamTime and gstrExamName. On load it reads AdminConfig to decide which modes are allowed
' and how many exams exist. It then builds one radio button per exam, plus final, bookmarked and
' incorrect-question buttons and matching menu items, at run time, and fills a category grid from
' Categories and Questions. Exam mode either starts a numbered exam, whose first question number
' comes from the exam index, or copies a custom set of questions chosen in the grid into
' Cust_examques. All database work runs on the connection con, and the dynamic controls must exist
' before any routine enables or disables them.
Imports System.Data.OleDb
Imports System.IO
Public Class frmmode
    ''' <summary>
    ''' Read from the Exams column of AdminConfig; sizes rdoexam, the exam menu items and every loop
    ''' over exam buttons.
    ''' </summary>
    Dim noofexams As Integer    'gets total no of exams
    ''' <summary>
    ''' ReDim'd to noofexams + 1 slots, but only indexes 0 to noofexams - 1 are filled, so the last
    ''' slot stays Nothing.
    ''' </summary>
    Dim rdoexam() As RadioButton 'dynamic arrays for displaying exam options
    Dim rdofinalexam As RadioButton
    Dim rdobookmarkexam As RadioButton
    Dim rdoincorquesexam As RadioButton
    Dim butclearbookmark As Button
    Dim butclearincorrect As Button
    ''' <summary>
    ''' Set by validate_data to the number of questions requested in the grid, then replaced by the
    ''' count of rows actually written to Cust_examques.
    ''' </summary>
    Dim intTotalQuest As Int16
    ' Purpose: This Procedure (Mode) is to get inputs from the candidate and start the ExamSimulator.
    ' Input  : Options selected by the candidate like exam mode, no of ques, time etc
    ' Process: Customisation of the simulator is done and the no of ques display for that the test is validated
    '          where by the question is selected and displayed in the Simulator
    ' Output : Candidate result, tot time taken, bookmarked ques or questions to be atttemed again or the result
    '          for the previous test is displayed.
    Private Sub frmmode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getconn()
        ' Must run before any code that touches rdoexam, because it sets noofexams and creates the
        ' dynamic exam buttons.
        fetch_admindet() 'calls the subroutine to fetch etype,learn mode and sets the buttons
        ' Starts False so that only proceeding in exam mode (procto_loadnextform) turns it on.
        gblnExamMode = False
        ' Both option panels start disabled to match the learn-mode default;
        ' enablerdobut_inexammode turns them on.
        panelselexam.Enabled = False
        panelselcategory.Enabled = False
        datagrdcustomize.BackgroundColor = Color.FromKnownColor(KnownColor.Control)
        datagrdcustomize.DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
        rdolearnmode.Checked = True
        rdoexamconf.Visible = False
        fetchexamname()
        ' Rebuilds the grid and the Cust_Ques table on every load, so custom selections always
        ' start from fresh data.
        fetch_categorydet()

    End Sub

    '      This procedure fetches exam name from AdminConfig table
    Private Sub fetchexamname()
        ' Only the first row returned is used; its ExamName becomes the group box caption.
        Dim concon As New System.Data.OleDb.OleDbCommand("SELECT ExamName,ExamNum FROM AdminConfig ", con)
        Dim concondr As OleDbDataReader
        concondr = concon.ExecuteReader
        If concondr.HasRows Then
            concondr.Read()
            grpmode.Text = "Sim-Ex™ Practice Exams for " & concondr(0)
        End If
        concondr.Close()
    End Sub

    Private Sub getconn()

    End Sub

    Private Sub butback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ' This procedure fetches the exam type, learn mode and sets the design time buttons in appropriate mode
    Private Sub fetch_admindet()
        ' Only the row with Index 1 is read; column 1 is LearnMode, 2 is ExamMode and 4 is the
        ' number of exams.
        Dim concon As New System.Data.OleDb.OleDbCommand("SELECT Etype,LearnMode,ExamMode,SimulatorMode,Exams FROM AdminConfig where [Index] = 1 ", con)
        Dim concondr As OleDbDataReader
        concondr = concon.ExecuteReader
        concondr.Read()
        ' A zero LearnMode disables learn mode in both the radio button and the menu, and forces
        ' exam mode to be the checked option.
        If concondr(1) = 0 Then
            rdolearnmode.Enabled = False
            mnulearnmode.Enabled = False
            rdoexammode.Checked = True
        End If
        If concondr(2) = 0 Then
            rdoexammode.Enabled = False
            mnuexammode.Enabled = False
            rdolearnmode.Checked = True
        End If
        ' The exam count has to be stored before createradiobut_forexams, which sizes the array
        ' and menus from it.
        noofexams = concondr(4)
        createradiobut_forexams()
        ' When exam mode is not allowed, no exam choice can be picked either.
        If Not rdoexammode.Enabled Then
            Dim i As Integer
            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = False

            Next
            rdofinalexam.Enabled = False

        End If

        ' Multi-user sessions get their own restrictions; otherwise the learn-mode layout is
        ' applied.
        If gblnmuser Then
            check_multiusercond()
        Else
            enadisa_examsinlearnmode()
        End If

    End Sub
    ' This functions check the condition the learn Mode, finalexam and examconfig sub menus are set accordingly
    Private Sub check_multiusercond()
        ' The global flag can remove learn mode for this user even when AdminConfig allows it.
        If gblndislmode Then
            rdolearnmode.Enabled = False
            mnulearnmode.Enabled = False
        End If
        ' In learn mode, every exam choice is disabled, but Exam1 is still checked so a selection
        ' exists if the mode changes.
        If rdolearnmode.Checked Then
            Dim i As Integer
            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = False
            Next
            rdofinalexam.Enabled = False
            rdoexam(0).Checked = True
        ElseIf rdoexammode.Checked Then
            Dim i As Integer
            For i = 0 To noofexams - 1 Step 1
                rdoexam(i).Enabled = False
            Next
            rdofinalexam.Enabled = False
            rdoexam(0).Enabled = True
            rdoexam(0).Checked = True

        End If
        ' Further global flags hide access to exam configuration and saved results for restricted
        ' users.
        If gblndisexconf Then
            rdoexamconf.Enabled = False
        End If
        If gblndisares Then
            rdoprevreport.Enabled = False
            mnumanagesavedres.Enabled = False
        End If
    End Sub
    'This subroutine disables unnecessary buttons and enables necessary buttons according to the learn mode
    Private Sub enadisa_examsinlearnmode()
        ' Multi-user sessions defer to check_multiusercond; single-user learn mode disables all
        ' exam-specific controls.
        If gblnmuser Then
            check_multiusercond()
        Else
            Dim i As Integer
            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = False
            Next
            rdofinalexam.Enabled = False
            rdobookmarkexam.Enabled = False
            rdoincorquesexam.Enabled = False
            butclearbookmark.Enabled = False
            butclearincorrect.Enabled = False
            panelselexam.Enabled = False
            panelselcategory.Enabled = False
            ' The grid is painted in the control colour to show it is inactive, and
            ' enablerdobut_inexammode reverses this.
            datagrdcustomize.BackgroundColor = Color.FromKnownColor(KnownColor.Control)
            datagrdcustomize.DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Exam1 stays checked so that switching to exam mode has a default choice.
            rdoexam(0).Checked = True
        End If
    End Sub
    ' This subroutine creates the radio buttons based on the number of exams that is there 
    ' and also creates the submenu for exam menu in the mainmenustip
    Private Sub createradiobut_forexams()
        Dim i As Integer
        Dim x As Single
        Dim y As Single
        ' Buttons are laid out starting just below the "select exam" label, 10 pixels lower.
        x = lblselexam.Left
        y = lblselexam.Top + lblselexam.Height + 10
        ' Allocates noofexams + 1 elements because VB array bounds are upper indexes, not counts.
        ReDim rdoexam(noofexams)
        For i = 0 To noofexams - 1
            rdoexam(i) = New RadioButton()
            ' Lays buttons out three per row: each row starts under the first button of the row
            ' above, and the others sit 75 pixels right of their left neighbour. For example, i =
            ' 3 goes under rdoexam(0), and i = 4 goes to the right of rdoexam(3).
            If i = 0 Then
                rdoexam(i).Left = x
                rdoexam(i).Top = y
            ElseIf i Mod 3 = 0 Then
                y = rdoexam(i - 3).Top + rdoexam(i - 3).Height + 10
                rdoexam(i).Left = x
                rdoexam(i).Top = y
            Else
                rdoexam(i).Left = rdoexam(i - 1).Left + rdoexam(i - 1).Width + 75
                rdoexam(i).Top = y
            End If
            rdoexam(i).AutoSize = True
            rdoexam(i).BackColor = Color.GhostWhite
            rdoexam(i).ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            rdoexam(i).Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            rdoexam(i).Text = "Exam" & CStr(i + 1)
            rdoexam(i).Name = "rdoexam" & CStr(i)
            panelselexam.Controls.Add(rdoexam(i))

        Next
        ' Order matters: the final-exam button is placed under the last exam button, the bookmark
        ' button under final, incorrect under bookmark, and the Clear buttons beside those two.
        ' This also requires noofexams to be at least 1, since rdoexam(noofexams - 1) is read.
        createrdobut_forfinalexam()
        createrdobut_forbookmarkexam()
        createrdobut_forincorrectques()

        create_buttonforbookmarkedquestions()
        create_buttonforincorrectquestions()
        Dim k As Integer
        ' Runs noofexams + 1 times: indexes 0 to noofexams - 1 become "Exam1".."ExamN", and index
        ' noofexams becomes "Final Exam". Each of these items is wired to mnuexam_click.
        For k = 0 To noofexams
            If k = noofexams Then
                mnuexammode.DropDownItems.Add("Final Exam")
                mnuexammode.Name = "finalexam"
            Else
                mnuexammode.DropDownItems.Add("Exam" & k + 1)
                mnuexammode.Name = "exam" & k + 1
            End If
            AddHandler mnuexammode.DropDownItems.Item(k).Click, AddressOf mnuexam_click
        Next

        ' The bookmark item lands at index noofexams + 1 and the incorrect item at noofexams + 2.
        ' With 3 exams, for example, items 0 to 2 are exams, 3 is final, 4 is bookmark and 5 is
        ' incorrect.
        mnuexammode.DropDownItems.Add("Bookmarked Questions only")
        mnuexammode.Name = "bookmarkexam"
        mnuexammode.DropDownItems.Add("Incorrect questions only")
        mnuexammode.Name = "incorrectexam"
        ' Only the "Incorrect questions only" item, at index noofexams + 2, gets a click handler
        ' here.
        AddHandler mnuexammode.DropDownItems.Item(noofexams + 2).Click, AddressOf mnuexam_click
        ' Every exam menu item except the first is disabled, so the menu can only start Exam1.
        For k = 1 To mnuexammode.DropDownItems.Count - 1
            mnuexammode.DropDownItems.Item(k).Enabled = False
        Next

    End Sub
    ''' <summary>
    ''' Treats a menu choice as a shortcut: it switches to exam mode, checks the radio button whose
    ''' text matches the item, then runs the Next button logic.
    ''' </summary>
    Private Sub mnuexam_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rdoexammode.Checked = True
        Dim s As ToolStripDropDownItem = sender
        Dim i As Integer

        ' The match is on the item text; "Exam" & i + 1 maps "Exam2" to rdoexam(1). The other
        ' three texts match on the first pass.
        For i = 0 To mnuexammode.DropDownItems.Count - 1
            If s.Text = "Exam" & i + 1 Then
                rdoexam(i).Checked = True
                Exit For
            ElseIf s.Text = "Final Exam" Then
                rdofinalexam.Checked = True
                Exit For
            ElseIf s.Text = "Bookmarked Questions only" Then
                rdobookmarkexam.Checked = True
                Exit For
            ElseIf s.Text = "Incorrect questions only" Then
                rdoincorquesexam.Checked = True
                Exit For
            End If
        Next
        ' Goes through the same guard and flow as clicking Next.
        butnext_Click(butnext, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Only selects the final exam; unlike mnubookmarkexam_click, it does not proceed to the next
    ''' form.
    ''' </summary>
    Private Sub mnufinaexam_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rdoexammode.Checked = True
        rdofinalexam.Checked = True
    End Sub
    Private Sub mnubookmarkexam_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rdoexammode.Checked = True
        rdobookmarkexam.Checked = True
        butnext_Click(butnext, New System.EventArgs)
    End Sub
    ' This routine creates the final exam radio button
    Private Sub createrdobut_forfinalexam()
        rdofinalexam = New RadioButton()
        rdofinalexam.Size = New System.Drawing.Size(107, 20)
        ' Placed 10 pixels under the last exam button, which is in the bottom row of the
        ' three-per-row grid.
        rdofinalexam.Top = rdoexam(noofexams - 1).Top + rdoexam(noofexams - 1).Height + 10
        rdofinalexam.Left = rdoexam(0).Left
        rdofinalexam.AutoSize = True
        rdofinalexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdofinalexam.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdofinalexam.Name = "rdofinalexam"
        rdofinalexam.Text = "Final Exam"
        panelselexam.Controls.Add(rdofinalexam)
    End Sub
    ' This routine creates the bookmarked exam radio button
    Private Sub createrdobut_forbookmarkexam()
        rdobookmarkexam = New RadioButton()
        rdobookmarkexam.Size = New System.Drawing.Size(26, 17)
        ' Stacked under the final-exam button and aligned to its left edge.
        rdobookmarkexam.Top = rdofinalexam.Top + rdofinalexam.Height + 10
        rdobookmarkexam.Left = rdofinalexam.Left
        rdobookmarkexam.AutoSize = True
        rdobookmarkexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdobookmarkexam.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdobookmarkexam.Name = "rdobookmarkexam"
        rdobookmarkexam.Text = "Bookmarked Questions only"
        panelselexam.Controls.Add(rdobookmarkexam)
    End Sub
    Private Sub createrdobut_forincorrectques()
        rdoincorquesexam = New RadioButton()
        rdoincorquesexam.Size = New System.Drawing.Size(26, 17)
        ' Stacked under the bookmark button; createrdobut_forbookmarkexam must have run first.
        rdoincorquesexam.Top = rdobookmarkexam.Top + rdobookmarkexam.Height + 10
        rdoincorquesexam.Left = rdofinalexam.Left
        rdoincorquesexam.AutoSize = True
        rdoincorquesexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdoincorquesexam.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdoincorquesexam.Name = "rdoincorrectexam"
        rdoincorquesexam.Text = "Incorrect Questions only"
        panelselexam.Controls.Add(rdoincorquesexam)
    End Sub
    ' Purpose: This routine creates the clear bookmark buttons
    ' Input  : None
    ' Process: Creates the buttons as mentioned above
    ' Output : Clear Bookmark button
    Private Sub create_buttonforbookmarkedquestions()
        butclearbookmark = New Button
        butclearbookmark.Name = "butclearbookmark"
        butclearbookmark.Visible = True
        butclearbookmark.Enabled = False
        butclearbookmark.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        butclearbookmark.Size = New System.Drawing.Size(40, 27)
        butclearbookmark.BackColor = Color.FromKnownColor(KnownColor.Control)
        butclearbookmark.AutoSize = True
        ' Placed 10 pixels right of the bookmark radio button; AutoSize has already set that
        ' button's width from its text.
        butclearbookmark.Left = rdobookmarkexam.Left + rdobookmarkexam.Width + 10
        butclearbookmark.Top = rdobookmarkexam.Top
        butclearbookmark.Text = "Clear"
        ToolTip1.SetToolTip(butclearbookmark, "Clears all Bookmarked questions")
        panelselexam.Controls.Add(butclearbookmark)
        ' Wired to MouseDown rather than Click, so it fires on any mouse button press and not from
        ' the keyboard.
        AddHandler butclearbookmark.MouseDown, AddressOf butclearbookmark_click
    End Sub
    ' Purpose: This routine creates the clear buttons for incorrect questions
    ' Input  : None
    ' Process: Creates the buttons as mentioned above
    ' Output : Clear Incorrect question button
    Private Sub create_buttonforincorrectquestions()
        butclearincorrect = New Button
        butclearincorrect.Name = "butclearincorques"
        butclearincorrect.Visible = True
        butclearincorrect.Enabled = False
        butclearincorrect.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        butclearincorrect.Size = New System.Drawing.Size(40, 27)
        butclearincorrect.BackColor = Color.FromKnownColor(KnownColor.Control)
        butclearincorrect.AutoSize = True
        ' Uses a 35-pixel gap to the right of the incorrect-questions radio button.
        butclearincorrect.Left = rdoincorquesexam.Left + rdoincorquesexam.Width + 35
        butclearincorrect.Top = rdoincorquesexam.Top
        butclearincorrect.Text = "Clear"
        ToolTip1.SetToolTip(butclearincorrect, "Clears all Incorrect questions")
        panelselexam.Controls.Add(butclearincorrect)
        AddHandler butclearincorrect.MouseDown, AddressOf butclearincorrect_click
    End Sub

    'Purpose: When the clear bookmark button is clicked , prompts whether all bookmarked questions are to be cleared 
    'Input  : None
    ' Process: Obtains the User confirmation as given above
    'Output : If the user confirms, all the bookmark questions are deleted from the table.
    Private Sub butclearbookmark_click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With YesNo buttons, anything other than No can only be Yes.
        If MsgBox("Do you want to clear all Bookmarked Questions?", MsgBoxStyle.YesNo) <> MsgBoxResult.No Then
            ' Removes every row of the bookmark table, not only those of one exam.
            Dim con1 As New System.Data.OleDb.OleDbCommand("delete * from BookMark_lmode", con)
            con1.ExecuteNonQuery()
            ' Disabled after clearing because nothing is left to clear.
            butclearbookmark.Enabled = False
        End If
    End Sub
    'Purpose: When the clear Incorrect button is clicked , prompts whether all incorrect questions are to be cleared 
    'Input  : None
    ' Process: Obtains the User confirmation as given above
    'Output : If the user confirms, all the incorrect questions are deleted from the table.
    Private Sub butclearincorrect_click(ByVal sender As Object, ByVal e As System.EventArgs)
        If MsgBox("Do you want to clear all Incorrect Questions?", MsgBoxStyle.YesNo) <> MsgBoxResult.No Then
            ' Empties the whole incorrect-questions table after the user confirms.
            Dim con1 As New System.Data.OleDb.OleDbCommand("delete * from incorrectquesexam", con)
            con1.ExecuteNonQuery()
            butclearincorrect.Enabled = False
        End If
    End Sub

    ' Purpose: This procedure control what options in the options panel is to be displayed when the exam mode is chosen
    ' Input  : Exam mode radio buttons
    ' Process: If the exam mode is validated and controls whether options has to be disabled or enabled
    Private Sub rdoexammode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoexammode.Click

        ' The handler also fires when the button is clicked while already checked, so the
        ' exam-mode layout is simply reapplied.
        If rdoexammode.Checked Then
            enablerdobut_inexammode() 'calls the routine that enables only exam no 1 and all the other radio buttons are disabled
        End If

    End Sub

    ' Purpose: This procedure enables only exam no 1 and all the other radio buttons are disabled
    ' Input  : None
    Private Sub enablerdobut_inexammode()
        ' Single-user exam mode enables only Exam1, checks it if it is not already checked, and
        ' opens both option panels and the category grid for editing.
        If gblnmuser Then
            check_multiusercond()
        Else
            Dim i As Integer
            For i = 1 To noofexams - 1
                rdoexam(i).Enabled = False
            Next
            rdoexam(0).Enabled = True
            If Not rdoexam(0).Checked Then
                rdoexam(0).Checked = True
            End If

            rdofinalexam.Enabled = False
            rdobookmarkexam.Enabled = False
            rdoincorquesexam.Enabled = False
            butclearbookmark.Enabled = False
            butclearincorrect.Enabled = False
            panelselexam.Enabled = True
            panelselcategory.Enabled = True
            ' White backgrounds mark the grid as editable, the reverse of the control colour used
            ' in learn mode.
            datagrdcustomize.BackgroundColor = Color.GhostWhite
            datagrdcustomize.DefaultCellStyle.BackColor = Color.White

        End If

    End Sub

    Private Sub rdolearnmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdolearnmode.Click
        ' Reapplies the learn-mode restrictions each time learn mode is clicked.
        If rdolearnmode.Checked Then
            enadisa_examsinlearnmode()

        End If

    End Sub

    ' Purpose: This procedure is used to retrieve the conditions as specified by the candidate
    ' Input  : Conditions specified as above 
    ' Process: The conditions are retrieved and transferred to other form depending on the selected radio button
    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click
        If Not gblncandres And Not gblnResOpen And Not gblncandres1 Then
            procto_loadnextform()
        End If
    End Sub

    Private Sub procto_loadnextform()
        ' The first AdminConfig row provides the exam name, question count and exam code for
        ' whichever form opens next.
        Dim concon As New System.Data.OleDb.OleDbCommand("SELECT ExamName,TrailVersionQuests,MaxTime,BeginScore,IntScore,ExpScore,ExamNum FROM AdminConfig ", con)
        Dim concondr As OleDbDataReader
        concondr = concon.ExecuteReader
        If concondr.HasRows Then
            concondr.Read()
            gstrExamName = concondr(0)
            gstrExamName = "Sim-Ex™ Practice Exams for " & gstrExamName
            ' The question count comes from TrailVersionQuests here, whereas mnulearnmode_Click
            ' reads NofQues instead.
            gintExTotQues = concondr(1)
            ' The maximum score equals the number of questions, which gives one point per
            ' question.
            gintDerMaxScore = gintExTotQues
            ' The exam time is fixed at 30 regardless of the MaxTime column; category exams later
            ' overwrite it from the duration box.
            gintExamTime = 30
            gstrexamcode = concondr(6)

        End If
        If rdolearnmode.Checked Then
            Dim objset As New frmsettings
            objset.Show()
            Me.Dispose(False)
        ElseIf rdoexammode.Checked Then
            gblnExamMode = True ' When exammode is to started learn mode false
            proctosetexamcond()
        ElseIf rdoexamconf.Checked Then
            Dim objrec As New frmexamconf
            objrec.ShowDialog()

            ' ShowDialog blocks, so this form is hidden only after the configuration dialog
            ' closes.
            Me.Hide()

        ElseIf rdoprevreport.Checked Then
            ' Set before opening the results form so that further Next clicks are ignored by
            ' butnext_Click.
            gblncandres1 = True
            Dim objcandres As New frmcandresults
            objcandres.Show()
        Else
            ' When no option is checked, the user is told to choose one and the date and time
            ' stamps below are not set.
            MsgBox("Please select a option", MsgBoxStyle.Information, "Option")
            concondr.Close()
            Exit Sub
        End If
        ' Stamps the start date as, for example, "5 Mar 2024", and the time with a 12-hour "hh"
        ' hour and no AM/PM marker.
        gstrExamDate = DateTime.Now.ToString("d MMM yyyy")
        gstrExamTime = DateTime.Now.ToString("hh:mm:ss")
    End Sub
    Private Sub proctosetexamcond()
        ' Clears the question and answer id tables before every exam so that ids from a previous
        ' run are not reused.
        Dim con1 As New System.Data.OleDb.OleDbCommand("delete from QuestIds", con)
        con1.ExecuteNonQuery()
        Dim con2 As New System.Data.OleDb.OleDbCommand("delete from AnsIds", con)
        con2.ExecuteNonQuery()

        ' The selected tab decides between a numbered exam and a category-built exam.
        If TabControl1.SelectedTab Is selexam Then
            procto_display_examoptions()
        ElseIf TabControl1.SelectedTab Is selcat Then
            procto_display_categoryoptions()
        End If
    End Sub
    Private Sub procto_display_categoryoptions()
        Me.Cursor = Cursors.WaitCursor
        Dim rowitmno As Int32
        Dim introwcount As Int32 = 0
        ' Nothing is written to Cust_examques unless every grid row and the duration pass
        ' validation.
        If Not validate_data() Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Cust_examques is emptied first because the rows below are appended with fresh serial
        ' numbers.
        Dim con1 As New System.Data.OleDb.OleDbCommand("delete from Cust_examques", con)
        con1.ExecuteNonQuery()
        Dim concon As System.Data.OleDb.OleDbDataReader
        Dim intcatid As Integer
        Dim shortnoofques As Int16
        Dim shortstfrom As Int16
        Dim intcount As Integer
        Dim bolballquestions As Boolean
        Dim bolbytime As Boolean
        Dim seloption As Boolean


        ' Column 5 is the "all questions" checkbox, column 2 the available count, column 3 the
        ' requested count and column 4 the starting serial. Cell 0's Tag holds the real category
        ' id.
        For row = 0 To datagrdcustomize.Rows.Count - 1
            seloption = Convert.ToBoolean(datagrdcustomize.Rows(row).Cells(5).Value)
            introwcount = 0
            ' When "all" is ticked, rows are taken in Slno order until column 2's count is
            ' reached.
            If seloption Then
                shortnoofques = CType(datagrdcustomize.Rows(row).Cells(2).Value, Int16)
                intcatid = CType(datagrdcustomize.Rows(row).Cells(0).Tag, Integer)
                Dim actualcancom As New System.Data.OleDb.OleDbCommand("select QID from Cust_Ques where CatInd=" & intcatid & " order by Slno ", con)
                concon = actualcancom.ExecuteReader
                While concon.Read()
                    rowitmno = concon.Item(0)
                    ' intcount is not reset per row, so Slno in Cust_examques runs on across
                    ' categories. For example, 4 questions from row 1 get 1 to 4, and 3 from row 2
                    ' get 5 to 7.
                    intcount = intcount + 1
                    Dim insertcust As New System.Data.OleDb.OleDbCommand( _
                                "INSERT INTO Cust_examques (Slno,Qid,CatId) VALUES (" & intcount & "," & rowitmno & _
                                "," & intcatid & ")", con)
                    insertcust.ExecuteNonQuery()
                    introwcount = introwcount + 1
                    If introwcount >= shortnoofques Then
                        Exit While
                    End If
                End While
                concon.Close()
            Else
                shortnoofques = CType(datagrdcustomize.Rows(row).Cells(3).Value, Int16)
                shortstfrom = CType(datagrdcustomize.Rows(row).Cells(4).Value, Int16)
                intcatid = CType(datagrdcustomize.Rows(row).Cells(0).Tag, Integer)

                ' Rows with a zero count or a zero start add nothing.
                If shortnoofques <> 0 And shortstfrom <> 0 Then
                    ' BETWEEN includes both ends, so start 2 with count 3 reads Slno 2 to 5, which
                    ' is four rows ordered by Qid. The loop below stops after three.
                    Dim actualcancom As New System.Data.OleDb.OleDbCommand("select QID from Cust_Ques where Slno between " & shortstfrom & " and " & shortstfrom + shortnoofques & " and CatInd=" & intcatid & " order by Qid ", con)
                    concon = actualcancom.ExecuteReader
                    While concon.Read()
                        rowitmno = concon.Item(0)
                        intcount = intcount + 1
                        Dim insertcust As New System.Data.OleDb.OleDbCommand( _
                                    "INSERT INTO Cust_examques (Slno,Qid,CatId) VALUES (" & intcount & "," & rowitmno & _
                                    "," & intcatid & ")", con)
                        insertcust.ExecuteNonQuery()
                        introwcount = introwcount + 1
                        If introwcount >= shortnoofques Then
                            Exit While
                        End If
                    End While
                    concon.Close()
                End If
            End If
        Next
        ' The two checkbox values are passed to Fetchquesfor_categoryexam as its fourth and third
        ' arguments respectively.
        If chkrandans.Checked = True Then
            bolbytime = True
        Else
            bolbytime = False
        End If
        If chkrandques.Checked = True Then
            bolballquestions = True
        Else
            bolballquestions = False
        End If

        ' The total is recounted from the table, so it reflects the rows actually inserted rather
        ' than the sum requested.
        intTotalQuest = functoret_totalcatques()
        Call Fetchquesfor_categoryexam("Cust_examques", intTotalQuest, bolballquestions, bolbytime, 1)
        gintExTotQues = intTotalQuest
        gintDerMaxScore = gintExTotQues

        ' validate_data has already checked that the duration text is present and between 1 and
        ' 999.
        gintExamTime = CType(txtexamduration.Text, Int16)

        Me.Cursor = Cursors.Default
        frmexam.Text = "Category wise Exam"
        frmexam.Show()
        Me.Dispose(False)
    End Sub
    ''' <summary>
    ''' Returns the number of rows in Cust_examques; validate_data caps the total at 25, so the
    ''' Int16 result is enough.
    ''' </summary>
    Private Function functoret_totalcatques() As Int16
        Dim inttotques As Int16
        Dim inttotquesreader As System.Data.OleDb.OleDbDataReader
        Dim intcountques As Int32 = 0
        Dim concountques As New System.Data.OleDb.OleDbCommand("select count(Qid) from Cust_examques", con)
        inttotquesreader = concountques.ExecuteReader
        ' A COUNT query always returns one row, and the count is 0 when the table is empty.
        If inttotquesreader.HasRows Then
            inttotquesreader.Read()
            intcountques = inttotquesreader.Item(0)
        End If
        inttotquesreader.Close()
        inttotques = intcountques
        Return inttotques
    End Function

    ''' <summary>
    ''' Returns False after showing a message on the first problem found; otherwise it leaves
    ''' intTotalQuest holding the requested total.
    ''' </summary>
    Private Function validate_data() As Boolean
        Dim shortnoofques As Int16
        Dim shortstfrom As Int16
        Dim shortnoofquesavailable As Int16

        intTotalQuest = 0
        validate_data = True
        Dim seloption As Boolean
        For row = 0 To datagrdcustomize.Rows.Count - 1
            seloption = Convert.ToBoolean(datagrdcustomize.Rows(row).Cells(5).Value)
            ' A ticked "all" box counts every available question in the row, with no range checks.
            If seloption Then
                shortnoofques = CType(datagrdcustomize.Rows(row).Cells(2).Value, Int16)

            Else
                shortnoofquesavailable = CType(datagrdcustomize.Rows(row).Cells(2).Value, Int16)

                shortnoofques = CType(datagrdcustomize.Rows(row).Cells(3).Value, Int16)
                shortstfrom = CType(datagrdcustomize.Rows(row).Cells(4).Value, Int16)

                ' The requested count may not exceed the questions available in that category.
                If shortnoofques > shortnoofquesavailable Then
                    Dim strmsgcon As String = "Number of question selected cannot be greater than total number of question in row " & row + 1 & vbCrLf & "of column 4"
                    MsgBox(strmsgcon)
                    validate_data = False
                    Exit Function
                End If
                ' A nonzero count needs a starting serial, because serials in Cust_Ques begin at
                ' 1.
                If shortnoofques > 0 And shortstfrom = 0 Then
                    Dim strmsgcon As String = "Starting from question cannot be 0 in row " & row + 1 & " of column 5"
                    MsgBox(strmsgcon)
                    validate_data = False
                    Exit Function
                ElseIf shortnoofques > 0 Then
                    ' The last serial used is start + count - 1. For example, with 10 available,
                    ' start 8 and count 4 reaches 11, so the row is rejected.
                    If shortnoofques + shortstfrom - 1 > shortnoofquesavailable Then
                        Dim strmsgcon As String = "Sufficient questions are not available check row " & row + 1 & " of column 4 and 5"
                        MsgBox(strmsgcon)
                        validate_data = False
                        Exit Function
                    End If

                End If
            End If
            ' Unticked rows with count 0 add nothing to the total.
            intTotalQuest = intTotalQuest + shortnoofques
        Next
        If txtexamduration.Text = "" Then
            MsgBox("Please Enter the Duration of the exam", MsgBoxStyle.Information, "Exam Questions")
            validate_data = False
            txtexamduration.Focus()
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        ' The text is converted implicitly for the numeric comparisons, so values such as "0" or
        ' "-5" are rejected here.
        If txtexamduration.Text <= 0 Then
            MsgBox("Please Specify the Time Properly", MsgBoxStyle.Information, "Exam TIme")
            validate_data = False
            txtexamduration.Focus()
            Me.Cursor = Cursors.Default
            Exit Function
        End If

        If txtexamduration.Text > 999 Then
            MsgBox("Please Specify the Time Less than 1000 Minutes", MsgBoxStyle.Information, "Exam TIme")
            validate_data = False
            txtexamduration.Focus()
            Me.Cursor = Cursors.Default
            Exit Function
        End If

        ' The total must end up between 1 and 25 questions.
        If intTotalQuest = 0 Then
            MsgBox("Total Question cannot be zero, select question from at least one category")
            validate_data = False
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        If intTotalQuest > 25 Then
            MsgBox("Total Question selected cannot be more than 25")
            validate_data = False
            Me.Cursor = Cursors.Default
            Exit Function
        End If
    End Function

    'Purpose: This procedure process the selected exam and fetches the questions
    'Input  : Exam and the different sub option selected for that exam
    'Process: Fetches the questions and starts the examsimulator
    'Output : The exam customised by the candidate with required sub options
    Private Sub procto_display_examoptions()
        Dim exammodeval As Integer
        Dim examno As Int16
        Dim i As Integer

        Dim j As Integer
        ' Finds the first checked numbered exam; exammodeval is its 1-based number.
        For j = 0 To noofexams - 1
            If rdoexam(j).Checked Then
                exammodeval = j + 1
                Exit For
            End If
        Next
        ' If no numbered exam is checked, the For loop leaves j equal to noofexams, and the run is
        ' treated as the full exam starting at question 1.
        If j = noofexams Then
            gblnFullExam = True
            examno = 1
        Else
            ' Each exam takes a block of gintExTotQues questions. For example, Exam3 with 20
            ' questions per exam starts at question (3 - 1) * 20 + 1 = 41.
            examno = (exammodeval - 1) * gintExTotQues + 1 'specifies the exam number
        End If

        FetchQuest("DemoQuest", gintExTotQues, True, False, examno)    ' this proc fetches the question and writes it in the table
        ' The exam form's title names the checked exam, for example "Exam2" for rdoexam(1).
        For i = 0 To noofexams - 1
            If rdoexam(i).Checked Then
                frmexam.Text = "Exam" & CStr(i + 1)
                frmexam.Show()
                Me.Dispose(False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Detaches every dynamic control so that createradiobut_forexams can rebuild them for a new
    ''' exam count.
    ''' </summary>
    Private Sub remove_but()
        Dim i As Integer
        For i = 0 To noofexams - 1
            panelselexam.Controls.Remove(rdoexam(i))
        Next
        panelselexam.Controls.Remove(rdofinalexam)
        panelselexam.Controls.Remove(rdobookmarkexam)
        panelselexam.Controls.Remove(rdoincorquesexam)
        panelselexam.Controls.Remove(butclearbookmark)
        panelselexam.Controls.Remove(butclearincorrect)
    End Sub
    ''' <summary>
    ''' remove_but runs before noofexams is reread, because it loops with the old count.
    ''' </summary>
    Public Sub setdefcond_Examconf()
        getconn()
        remove_but()
        Dim concon As New System.Data.OleDb.OleDbCommand("select LearnMode,ExamMode,Exams FROM AdminConfig where Index = 1 ", con)
        Dim concondr As OleDbDataReader
        concondr = concon.ExecuteReader
        concondr.Read()
        noofexams = concondr(2)
        ' These columns are compared with True here, whereas fetch_admindet compares them with 0.
        If concondr(0) = True Then
            rdolearnmode.Enabled = True
        Else
            rdolearnmode.Enabled = False
        End If
        If concondr(1) = True Then
            rdoexammode.Enabled = True
        Else
            rdoexammode.Enabled = False
        End If

        ' Rebuilds the buttons and menu items from the newly read exam count.
        createradiobut_forexams()
        concondr.Close()

    End Sub

    Private Sub mnumanagesavedres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumanagesavedres.Click
        ' Acts as a shortcut that selects the saved-results option and runs the Next logic.
        rdoprevreport.Checked = True
        butnext_Click(butnext, New System.EventArgs)
    End Sub

    Private Sub mnulearnmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnulearnmode.Click
        Dim concon As System.Data.OleDb.OleDbDataReader
        rdolearnmode.Checked = True
        ' Unlike procto_loadnextform, this reads the question count from NofQues and the time from
        ' MaxTime before opening the learn-mode settings form.
        Dim con1 As New System.Data.OleDb.OleDbCommand("SELECT ExamName,NofQues,MaxTime,BeginScore,IntScore,ExpScore,ExamNum FROM AdminConfig ", con)
        concon = con1.ExecuteReader
        If concon.HasRows Then
            concon.Read()
            gstrExamName = concon(0)
            gstrExamName = "Sim-Ex™ Practice Exams for " & gstrExamName
            gintExTotQues = concon(1)
            gintDerMaxScore = gintExTotQues
            gintExamTime = concon(2)
            gstrexamcode = concon(6)
        End If
        If rdolearnmode.Checked Then
            Dim objset As New frmsettings
            objset.Show()
            Me.Dispose(False)
        End If
    End Sub

    Private Sub frmmode_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim intcancel As Boolean
        intcancel = e.Cancel
        ' Only a user-initiated close exits the whole application; other close reasons fall
        ' through without action.
        If e.CloseReason = CloseReason.UserClosing Then
            Application.Exit()
            e.Cancel = intcancel
        End If
    End Sub

    Private Sub butinfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objinfo As New frminfo
        objinfo.Show()
    End Sub

    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        Me.Dispose(False)
        ' Disposing this form first and then exiting ends the whole application.
        Application.Exit()

    End Sub

    ''' <summary>
    ''' Empties the destination folder, then copies the application's data folder into it,
    ''' overwriting files.
    ''' </summary>
    Private Sub procto_saveuserdata()
        procto_deletefiles()
        Dim sourcedir As String = CType(application_path(), String)
        Dim destdir As String = "d:\userdata"
        CopyDirectory(sourcedir, destdir, True)
    End Sub

    Private Function userinfo_path()
        ' Builds a path under the machine-wide common application data folder.
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\MiveMexs.com\ITESetup\SY0-201(Security+)\userinfo"
    End Function
    Private Function application_path()
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\MiveMexs.com\ITESetup\SY0-201(Security+)\Security+"
    End Function

    ' <summary>
    ' Copies a folder from one path to another
    ' </summary>
    ' <param name="SourcePath">The path to the source directory</param>
    ' <param name="DestPath">The path to the destination directory</param>
    ' <param name="Overwrite">Set to true to overwrite existing files or false to not overwrite existing files</param>
    Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, Optional ByVal Overwrite As Boolean = True)

        Dim SourceDirectory As DirectoryInfo = New DirectoryInfo(SourcePath)
        Dim DestinationDirectory As DirectoryInfo = New DirectoryInfo(DestPath)

        If SourceDirectory.Exists Then
            ' The destination's parent must already exist; only the destination folder itself is
            ' created.
            If Not DestinationDirectory.Parent.Exists Then
                Throw New DirectoryNotFoundException("Destination directory does not exist: " + DestinationDirectory.Parent.FullName)
            End If

            If Not DestinationDirectory.Exists Then
                DestinationDirectory.Create()
            End If

            ' With Overwrite False, files already present at the destination are left untouched.
            For Each srcfile As FileInfo In SourceDirectory.GetFiles()
                If Overwrite = True Then
                    srcfile.CopyTo(IO.Path.Combine(DestinationDirectory.FullName, srcfile.Name), True)
                Else
                    If Not File.Exists(IO.Path.Combine(DestinationDirectory.FullName, srcfile.Name)) Then
                        srcfile.CopyTo(IO.Path.Combine(DestinationDirectory.FullName, srcfile.Name), False)
                    End If
                End If
            Next

            ' Recurses into each subfolder, passing the same Overwrite choice.
            For Each folder As DirectoryInfo In SourceDirectory.GetDirectories()
                CopyDirectory(folder.FullName, IO.Path.Combine(DestinationDirectory.FullName, folder.Name), Overwrite)
            Next
        Else
            ' A missing source throws before anything is created or copied.
            Throw New DirectoryNotFoundException("Source directory does not exist: " + SourceDirectory.FullName)
        End If

    End Sub

    ''' <summary>
    ''' Empties the folder but keeps the folder itself; any failure shows a single generic message.
    ''' </summary>
    Private Sub procto_deletefiles()
        Dim di As New IO.DirectoryInfo("d:\userdata")
        Try
            If di.Exists Then
                For Each fi As IO.FileInfo In di.GetFiles()
                    fi.Delete()
                Next fi

                For Each dirs As IO.DirectoryInfo In di.GetDirectories()
                    dirs.Delete(True)
                Next

            End If
        Catch ex As Exception
            MsgBox("File or directory doesnt exist")
        End Try
    End Sub
    Private Sub mnuext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuext.Click
        Application.Exit()
    End Sub

    Private Sub mnulogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnulogout.Click
        Dim objmulti As New frmsingleuser
        objmulti.Show()
        Me.Dispose()
    End Sub
    Private Sub validate_noofquesperexam(ByVal intnoofexams As Int32)
        Dim concountques As New System.Data.OleDb.OleDbCommand("select count(*) from questions", con)
        Dim concountquesdr As System.Data.OleDb.OleDbDataReader
        concountquesdr = concountques.ExecuteReader
        concountquesdr.Read()
        Dim shortnoofques As Int16 = concountquesdr(0)
        ' The "/" operator gives a Double, which is rounded when stored in Int16. For example, 50
        ' questions over 3 exams gives 16.67, which rounds to 17.
        Dim shortnewnoofquesperexam As Int16 = shortnoofques / intnoofexams
        Dim shortnoofexams As Int16 = intnoofexams
        ' If rounding went up, one question is taken off so the exams fit in the pool. In the
        ' example, 17 * 3 = 51 > 50, so the count becomes 16.
        If (shortnewnoofquesperexam * shortnoofexams) > shortnoofques Then

            shortnewnoofquesperexam = shortnewnoofquesperexam - 1

        End If
        concountquesdr.Close()
        ' Neither UPDATE has a WHERE clause, so every row of AdminDef and AdminConfig gets the new
        ' values.
        Dim conadmindef As New System.Data.OleDb.OleDbCommand("update AdminDef set NofQuesDef=" & shortnewnoofquesperexam & ", ExamsDef=" & shortnoofexams, con)
        Dim conadminconfig As New System.Data.OleDb.OleDbCommand("update AdminConfig set NofQues=" & shortnewnoofquesperexam & ", Exams=" & shortnoofexams, con)
        conadmindef.ExecuteNonQuery()
        conadminconfig.ExecuteNonQuery()
    End Sub

    Private Sub mnudiscl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudiscl.Click
        Dim HelpName As String
        ' The help file is expected next to the executable; this item opens a specific topic
        ' inside it.
        HelpName = My.Application.Info.DirectoryPath & "\Examsim.chm"
        Help.ShowHelp(Me.ParentForm, HelpName, HelpNavigator.Topic, "software_license_agreement.htm")

    End Sub

    Private Sub mnucontent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontent.Click
        Dim HelpName As String
        HelpName = My.Application.Info.DirectoryPath & "\Examsim.chm"
        ' Opens the same help file at its table of contents.
        Help.ShowHelp(Me.ParentForm, HelpName, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuregister.Click
        Dim objregister As New frmhelpregister
        objregister.ShowDialog()
    End Sub

    Private Sub mnuabt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabt.Click
        Dim objabout As New frmabout
        objabout.ShowDialog()
    End Sub
    ' Purpose: This procedure fills the category grid and inserts the questions into the custom table
    ' Input  : None
    Private Sub fetch_categorydet()
        ' Rebuilds Cust_Ques and the grid together, so each grid row's available count matches
        ' that category's rows in Cust_Ques.
        Dim intquescount As Int32 = 0
        Dim intcatid As Integer = 0
        Dim introwcount As Int32 = 0
        Dim con1 As New System.Data.OleDb.OleDbCommand("delete * from Cust_Ques", con)
        datagrdcustomize.Rows.Clear()
        con1.ExecuteNonQuery()
        Dim concon As New System.Data.OleDb.OleDbCommand("select Index,CatName from Categories order by [Index]", con)
        Dim concondr As OleDbDataReader = concon.ExecuteReader
        While concondr.Read()
            intcatid = concondr(0)

            intquescount = functoret_totalnumques(intcatid)
            datagrdcustomize.Rows.Add()
            ' Column 0 shows a 1-based row number, while its Tag keeps the real category id used
            ' in later queries.
            datagrdcustomize.Rows.Item(introwcount).Cells(0).Value = CType(introwcount + 1, Integer)
            datagrdcustomize.Rows.Item(introwcount).Cells(0).Tag = intcatid
            datagrdcustomize.Rows.Item(introwcount).Cells(1).Value = concondr(1)
            datagrdcustomize.Rows.Item(introwcount).Cells(2).Value = intquescount
            ' Defaults are start serial 1 and count 0, so a row adds nothing until the user enters
            ' a count.
            datagrdcustomize.Rows.Item(introwcount).Cells(4).Value = 1
            datagrdcustomize.Rows.Item(introwcount).Cells(3).Value = 0

            introwcount = introwcount + 1
            ' Each category's questions are copied into Cust_Ques with serials starting at 1.
            procto_insertquesto_custtable(intcatid)

        End While
        concondr.Close()
    End Sub
    Private Function functoret_totalnumques(ByVal intcatid As Int32) As Integer
        Dim inttotnumques As Integer
        Dim intnumquesred As OleDbDataReader
        Dim intcanquescount As Int32
        Dim intcanquescommand As New System.Data.OleDb.OleDbCommand("select Qid from Questions where CatInd=" & intcatid, con)
        intnumquesred = intcanquescommand.ExecuteReader
        While intnumquesred.Read()
            ' Counts only questions with Qid 25 or less, the same filter
            ' procto_insertquesto_custtable applies, so the grid count equals the rows copied.
            If CInt(intnumquesred.Item(0)) <= 25 Then
                intcanquescount = intcanquescount + 1
            End If
        End While
        intnumquesred.Close()
        inttotnumques = intcanquescount
        Return inttotnumques
    End Function
    Private Sub procto_insertquesto_custtable(ByVal intcatid As Int32)
        Dim concon As OleDbDataReader
        Dim intqid As Integer
        Dim intcount As Integer = 0
        ' The query has no ORDER BY, so Slno follows whatever row order the provider returns.
        Dim canquescom As New System.Data.OleDb.OleDbCommand("select * from Questions where CatInd=" & intcatid, con)
        concon = canquescom.ExecuteReader
        While concon.Read()
            intqid = concon.Item(0)
            If intqid <= 25 Then
                ' Serials run 1, 2, 3… within one category; these are the values column 4's start
                ' refers to.
                Dim intsliofcanques As Int32 = intcount + 1
                Dim inscustques As New System.Data.OleDb.OleDbCommand("insert into Cust_Ques(Qid,catind,Slno) values(" & intqid & "," & intcatid & "," & intsliofcanques & ")", con)
                inscustques.ExecuteNonQuery()
                intcount = intcount + 1
            End If
        End While
        concon.Close()
    End Sub

    Private Sub datagrdcustomize_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles datagrdcustomize.EditingControlShowing
        ' Attaches the key filter to the editing control each time a cell enters edit mode.
        AddHandler e.Control.KeyPress, AddressOf datagrdcustomize_KeyPress
    End Sub
    Private Sub datagrdcustomize_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles datagrdcustomize.KeyPress

        ' Columns 3 and 4, the count and the start serial, accept only digits and Backspace; all
        ' other keys are swallowed.
        If datagrdcustomize.CurrentCell.ColumnIndex = 3 Or datagrdcustomize.CurrentCell.ColumnIndex = 4 Then
            If Not (IsNumeric(e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub
End Class
