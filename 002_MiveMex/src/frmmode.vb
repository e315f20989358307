' Runs the mode-selection screen. It reads the allowed modes and the exam count from AdminConfig,
' builds a radio button and a menu item for each exam plus final, bookmarked and
' incorrect-question choices, and fills a category grid from the Categories and Questions tables.
' Learn mode and exam mode switch which of these controls are enabled, and in multi-user sessions
' the permission flags decide instead through check_multiusercond. The Next button, the exam menu
' and the saved-results menu all lead into procto_loadnextform, which copies exam settings into
' shared globals, prepares the question tables and opens the next form. Every query here goes
' through the shared connection con, so it must be open before Load runs.
Imports System.Data.OleDb

Public Class frmmode
    ''' <summary>
    ''' Exam count taken from the Exams column of AdminConfig. It sizes rdoexam and fixes the menu
    ''' layout: items 0 to noofexams-1 are the exams, noofexams is the final exam, and the
    ''' bookmarked and incorrect items follow.
    ''' </summary>
    Dim noofexams As Integer
    ''' <summary>
    ''' Radio buttons created at run time, one per exam. setdefcond_Examconf rebuilds them, so
    ''' references to the old buttons become stale after a rebuild.
    ''' </summary>
    Dim rdoexam() As RadioButton
    Dim rdofinalexam As RadioButton
    Dim rdobookmarkexam As RadioButton
    Dim rdoincorquesexam As RadioButton
    ''' <summary>
    ''' Clear buttons created at run time. Each is enabled only while its table holds at least one
    ''' row.
    ''' </summary>
    Dim butclearbookmark As Button
    Dim butclearincorrect As Button
    ''' <summary>
    ''' Summed by validate_data, then replaced by the row count of Cust_examques before the category
    ''' exam starts.
    ''' </summary>
    Dim intTotalQuest As Short
    Private Sub frmmode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the exam settings, creates the exam radio buttons and fills the category grid
        getconn()
        ' Runs before the mode calls below because it creates rdoexam and the other controls that
        ' those calls use.
        fetch_admindet()
        gblnExamMode = False
        panelselexam.Enabled = False
        panelselcategory.Enabled = False
        datagrdcustomize.BackgroundColor = Color.FromKnownColor(KnownColor.Control)
        datagrdcustomize.DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' If fetch_admindet disabled learn mode, it already checked exam mode, so the exam
        ' controls are switched on here. Otherwise learn mode becomes the default.
        If rdoexammode.Checked Then enablerdobut_inexammode() Else rdolearnmode.Checked = True
        fetchexamname()
        ' Rebuilds Cust_Ques as well as the grid, so category exams depend on this having run at
        ' load.
        fetch_categorydet()
    End Sub
    Private Sub fetchexamname()
        ' Fetches the exam name from db and displays it in the text of the group box
        Dim cmd As New OleDbCommand("SELECT ExamName,ExamNum FROM AdminConfig ", con)
        Dim rd As OleDbDataReader
        rd = cmd.ExecuteReader
        If rd.HasRows Then
            rd.Read()
            grpmode.Text = "Sim-Ex™ Practice Exams for " & rd.Item(0)
        End If
        rd.Close()
    End Sub
    Private Sub getconn()

    End Sub


    Private Sub butback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub fetch_admindet()
        ''Fetches basic data from AdminConfig for displaying data in this group box
        Dim cmd As New OleDbCommand("SELECT Etype,LearnMode,ExamMode,SimulatorMode,Exams FROM AdminConfig where [Index] = 1 ", con)
        Dim rd As OleDbDataReader
        rd = cmd.ExecuteReader
        rd.Read()
        ''Checks if the Learn mode is allowed for the user
        If rd.Item(1) = 0 Then
            rdolearnmode.Enabled = False
            mnulearnmode.Enabled = False
            rdoexammode.Checked = True
        End If
        ''Checks if the exam mode is allowed for the user
        If rd.Item(2) = 0 Then
            rdoexammode.Enabled = False
            mnuexammode.Enabled = False
            ' When both modes are 0 this later assignment wins, leaving learn mode checked with
            ' both mode buttons disabled.
            rdolearnmode.Checked = True
        End If
        ' The count must be known before createradiobut_forexams, which sizes and lays out the
        ' buttons from it.
        noofexams = rd.Item(4)
        rd.Close()
        createradiobut_forexams()
        If rdoexammode.Enabled = False Then
            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = False
            Next
            rdofinalexam.Enabled = False
        End If
        ' Multi-user sessions apply the permission flags, while single-user sessions start in the
        ' learn-mode layout.
        If gblnmuser = True Then
            check_multiusercond()
        Else
            enadisa_examsinlearnmode()
        End If
    End Sub

    Private Sub check_multiusercond()
        'If user is opening this form from multi user account screen it checks whether the user has permission to open the exam
        '. if so enables that exam otherwise disables the exams

        If gblndislmode = True Then
            rdolearnmode.Enabled = False
            mnulearnmode.Enabled = False
        End If
        ' A final-only user gets every numbered exam disabled and the final exam checked. In the
        ' menu only index noofexams (Final Exam) stays enabled. The loop does not touch the
        ' bookmarked and incorrect items at noofexams+1 and noofexams+2.
        If gblnenafexam Then
            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = False
            Next
            rdofinalexam.Enabled = True
            rdofinalexam.Checked = True
            For i = 0 To noofexams
                If i = noofexams Then
                    mnuexammode.DropDownItems(i).Enabled = True
                Else
                    mnuexammode.DropDownItems(i).Enabled = False
                End If
            Next
        Else
            ' Without the final-only restriction, enabled state follows the current mode.
            ' rdoexam(0) is checked in both cases so a default choice exists.
            If rdolearnmode.Checked = True Then
                For i = 0 To noofexams - 1
                    rdoexam(i).Enabled = False
                Next
                rdofinalexam.Enabled = False
                rdoexam(0).Checked = True
                panelselexam.Enabled = False
                panelselcategory.Enabled = False
            ElseIf rdoexammode.Checked = True Then
                For i = 0 To noofexams - 1
                    rdoexam(i).Enabled = True
                Next
                rdofinalexam.Enabled = True
                rdoexam(0).Checked = True
                panelselexam.Enabled = True
            End If
        End If


        ' These flags only disable. Nothing in this method enables the configuration or
        ' saved-results options again.
        If gblndisexconf Then
            rdoexamconf.Enabled = False
        End If
        If gblndisares Then
            rdoprevreport.Enabled = False
            mnumanagesavedres.Enabled = False
        End If
    End Sub
    Private Sub enadisa_examsinlearnmode()
        'Disables the exam options for learn mode.
        ' In learn mode exams are disabled and when user selects the exam mode they are enabled again.
        If gblnmuser = True Then
            ' In multi-user sessions the permission logic decides the state, and the single-user
            ' disabling below is skipped.
            check_multiusercond()
            Exit Sub
        End If

        For i = 0 To noofexams - 1
            rdoexam(i).Enabled = False
        Next
        rdofinalexam.Enabled = False
        rdobookmarkexam.Enabled = False
        rdoincorquesexam.Enabled = False
        ' Checking the first exam keeps a default choice ready for when exam mode is turned on
        ' again.
        rdoexam(0).Checked = True
        butclearbookmark.Enabled = False
        butclearincorrect.Enabled = False
        panelselexam.Enabled = False
        panelselcategory.Enabled = False
        ' The grid is greyed to match the disabled category panel. enablerdobut_inexammode
        ' restores the lighter colours.
        datagrdcustomize.BackgroundColor = Color.FromKnownColor(KnownColor.Control)
        datagrdcustomize.DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)

    End Sub
    Private Sub createradiobut_forexams()
        Dim locx As Single
        Dim locy As Single
        locx = lblselexam.Left
        ' The first button sits at the label's left edge, 10 pixels below it.
        locy = lblselexam.Top + lblselexam.Height + 10
        'Creates a radio button for each exam in rows of three and assigns
        'properties to it such as location and name. A menu item is added for each exam too.
        ReDim rdoexam(noofexams)
        For i = 0 To noofexams - 1
            rdoexam(i) = New RadioButton()
            If i = 0 Then
                rdoexam(i).Left = locx
                rdoexam(i).Top = locy
            Else
                ' Every third button starts a new row under the first button of the previous row,
                ' and the others sit 75 pixels right of their left neighbour. With 5 exams,
                ' buttons 0-2 form row one and buttons 3-4 form row two.
                If i Mod 3 = 0 Then
                    locy = rdoexam(i - 3).Top + rdoexam(i - 3).Height + 10
                    rdoexam(i).Left = locx
                    rdoexam(i).Top = locy
                Else
                    rdoexam(i).Left = rdoexam(i - 1).Left + rdoexam(i - 1).Width + 75
                    rdoexam(i).Top = locy
                End If
            End If
            rdoexam(i).AutoSize = True
            rdoexam(i).BackColor = Color.GhostWhite
            rdoexam(i).ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            rdoexam(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            rdoexam(i).Text = "Exam" & i + 1
            rdoexam(i).Name = "rdoexam" & i
            panelselexam.Controls.Add(rdoexam(i))
        Next
        ' The order matters because each creator places its control relative to the one made
        ' before it. The final exam goes below the last exam, the bookmark button below the final,
        ' the incorrect button below the bookmark, and each Clear button beside its radio button.
        createrdobut_forfinalexam()
        createrdobut_forbookmarkexam()
        createrdobut_forincorrectques()
        create_buttonforbookmarkedquestions()
        create_buttonforincorrectquestions()
        ' Items are appended in the order that the index-based AddHandler calls and
        ' check_multiusercond rely on: Exam1 to ExamN at 0 to N-1, then Final Exam at N. Each Name
        ' assignment renames the parent menu itself, so the menu ends up with the last value set.
        For i = 0 To noofexams
            If i = noofexams Then
                mnuexammode.DropDownItems.Add("Final Exam")
                mnuexammode.Name = "finalexam"
            Else
                mnuexammode.DropDownItems.Add("Exam" & i + 1)
                mnuexammode.Name = "exam" & i + 1
            End If
            AddHandler mnuexammode.DropDownItems(i).Click, AddressOf mnuexam_click
        Next
        mnuexammode.DropDownItems.Add("Bookmarked Questions only")
        mnuexammode.Name = "bookmarkexam"
        ' The bookmarked item was just added after N+1 items (0 to N), so it sits at index
        ' noofexams + 1.
        AddHandler mnuexammode.DropDownItems(noofexams + 1).Click, AddressOf mnuexam_click
        mnuexammode.DropDownItems.Add("Incorrect questions only")
        mnuexammode.Name = "incorrectexam"
        AddHandler mnuexammode.DropDownItems(noofexams + 2).Click, AddressOf mnuexam_click
    End Sub
    ''' <summary>
    ''' Maps the clicked menu item back to its radio button by its text, then starts through the
    ''' same path as the Next button. For "Exam2" the match comes at i = 1 and checks rdoexam(1).
    ''' The final, bookmarked and incorrect texts do not depend on i, so they match on the first
    ''' pass.
    ''' </summary>
    Private Sub mnuexam_click(sender As Object, e As EventArgs)
        ' Exam mode must be checked first so that procto_loadnextform takes the exam branch.
        rdoexammode.Checked = True
        Dim evnt As System.Windows.Forms.ToolStripDropDownItem
        evnt = sender
        For i = 0 To mnuexammode.DropDownItems.Count - 1
            If evnt.Text = "Exam" & i + 1 Then
                rdoexam(i).Checked = True
                Exit For
            ElseIf evnt.Text = "Final Exam" Then
                rdofinalexam.Checked = True
                Exit For
            ElseIf evnt.Text = "Bookmarked Questions only" Then
                rdobookmarkexam.Checked = True

                Exit For
            ElseIf evnt.Text = "Incorrect questions only" Then
                rdoincorquesexam.Checked = True
                Exit For
            End If

        Next

        ' butnext_Click still applies its result-flag check, so the menu click may do nothing
        ' beyond setting the radio buttons.
        Call butnext_Click(butnext, New System.EventArgs)
    End Sub
    Private Sub mnufinaexam_click(sender As Object, e As EventArgs)
        rdoexammode.Checked = True
        rdofinalexam.Checked = True
    End Sub
    Private Sub mnubookmarkexam_click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Only a click that leaves exam mode checked enables the exam choices.
    ''' </summary>
    Private Sub rdoexammode_Click(sender As System.Object, e As System.EventArgs) Handles rdoexammode.Click
        ' When the user selects exam mode the exams are enabled so he can start an exam of his choice.
        If rdoexammode.Checked = True Then
            enablerdobut_inexammode()
        End If
    End Sub
    Private Sub createrdobut_forfinalexam()
        'When the number of exams are increased the final exam radio button should be shifted down.
        ' So, that requires that we programmatically shift the final exam radio button downwards.
        rdofinalexam = New RadioButton
        rdofinalexam.Size = New Size(26, 17)
        ' At least one exam is required, because the position comes from the last exam button.
        ' With 5 exams that button is in the middle column of the second row, and the final exam
        ' goes one row below it.
        rdofinalexam.Top = rdoexam(noofexams - 1).Top + rdoexam(noofexams - 1).Height + 10
        rdofinalexam.Left = rdoexam(0).Left
        rdofinalexam.AutoSize = True
        rdofinalexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdofinalexam.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdofinalexam.Name = "rdofinalexam"
        rdofinalexam.Text = "Final Exam"
        panelselexam.Controls.Add(rdofinalexam)
    End Sub
    Private Sub createrdobut_forbookmarkexam()
        'Creates  a radio button dynamically for the Bookmarked question exam and positions and adds to the controls list
        rdobookmarkexam = New RadioButton
        rdobookmarkexam.Size = New Size(26, 17)
        ' The bookmarked choice sits 10 pixels below the final exam and is left-aligned with it.
        rdobookmarkexam.Top = rdofinalexam.Top + rdofinalexam.Height + 10
        rdobookmarkexam.Left = rdofinalexam.Left
        rdobookmarkexam.AutoSize = True
        rdobookmarkexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdobookmarkexam.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdobookmarkexam.Name = "rdobookmarkexam"
        rdobookmarkexam.Text = "Bookmarked Questions only"
        panelselexam.Controls.Add(rdobookmarkexam)
    End Sub
    Private Sub createrdobut_forincorrectques()
        'Creates  a radio button dynamically for the Incorrect question exam and positions and adds to the controls list
        rdoincorquesexam = New RadioButton
        rdoincorquesexam.Size = New Size(26, 17)
        ' The incorrect-question choice continues the column 10 pixels below the bookmarked one.
        rdoincorquesexam.Top = rdobookmarkexam.Top + rdobookmarkexam.Height + 10
        rdoincorquesexam.Left = rdofinalexam.Left
        rdoincorquesexam.AutoSize = True
        rdoincorquesexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdoincorquesexam.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdoincorquesexam.Name = "rdoincorrectexam"
        rdoincorquesexam.Text = "Incorrect Questions only"
        panelselexam.Controls.Add(rdoincorquesexam)
    End Sub
    Private Sub create_buttonforbookmarkedquestions()
        'Creates a button that allows all bookmarked questions to be cleared.

        butclearbookmark = New Button
        butclearbookmark.Name = "butclearbookmark"
        butclearbookmark.Visible = True
        butclearbookmark.Enabled = False
        butclearbookmark.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        butclearbookmark.Size = New Size(40, 27)
        butclearbookmark.BackColor = Color.FromKnownColor(KnownColor.Control)
        butclearbookmark.AutoSize = True
        ' AutoSize has already set the radio button's width from its text, so this Clear button
        ' sits 10 pixels past the end of that text on the same row.
        butclearbookmark.Left = rdobookmarkexam.Left + rdobookmarkexam.Width + 10
        butclearbookmark.Top = rdobookmarkexam.Top
        butclearbookmark.Text = "Clear"

        ToolTip1.SetToolTip(butclearbookmark, "Clears all Bookmarked questions")
        'add the clear button to the controls collection
        panelselexam.Controls.Add(butclearbookmark)
        ' adds a handler to the bookmark button
        AddHandler butclearbookmark.MouseDown, AddressOf butclearbookmark_click
    End Sub
    Private Sub create_buttonforincorrectquestions()
        'Creates a button that allows all incorrect questions to be cleared.

        butclearincorrect = New Button
        butclearincorrect.Name = "butclearincorques"
        butclearincorrect.Visible = True
        butclearincorrect.Enabled = False
        butclearincorrect.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        butclearincorrect.Size = New Size(40, 27)
        butclearincorrect.BackColor = Color.FromKnownColor(KnownColor.Control)
        butclearincorrect.AutoSize = True
        ' The gap here is 35 pixels, wider than the 10 used for the bookmark Clear button.
        butclearincorrect.Left = rdoincorquesexam.Left + rdoincorquesexam.Width + 35
        butclearincorrect.Top = rdoincorquesexam.Top
        butclearincorrect.Text = "Clear"

        ToolTip1.SetToolTip(butclearincorrect, "Clears all Incorrect questions")
        'add the clear button to the controls collection
        panelselexam.Controls.Add(butclearincorrect)
        ' adds a handler to the incorrect questions button
        AddHandler butclearincorrect.MouseDown, AddressOf butclearincorrect_click
    End Sub
    Private Sub butclearbookmark_click(sender As Object, e As EventArgs)

        ' Any answer except No deletes every row of BookMarkExam. The button is then disabled
        ' because nothing is left to clear.
        If (MsgBox("Do you want to clear all Bookmarked Questions?", MsgBoxStyle.YesNo)) <> MsgBoxResult.No Then            'gives the confirmation message to the user

            Dim cmd As New OleDbCommand("delete * from BookMarkExam", con)

            cmd.ExecuteNonQuery()

            butclearbookmark.Enabled = False
        End If
    End Sub
    Private Sub butclearincorrect_click(sender As Object, e As EventArgs)
        If (MsgBox("Do you want to clear all Incorrect Questions?", MsgBoxStyle.YesNo)) <> MsgBoxResult.No Then            'gives the confirmation message to the user

            ' Deletes every row of incorrectquesexam, so the incorrect-question exam has no
            ' questions until new ones are recorded.
            Dim cmd As New OleDbCommand("delete * from incorrectquesexam", con)
            cmd.ExecuteNonQuery()

            butclearincorrect.Enabled = False

        End If
    End Sub

    Private Sub enablerdobut_inexammode()
        'On clicking exammode radio button this enables the exams which are listed on the screen 
        ' and even the ones which include bookmarked and incorrect questions.
        Dim bookmarkcount As Integer
        Dim incorrquescount As Integer
        ' Both counts are read before the multi-user exit, so both queries run in every case.
        bookmarkcount = fetch_bookmarkedques()

        incorrquescount = fetch_incorrectques()

        ' For multi-user sessions the panels are enabled (the categories only when more than the final
        ' exam is allowed) and the rest of this method is skipped.
        If gblnmuser = True Then
            panelselexam.Enabled = True
            panelselcategory.Enabled = Not gblnenafexam
            check_multiusercond()
            Exit Sub
        End If
        For i = 0 To noofexams - 1
            rdoexam(i).Enabled = True
        Next
        ' Checking exam 1 replaces any earlier choice, such as the final exam, because radio
        ' buttons in the same panel exclude each other.
        If rdoexam(0).Checked = False Then
            rdoexam(0).Checked = True
        End If

        rdofinalexam.Enabled = True
        rdobookmarkexam.Enabled = True
        rdoincorquesexam.Enabled = True
        panelselexam.Enabled = True
        panelselcategory.Enabled = True

        datagrdcustomize.BackgroundColor = Color.GhostWhite
        datagrdcustomize.DefaultCellStyle.BackColor = Color.White

        ' The enabled state follows the counts read above: a count of 0 leaves nothing to clear.
        If bookmarkcount = 0 Then
            butclearbookmark.Enabled = False
        Else
            butclearbookmark.Enabled = True
        End If
        If incorrquescount = 0 Then
            butclearincorrect.Enabled = False
        Else
            butclearincorrect.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Gives the category's questions serial numbers 1, 2, 3 in the order the reader returns rows.
    ''' For category 4 with Qids 10, 12 and 15 read in that order, it stores (10,4,1), (12,4,2) and
    ''' (15,4,3). procto_display_categoryoptions later selects by these Slno values.
    ''' </summary>
    Private Sub procto_insertquesto_custtable(ByVal intcatid As Integer)

        Dim intCustQid As Integer
        Dim intcount As Integer = 0

        Dim custdr As OleDbDataReader

        ''Reads all the questions in the Questions table for the Catid and inserts into Cust_Ques table
        '''sequentially but randomly in terms of Qids. They will be used form there if the user opts for 
        ''Category wise exam in select by category option.

        Dim custcmd As New OleDbCommand("select * from Questions where CatInd=" & intcatid, con)
        custdr = custcmd.ExecuteReader

        While custdr.Read

            ' Column 0 of Questions is taken as the question id.
            intCustQid = custdr.Item(0)
            intcount = intcount + 1
            Dim custinsertcmd As New OleDbCommand("insert into Cust_Ques(Qid,catind,Slno) values(" & intCustQid & "," & intcatid & "," & intcount & ")", con)
            custinsertcmd.ExecuteNonQuery()

        End While

        custdr.Close()
    End Sub

    Private Sub rdolearnmode_Click(sender As System.Object, e As System.EventArgs) Handles rdolearnmode.Click
        ' Only a click that leaves learn mode checked applies the learn-mode layout.
        If rdolearnmode.Checked = True Then
            enadisa_examsinlearnmode()
        End If
    End Sub

    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click
        ' Navigation goes ahead only when none of the three result flags is set; otherwise the
        ' click does nothing.
        If gblncandres = False And gblnResOpen = False And gblncandres1 = False Then

            procto_loadnextform()
        End If
    End Sub
    Private Sub procto_loadnextform()
        'based on the user selection loads the next screen i.e. candidate screen, Exam screen or 
        'Candidate screen based results or Lern mode screen.
        Dim cmd As New OleDbCommand("SELECT ExamName,NofQues,MaxTime,BeginScore,IntScore,ExpScore,ExamNum FROM AdminConfig ", con)

        Dim rdrexamdet As OleDbDataReader

        rdrexamdet = cmd.ExecuteReader()
        If rdrexamdet.HasRows = True Then
            rdrexamdet.Read()
            gstrExamName = rdrexamdet.Item(0)
            gstrExamName = "Sim-Ex™ Practice Exams for " & gstrExamName
            gintExTotQues = rdrexamdet.Item(1)
            gintDerMaxScore = gintExTotQues
            gintExamTime = rdrexamdet.Item(2)
            gstrexamcode = rdrexamdet.Item(6)
        End If
        rdrexamdet.Close()
        ' The checked option picks the next screen. Learn and exam paths replace this form, while
        ' the configuration path hides it after its dialog closes.
        If rdolearnmode.Checked = True Then

            Dim learnmodescreen As New frmsettings
            learnmodescreen.Show()
            Me.Dispose(False)

        ElseIf rdoexammode.Checked = True Then

            ' Set before proctosetexamcond. The bookmarked and incorrect paths set it back to
            ' False when their tables are empty.
            gblnExamMode = True
            proctosetexamcond()

        ElseIf rdoexamconf.Checked Then
            Dim examconf As New frmexamconf
            examconf.ShowDialog()
            Me.Hide()
        ElseIf rdoprevreport.Checked Then
            'Opens the screen with the previously saved exam results
            gblncandres1 = True
            Dim resultreview As New frmcandresults
            resultreview.Show()
        Else
            MsgBox("Please select a option", MsgBoxStyle.Information, "Option")
            rdrexamdet.Close()
            Exit Sub
        End If
        ' Date and time are stamped for every option except the no-selection branch, which returns
        ' first. "hh" gives a 12-hour clock with no AM/PM marker.
        gstrExamDate = DateTime.Now.ToString("d MMM yyyy")
        gstrExamTime = DateTime.Now.ToString("hh:mm:ss")
    End Sub
    Private Sub proctosetexamcond()
        'Clears the previous question and answer ids and starts the exam selected by exam# or by category

        Dim delquestcmd As New OleDbCommand("delete from QuestIds", con)
        delquestcmd.ExecuteNonQuery()
        Dim delanscmd As New OleDbCommand("delete from AnsIds", con)
        delanscmd.ExecuteNonQuery()

        ' The visible tab, not the radio buttons, decides between a numbered exam and a category
        ' exam. If neither tab is selected, nothing starts.
        If TabControl1.SelectedTab Is selexam Then

            'Exam# has been selected
            procto_display_examoptions()

        ElseIf TabControl1.SelectedTab Is selcat Then

            'Category has been selected
            procto_display_categoryoptions()

        End If

    End Sub
    Private Sub procto_display_examoptions()
        'Loads the questions for the exam selected by the user and displays the exam screen
        Dim gint As Integer
        Dim Intstartq As Integer

        ' If no numbered exam is checked, the loop finishes and leaves gint equal to noofexams.
        ' That is how the branches below recognise the final, bookmarked and incorrect choices.
        For gint = 0 To noofexams - 1
            If rdoexam(gint).Checked = True Then
                Intstartq = gint + 1
                Exit For
            End If
        Next
        If gint = noofexams And rdofinalexam.Checked = True Then
            'Final Exam has been selected
            gblnFullExam = True
            Fetchquesfor_finalexam("Questions", gintExTotQues, True, False, 1)
            frmexam.Text = "Final Exam"
            frmexam.Show()
            Me.Dispose(False)

        ElseIf gint = noofexams And rdobookmarkexam.Checked = True Then
            'Bookmarked Question exam has been selected
            Dim intbookmarkeques As Integer
            intbookmarkeques = fetch_bookmarkedques()
            ' With no bookmarked questions the exam is not started: the exam buttons are
            ' re-enabled, exam mode is cleared and this form stays open.
            If intbookmarkeques = 0 Then

                MsgBox("Bookmarked questions are not available")

                For i = 0 To noofexams - 1
                    rdoexam(i).Enabled = True
                Next

                rdofinalexam.Enabled = True
                rdobookmarkexam.Enabled = True
                rdoincorquesexam.Enabled = True
                gblnExamMode = False

                Exit Sub

            Else
                ' The bookmarked count replaces the configured question count as both the exam
                ' length and the maximum score.
                gintExTotQues = intbookmarkeques
                gintDerMaxScore = gintExTotQues
                fetch_custquest("BookMarkExam", intbookmarkeques, False, False)
                frmexam.Text = "Bookmarked Questions Exam"
                frmexam.Show()
                Me.Dispose(False)

            End If
        ElseIf gint = noofexams And rdoincorquesexam.Checked = True Then
            'Incorrect Answered Question exam has been selected
            Dim intincorrectques As Integer
            intincorrectques = fetch_incorrectques()
            If intincorrectques = 0 Then
                MsgBox("Incorrect questions are not available")

                For i = 0 To noofexams - 1
                    rdoexam(i).Enabled = True
                Next

                rdofinalexam.Enabled = True
                rdobookmarkexam.Enabled = True
                rdoincorquesexam.Enabled = True
                gblnExamMode = False
                Exit Sub
            Else
                ' The incorrect-question count becomes the exam length and maximum score, as in
                ' the bookmarked branch.
                gintExTotQues = intincorrectques
                gintDerMaxScore = gintExTotQues
                fetch_custquest("incorrectquesexam", intincorrectques, False, False)
                frmexam.Text = "Incorrectly Answered Questions Exam"
                frmexam.Show()
                Me.Dispose(False)
            End If
        Else
            ' Numbered exams use consecutive blocks of questions. With gintExTotQues = 50, Exam3
            ' gives (3 - 1) * 50 + 1 = 101 as its starting position.
            Intstartq = ((Intstartq - 1) * gintExTotQues) + 1
            FetchQuest("Questions", gintExTotQues, True, False, Intstartq)
            ' The title comes from whichever exam button is checked, the same one found by the
            ' first loop.
            For i As Integer = 0 To noofexams - 1
                If rdoexam(i).Checked = True Then
                    frmexam.Text = "Exam" & i + 1
                    frmexam.Show()
                    Me.Dispose(False)
                End If
            Next
        End If

    End Sub
    Private Sub procto_display_categoryoptions()
        Dim boolranquest As Boolean
        Dim boolransent As Boolean
        Dim key As Integer
        Dim intsno As Short
        Dim strSnotoQ As Short
        Dim custrdr As OleDbDataReader
        Dim cmd As OleDbCommand
        Dim intcategoryid As Integer
        Dim intcategoryno As Integer
        Dim introwindex As Integer
        introwindex = 0


        Me.Cursor = Cursors.WaitCursor
        ' If validation fails, nothing is written and the form stays open. The cursor is reset
        ' here because the row checks in validate_data do not reset it.
        If validate_data() = False Then

            Me.Cursor = Cursors.Default

            Exit Sub

        End If
        Me.Cursor = Cursors.WaitCursor

        ' Cust_examques is rebuilt from scratch for each category exam.
        cmd = New OleDbCommand("delete from Cust_examques", con)
        cmd.ExecuteNonQuery()

        ' Grid columns used here: 0 holds the category id in its Tag, 2 the category's question
        ' count, 3 the number requested, 4 the starting question, and 5 the take-all checkbox.
        For i As Integer = 0 To datagrdcustomize.Rows.Count - 1


            Dim checkboxstaus As Boolean

            checkboxstaus = Convert.ToBoolean(datagrdcustomize.Rows(i).Cells(5).Value)

            introwindex = 0

            If checkboxstaus = True Then


                ' With the checkbox set, the limit is the whole category count, so every Cust_Ques
                ' row of the category is copied in Slno order.
                intsno = datagrdcustomize.Rows(i).Cells(2).Value

                intcategoryid = datagrdcustomize.Rows(i).Cells(0).Tag
                cmd = New OleDbCommand("select QID from Cust_Ques where CatInd=" & intcategoryid & " order by Slno ", con)
                custrdr = cmd.ExecuteReader

                While custrdr.Read

                    intcategoryno = custrdr.Item(0)
                    ' key is never reset between rows, so the Slno values in Cust_examques run
                    ' from 1 to the grand total across all selected categories.
                    key = key + 1
                    Dim custinsertcmd As New OleDbCommand("INSERT INTO Cust_examques (Slno,Qid,CatId) VALUES (" & key & "," & intcategoryno & "," & intcategoryid & ")", con)
                    custinsertcmd.ExecuteNonQuery()
                    introwindex = introwindex + 1
                    If introwindex >= intsno Then
                        Exit While
                    End If
                End While

                custrdr.Close()

            Else

                intsno = datagrdcustomize.Rows(i).Cells(3).Value
                strSnotoQ = datagrdcustomize.Rows(i).Cells(4).Value
                intcategoryid = datagrdcustomize.Rows(i).Cells(0).Tag

                ' Rows with a count or start of 0 add nothing. validate_data has already rejected
                ' a nonzero count with a zero start.
                If intsno <> 0 And strSnotoQ <> 0 Then

                    ' BETWEEN is inclusive, so start 3 with count 5 spans Slno 3 to 8, which is
                    ' six rows. They come back in Qid order and the loop stops after five inserts,
                    ' so the five lowest Qids in that span are kept.
                    cmd = New OleDbCommand("select QID from Cust_Ques where Slno between " & strSnotoQ & " and " & strSnotoQ + intsno & " and CatInd=" & intcategoryid & " order by Qid ", con)
                    custrdr = cmd.ExecuteReader

                    While custrdr.Read

                        intcategoryno = custrdr.Item(0)
                        key = key + 1
                        Dim custinsertcmd As New OleDbCommand("INSERT INTO Cust_examques (Slno,Qid,CatId) VALUES (" & key & "," & intcategoryno & "," & intcategoryid & ")", con)
                        custinsertcmd.ExecuteNonQuery()
                        introwindex = introwindex + 1
                        If introwindex >= intsno Then
                            Exit While
                        End If
                    End While

                    custrdr.Close()

                End If


            End If
        Next


        If chkrandans.Checked = True Then
            boolransent = True
        Else
            boolransent = False
        End If
        If chkrandques.Checked = True Then
            boolranquest = True
        Else
            boolranquest = False
        End If
        ' The total is recounted from the table rather than taken from validate_data's sum, so it
        ' matches the rows actually inserted.
        intTotalQuest = functoret_totalcatques()
        Fetchquesfor_categoryexam("Cust_examques", intTotalQuest, boolranquest, boolransent, 1)
        gintExTotQues = intTotalQuest
        gintDerMaxScore = gintExTotQues
        ' The duration checked by validate_data (above 0 and at most 999) replaces the configured
        ' exam time.
        gintExamTime = txtexamduration.Text
        Me.Cursor = Cursors.Default
        frmexam.Text = "Category wise Exam"
        frmexam.Show()
        Me.Dispose(False)

    End Sub
    ''' <summary>
    ''' Returns the row count of Cust_examques, or 0 when the reader has no rows. The result is
    ''' narrowed to Short.
    ''' </summary>
    Private Function functoret_totalcatques() As Short

        Dim tqrd As OleDbDataReader
        Dim intTQ As Integer = 0

        Dim tqcmd As New OleDbCommand("select count(Qid) from Cust_examques", con)
        tqrd = tqcmd.ExecuteReader

        If tqrd.HasRows = True Then

            tqrd.Read()
            intTQ = tqrd.Item(0)

        End If

        tqrd.Close()
        Return (intTQ)

    End Function
    ''' <summary>
    ''' Checks every grid row and then the duration, summing the requested questions into
    ''' intTotalQuest. Each early Exit Function leaves the return value at its default, False. Only
    ''' a full pass reaches the final assignment of True.
    ''' </summary>
    Private Function validate_data() As Boolean

        Dim boolok As Boolean
        boolok = True
        intTotalQuest = 0
        Dim inttotalquesincat As Short
        Dim strSnotoQ As Short
        Dim noofquestoview As Short


        For i As Integer = 0 To datagrdcustomize.Rows.Count - 1

            ' A checked row counts its whole category from column 2 and skips the range checks.
            If Convert.ToBoolean(datagrdcustomize.Rows(i).Cells(5).Value) = True Then
                noofquestoview = datagrdcustomize.Rows(i).Cells(2).Value
            Else

                inttotalquesincat = datagrdcustomize.Rows(i).Cells(2).Value
                noofquestoview = datagrdcustomize.Rows(i).Cells(3).Value
                strSnotoQ = datagrdcustomize.Rows(i).Cells(4).Value

                If noofquestoview > inttotalquesincat Then
                    MsgBox("Number of question selected cannot be greater than total number of question in row " & i + 1 & vbCrLf & "of column 4")
                    boolok = False
                    Exit Function
                End If
                If noofquestoview > 0 And strSnotoQ = 0 Then
                    MsgBox("Starting from question cannot be 0 in row " & i + 1 & " of column 5")
                    boolok = False
                    Exit Function
                ElseIf noofquestoview > 0 Then

                    ' The last question requested is start + count - 1. With 20 questions, start
                    ' 15 and count 8, that is 22, past the end, so the row is rejected.
                    If noofquestoview + strSnotoQ - 1 > inttotalquesincat Then
                        MsgBox("Sufficient questions are not available check row " & i + 1 & " of column 4 and 5")
                        boolok = False
                        Exit Function

                    End If

                End If

            End If
            intTotalQuest = intTotalQuest + noofquestoview
        Next

        If txtexamduration.Text = "" Then
            MsgBox("Please Enter the Duration of the exam", MsgBoxStyle.Information, "Exam Questions")
            boolok = False
            txtexamduration.Focus()
            Me.Cursor = Cursors.Default
            Exit Function
        End If

        ' OrElse stops CDbl from running on text that is not numeric.
        If Not IsNumeric(txtexamduration.Text) OrElse CDbl(txtexamduration.Text) <= 0 Then
            MsgBox("Please Specify the Time Properly", MsgBoxStyle.Information, "Exam TIme")
            boolok = False
            txtexamduration.Focus()
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        If CDbl(txtexamduration.Text) > 999 Then
            MsgBox("Please Specify the Time Less than 1000 Minutes", MsgBoxStyle.Information, "Exam TIme")
            boolok = False
            txtexamduration.Focus()
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        ' A grid whose rows all request 0 questions is rejected even when the duration is valid.
        If intTotalQuest = 0 Then
            MsgBox("Total Question cannot be zero, select question from at least one category")
            boolok = False
            Me.Cursor = Cursors.Default
            Exit Function

        End If
        validate_data = boolok

    End Function

    ''' <summary>
    ''' Counts the rows of BookMarkExam. The count decides whether the bookmarked exam and its Clear
    ''' button are available.
    ''' </summary>
    Private Function fetch_bookmarkedques() As Integer
        'Finds out the count of bookmarked questions
        Dim bookmarkdr As OleDbDataReader :
        Dim intremex As Integer :
        Dim cmd As New OleDbCommand("SELECT Count (*) FROM BookMarkExam", con)

        bookmarkdr = cmd.ExecuteReader
        bookmarkdr.Read()

        intremex = bookmarkdr.Item(0)
        bookmarkdr.Close()
        Return intremex

    End Function
    ''' <summary>
    ''' Counts the rows of incorrectquesexam, in the same way as the bookmark count.
    ''' </summary>
    Private Function fetch_incorrectques() As Integer
        'Finds out the count of incorrectly answered questions 
        Dim incorrectdr As OleDbDataReader :
        Dim intincorrectvar As Integer :
        Dim cmd As New OleDbCommand("SELECT Count (*) FROM incorrectquesexam", con)

        incorrectdr = cmd.ExecuteReader
        incorrectdr.Read()

        intincorrectvar = incorrectdr.Item(0)
        incorrectdr.Close()
        Return intincorrectvar

    End Function

    Private Sub remove_but()
        ' Removes the dynamically created exam radio buttons and clear buttons from the select by exam panel,
        ' so that they can be created again.
        For x = 0 To noofexams - 1
            panelselexam.Controls.Remove(rdoexam(x))
        Next
        panelselexam.Controls.Remove(rdofinalexam)
        panelselexam.Controls.Remove(rdobookmarkexam)
        panelselexam.Controls.Remove(rdoincorquesexam)
        panelselexam.Controls.Remove(butclearbookmark)
        panelselexam.Controls.Remove(butclearincorrect)
    End Sub
    ''' <summary>
    ''' Rebuilds the exam controls after the allowed modes or the exam count change. Old controls
    ''' are removed using the old count, then the new count is read, the menu is emptied and
    ''' everything is recreated with the same index layout.
    ''' </summary>
    Public Sub setdefcond_Examconf()
        Dim cmd As New OleDbCommand("select LearnMode,ExamMode,Exams FROM AdminConfig where Index = 1 ", con)
        Dim rdomode As OleDbDataReader
        getconn()
        remove_but()

        rdomode = cmd.ExecuteReader
        rdomode.Read()

        noofexams = rdomode.Item(2)

        If rdomode.Item(0) = True Then
            rdolearnmode.Enabled = True
        Else
            rdolearnmode.Enabled = False
        End If
        If rdomode.Item(1) = True Then
            rdoexammode.Enabled = True
        Else

            rdoexammode.Enabled = False
        End If

        ' Emptying the menu first keeps the index-based AddHandler calls in
        ' createradiobut_forexams pointing at the newly added items.
        mnuexammode.DropDownItems.Clear()
        createradiobut_forexams()

        rdomode.Close()

    End Sub

    Private Sub mnumanagesavedres_Click(sender As Object, e As EventArgs) Handles mnumanagesavedres.Click
        rdoprevreport.Checked = True
        ' Selects the saved-results option and goes through the Next path, including its
        ' result-flag check.
        Call butnext_Click(butnext, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Repeats the learn-mode branch of procto_loadnextform directly, without the result-flag check
    ''' in butnext_Click.
    ''' </summary>
    Private Sub mnulearnmode_Click(sender As Object, e As EventArgs) Handles mnulearnmode.Click
        rdolearnmode.Checked = True
        Dim cmd As New OleDbCommand("SELECT ExamName,NofQues,MaxTime,BeginScore,IntScore,ExpScore,ExamNum FROM AdminConfig ", con)

        Dim rdrexamdet As OleDbDataReader

        rdrexamdet = cmd.ExecuteReader()
        If rdrexamdet.HasRows = True Then
            rdrexamdet.Read()
            gstrExamName = rdrexamdet.Item(0)
            gstrExamName = "Sim-Ex™ Practice Exams for " & gstrExamName
            gintExTotQues = rdrexamdet.Item(1)
            gintDerMaxScore = gintExTotQues
            gintExamTime = rdrexamdet.Item(2)
            gstrexamcode = rdrexamdet.Item(6)
        End If
        rdrexamdet.Close()
        If rdolearnmode.Checked = True Then

            Dim learnmodescreen As New frmsettings
            learnmodescreen.Show()
            Me.Dispose(False)
        End If
    End Sub

    Private Sub frmmode_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a close started by the user saves the count and exits. Application.Exit closes
        ' forms with a different reason, so this block is not entered again.
        If e.CloseReason = CloseReason.UserClosing Then

            Me.Cursor = Cursors.WaitCursor
            procto_saveusercount()
            Me.Cursor = Cursors.Default
            Application.Exit()
            e.Cancel = e.Cancel
        End If
    End Sub

    Private Sub butinfo_Click(sender As Object, e As EventArgs)
        Dim frminf As New frminfo
        frminf.Show()
    End Sub

    Private Sub butexit_Click(sender As Object, e As EventArgs) Handles butexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Empties the fixed user data folder, then copies the whole application data folder into it,
    ''' overwriting files with the same name.
    ''' </summary>
    Private Sub procto_saveuserdata()
        'Clears the user data folder
        procto_deletefiles()

        ''Gets the application data directory
        Dim strapppath As String
        strapppath = application_path()

        Dim strdestpath As String
        strdestpath = "d:\userdata"

        ''Copies the application data into the user data folder
        CopyDirectory(strapppath, strdestpath)
    End Sub
    Private Function userinfo_path()
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\MiveMexs.com\ITESetup\SY0-201(Security+)\userinfo"
    End Function
    Private Function application_path()
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\MiveMexs.com\ITESetup\SY0-201(Security+)\Security+"
    End Function
    ''' <summary>
    ''' Copies files first and then each subfolder recursively. Only the immediate parent of the
    ''' destination must exist, because missing destination folders are created at each level. With
    ''' Overwrite False, existing files are left as they are. A missing source throws
    ''' DirectoryNotFoundException.
    ''' </summary>
    Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, Optional ByVal Overwrite As Boolean = True)

        Dim SourceDir As New IO.DirectoryInfo(SourcePath),
            DestDir As New IO.DirectoryInfo(DestPath)

        If SourceDir.Exists Then

            If Not DestDir.Parent.Exists Then
                Throw New System.IO.DirectoryNotFoundException _
                    ("Destination directory does not exist: " & DestDir.Parent.FullName)
            End If

            If Not DestDir.Exists Then DestDir.Create()

            'Copies the Files.
            For Each fi As System.IO.FileInfo In SourceDir.GetFiles
                If Overwrite Then
                    'Overwrite the File.
                    fi.CopyTo(System.IO.Path.Combine(DestDir.FullName, fi.Name), True)

                Else
                    'Do not overwrite the file.
                    If Not System.IO.File.Exists(System.IO.Path.Combine(DestDir.FullName, fi.Name)) Then
                        'Create the File.
                        fi.CopyTo(System.IO.Path.Combine(DestDir.FullName, fi.Name), False)
                    End If
                End If
            Next

            'Copies the Subdirectories.
            For Each sdi As System.IO.DirectoryInfo In SourceDir.GetDirectories
                CopyDirectory(sdi.FullName, System.IO.Path.Combine(DestDir.FullName, sdi.Name), Overwrite)
            Next

        Else
            Throw New System.IO.DirectoryNotFoundException _
                ("Source directory does not exist: " & SourceDir.FullName)
        End If
    End Sub
    ''' <summary>
    ''' Deletes the files and subfolders but keeps the folder itself. Any failure shows the same
    ''' message and stops the clean-up partway through.
    ''' </summary>
    Private Sub procto_deletefiles()

        Dim dinfo As New IO.DirectoryInfo("d:\userdata")
        Try

            If dinfo.Exists <> False Then

                For Each fi As System.IO.FileInfo In dinfo.GetFiles
                    fi.Delete()
                Next

                For Each Di As System.IO.DirectoryInfo In dinfo.GetDirectories
                    Di.Delete(True)
                Next

            End If
        Catch ex As Exception

            MsgBox("File or directory doesnt exist")

        End Try
    End Sub
    Private Sub mnuext_Click(sender As Object, e As EventArgs) Handles mnuext.Click
        procto_saveusercount()
        Application.Exit()
    End Sub

    Private Sub mnulogout_Click(sender As Object, e As EventArgs) Handles mnulogout.Click
        ' The login screen matches the session type: multi-user login when gblnmuser is set,
        ' single-user otherwise.
        Dim usersgf As Form = If(gblnmuser, CType(New frmmultiuserlogin, Form), New frmsingleuser)
        usersgf.Show()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Splits the question bank evenly across intnoofexams exams and writes the per-exam count and
    ''' the exam count to every AdminConfig row, since the update has no WHERE clause. intnoofexams
    ''' must be nonzero.
    ''' </summary>
    Private Sub validate_noofquesperexam(ByVal intnoofexams As Integer)
        Dim rdr As OleDbDataReader
        Dim intNofQues As Short
        Dim cmd As New OleDbCommand("select count(*) from questions", con)
        rdr = cmd.ExecuteReader
        rdr.Read()
        Dim intQtotal As Short
        intQtotal = rdr.Item(0)


        ' "/" is floating division, and assigning to Short rounds to nearest with ties to even.
        ' For 110 questions and 4 exams, 27.5 rounds to 28; 28 * 4 = 112 exceeds 110, so the check
        ' below lowers it to 27.
        intNofQues = intQtotal / intnoofexams
        Dim shtintnexm As Short
        shtintnexm = intnoofexams
        If (intNofQues * shtintnexm) > intQtotal Then
            intNofQues = intNofQues - 1
        End If
        rdr.Close()
        Dim cmd1 As New OleDbCommand("update AdminConfig set NofQues=" & intNofQues & ", Exams=" & shtintnexm, con)
        cmd1.ExecuteNonQuery()
    End Sub
    Private Sub mnuconte_Click(sender As Object, e As EventArgs) Handles mnuconte.Click
        Dim helpstr As String
        ' The help file is expected beside the running executable. Contents and disclaimer both
        ' open it, at the table of contents and at a named topic.
        helpstr = My.Application.Info.DirectoryPath & "\Examsim.chm"
        System.Windows.Forms.Help.ShowHelp(Me.ParentForm, helpstr, Windows.Forms.HelpNavigator.TableOfContents)

    End Sub

    Private Sub mnudiscl_Click(sender As Object, e As EventArgs) Handles mnudiscl.Click
        Dim helpstr As String
        helpstr = My.Application.Info.DirectoryPath & "\Examsim.chm"
        System.Windows.Forms.Help.ShowHelp(Me.ParentForm, helpstr, Windows.Forms.HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    Private Sub mnureg_Click(sender As Object, e As EventArgs) Handles mnureg.Click

        Dim hreg As New frmhelpregister
        hreg.ShowDialog()
    End Sub

    Private Sub mnuabt_Click(sender As Object, e As EventArgs) Handles mnuabt.Click
        Dim abt As New frmabout
        abt.ShowDialog()
    End Sub

    Private Sub datagrdcustomize_KeyPress(sender As Object, e As KeyPressEventArgs) Handles datagrdcustomize.KeyPress

        ' In columns 3 and 4, only digits and backspace (character 8) get through; other keys are
        ' swallowed.
        If (datagrdcustomize.CurrentCell.ColumnIndex = 3 Or datagrdcustomize.CurrentCell.ColumnIndex = 4) AndAlso Not _
          (IsNumeric(e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub datagrdcustomize_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles datagrdcustomize.EditingControlShowing

        ' The grid can reuse its editing control between edits, so the handler is removed before
        ' it is added to keep a single attachment.
        RemoveHandler e.Control.KeyPress, AddressOf datagrdcustomize_KeyPress
        AddHandler e.Control.KeyPress, AddressOf datagrdcustomize_KeyPress
    End Sub
    Private Sub fetch_categorydet()
        'On load fetches category and question details
        Dim catdr As OleDbDataReader
        Dim quesdr As OleDbDataReader
        Dim introwno As Integer = 0
        Dim intcatid As Integer = 0
        datagrdcustomize.Rows.Clear()
        ' Cust_Ques is emptied first because procto_insertquesto_custtable only appends.
        Dim delcust As New OleDbCommand("delete * from Cust_Ques", con)
        delcust.ExecuteNonQuery()

        Dim cmd As New OleDbCommand("select Index,CatName from Categories order by [Index]", con)
        catdr = cmd.ExecuteReader

        While catdr.Read

            intcatid = catdr.Item(0)
            Dim quescmd As New OleDbCommand("select count(Qid) from Questions where CatInd=" & intcatid, con)
            quesdr = quescmd.ExecuteReader
            quesdr.Read()

            ' Only categories with questions get a grid row, so grid row numbers and category ids
            ' differ. The id travels in the Tag of cell 0.
            If CInt(quesdr.Item(0)) <> 0 Then

                datagrdcustomize.Rows.Add()
                datagrdcustomize.Rows(introwno).Cells(0).Value = introwno + 1
                datagrdcustomize.Rows(introwno).Cells(0).Tag = intcatid
                datagrdcustomize.Rows(introwno).Cells(1).Value = catdr.Item(1)
                datagrdcustomize.Rows(introwno).Cells(2).Value = quesdr.Item(0)
                ' Defaults are start at question 1 and ask for 0, so a row contributes nothing
                ' until a count is typed or the checkbox is set.
                datagrdcustomize.Rows(introwno).Cells(4).Value = 1
                datagrdcustomize.Rows(introwno).Cells(3).Value = 0
                introwno = introwno + 1
            End If
            quesdr.Close()

            ' Cust_Ques is filled for every category, including ones that got no grid row.
            procto_insertquesto_custtable(intcatid)

        End While
        catdr.Close()
    End Sub
    'Handles  Key press event for the text box. Disable user key press if user
    ' enters anything other than number. This has been attached to the textbox's Key 
    ' press event
    Private Sub txtexamduration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtexamduration.KeyPress

        If Char.IsDigit(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            'Then cancel the key press
            e.Handled = True
            'Optional : Display an error message
            MsgBox("Please enter valid number")
        End If
    End Sub
    Private Sub datagrdcustomize_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles datagrdcustomize.CellContentClick
        'If the user selects the check box then all the available (Question) textbox columns
        'after the set cells should be disabled

        If e.RowIndex >= 0 AndAlso datagrdcustomize.Columns(e.ColumnIndex).Name = "checkboxColumn" Then
            ' EditedFormattedValue gives the state just clicked, before the cell value is
            ' committed. When checked, the count and start cells become read-only because the
            ' whole category is taken.
            If CBool(datagrdcustomize.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue) Then
                datagrdcustomize.Rows(e.RowIndex).Cells(3).ReadOnly = True
                datagrdcustomize.Rows(e.RowIndex).Cells(4).ReadOnly = True
            Else
                datagrdcustomize.Rows(e.RowIndex).Cells(3).ReadOnly = False
                datagrdcustomize.Rows(e.RowIndex).Cells(4).ReadOnly = False
            End If
        End If
    End Sub

End Class
