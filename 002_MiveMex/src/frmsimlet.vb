' Shows one simulation question split into numbered sub-questions, builds a radio-button or
' checkbox list for the current sub-question from Simlet_SubQus and Simlet_Ans, and writes the
' candidate's selections and a per-sub-question score back through the shared connection con. Load
' reads the question header, creates the number buttons and displays sub-question 1. Clicking a
' number button saves and scores the current sub-question, removes its controls and builds the
' chosen one. simsubqid and simsubqtyp identify the displayed sub-question and pick which control
' array (rdotestsim or chktestsim) every routine works on, so they may change only after the old
' controls are saved and removed. Global flags for exam mode, review mode and reopened results
' hide buttons, disable answers and colour stored answers against the correct ones.
Option Explicit On
Imports System.Data.OleDb
Public Class frmsimlet
    ''' <summary>
    ''' Question name read from the QName column; populatesimletinstr appends it below the fixed
    ''' instruction text.
    ''' </summary>
    Dim simqname As String
    ''' <summary>
    ''' Sub-question currently on screen; together with gintqid it filters every query and update on
    ''' Simlet_Ans and Simlet_SubQus, so saving, scoring and resetting all act on whatever
    ''' sub-question this holds at the time of the call.
    ''' </summary>
    Dim simsubqid As Integer
    ''' <summary>
    ''' "S" makes the routines build and read RadioButtons in rdotestsim, "M" CheckBoxes in
    ''' chktestsim; with any other value no option controls are built and every branch on this field
    ''' does nothing.
    ''' </summary>
    Dim simsubqtyp As String
    Dim simsubqname As String
    ''' <summary>
    ''' Also the number of number buttons made visible; it stays at its previous value, initially 0,
    ''' when no Simlet_Mqus row matches gintqid.
    ''' </summary>
    Dim noofsimqus As Integer  'To store no of simulation questions
    Dim expconf As String

    'To store top coordinates for simlet controls
    Dim inttestsimlbltops() As Int16
    ''' <summary>
    ''' Index 0 keeps the sub-question label's unscrolled top; populatesimletsubquesansoption
    ''' appends one entry per option control it creates.
    ''' </summary>
    Dim inttestsimsubqustops() As Int16

    'These constants are use to detect window changes early
    Private Const SC_RESTORE As Integer = 0 'The Window is being restored to it's normal size
    Private Const WM_SIZE As Integer = &H5 'The Window's size has been changed
    Private Const SIZE_MINIMIZED As Integer = &H1 'The Window has been Minimized
    Private Const SIZE_MAXIMIZED As Integer = &H2

    ''' <summary>
    ''' A WM_SIZE message's WParam tells whether the window was maximized, minimized or restored;
    ''' only maximize and restore trigger a relayout, because a minimized window has nothing to lay
    ''' out.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        'Processing of windows messages
        Select Case m.Msg
            Case WM_SIZE
                Select Case m.WParam.ToInt64
                    Case SIZE_MAXIMIZED '2
                        setformcontrolsfor_windowstatechange()
                    Case SIZE_MINIMIZED
                    Case SC_RESTORE
                        setformcontrolsfor_windowstatechange()
                End Select
        End Select
        ' The base call comes after the check so the form still performs its normal sizing for
        ' every message.
        MyBase.WndProc(m)
    End Sub
    ''' <summary>
    ''' Scrolls both panels back to the top and re-derives the labels' wrap width from the panels'
    ''' new widths. A MaximumSize with height 0 sets no height limit, so an AutoSize label wraps at
    ''' the given width and grows downwards; the 50 and 30 pixel margins keep the text clear of each
    ''' panel's edge.
    ''' </summary>
    Private Sub setformcontrolsfor_windowstatechange()
        panelsimletinstr.VerticalScroll.Value = 0
        panelansoption.VerticalScroll.Value = 0
        lbltestsimsubques.MaximumSize = New Size(panelansoption.Width - 50, 0)
        lblsimletques.MaximumSize = New Size(panelsimletinstr.Width - 30, 0)
    End Sub

    Private Sub getconn()
    End Sub

    ''' <summary>
    ''' The mode checks run after populatesimlettypeques because they disable option controls that
    ''' only exist once the first sub-question has been built.
    ''' </summary>
    Private Sub frmsimlet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getconn()
        ReDim inttestsimlbltops(0)
        ReDim inttestsimsubqustops(0)

        'To display simlet question 
        Call populatesimlettypeques()
        lblsimqid.Text = gintqid

        ' Reopened results: answers are locked and the timer, show-answer and reset buttons are
        ' hidden, while the explanation button stays available.
        If gblnResOpen = True Then
            disabletest_simletctls()
            lbltime.Visible = False
            butshowans.Visible = False
            butreset.Visible = False
            butexpln.Text = "Explanation"
        End If

        ' Exam mode only hides buttons; answer controls stay enabled so the candidate can still
        ' answer.
        If gblnExamMode = True Then
            'When used in Exammode 
            butshowans.Visible = False
            butexpln.Visible = False
        End If

        ' Review mode hides the same controls as reopened results but leaves the explanation
        ' button's caption unchanged.
        If gblnrevbutclk = True Then
            'When used in review mode, do not let user change the Ans
            butshowans.Visible = False
            disabletest_simletctls()
            lbltime.Visible = False
            butreset.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Reads the question header, then shows the instructions, creates the number buttons and loads
    ''' sub-question 1. Opening the reader and closing it before the next query matters because
    ''' later routines run their own commands on the same connection.
    ''' </summary>
    Private Sub populatesimlettypeques()
        Dim cmdsimlqus As OleDbCommand
        Dim drsimlqus As OleDbDataReader

        'To read in simlet type que name from Simlet_MQus
        panelqid.Visible = True
        panelqid.BringToFront()
        cmdsimlqus = New OleDbCommand("select * from Simlet_Mqus where Qid=" & gintqid, con)
        drsimlqus = cmdsimlqus.ExecuteReader

        ' With no matching row, simqname, expconf and noofsimqus keep their earlier values.
        If drsimlqus.HasRows Then
            drsimlqus.Read()

            'Get qname
            simqname = drsimlqus.Item("QName")
            expconf = drsimlqus.Item("Exp_Conf")
            noofsimqus = drsimlqus.Item("noofqus")
        End If

        drsimlqus.Close()

        'display Instruction Panel
        panelsimletinstr.Visible = True
        populatesimletinstr()

        panelansoption.Visible = True
        'Create and display buttons for question number
        createbuttonfortestsimques()
        ' Starts at sub-question 1 because the number buttons are captioned 1 to noofsimqus and
        ' the click handler reads a caption back as the SubQid, so sub-question IDs are taken to
        ' run from 1 upward.
        populatesimletsubques(1)

        'Display the simletques
        For i As Integer = 0 To noofsimqus - 1
            buttestsimques(i).Visible = True
            'display button text as sub Qid
            buttestsimques(i).Text = i + 1
            buttestsimques(i).Enabled = True
        Next

        ' Button 0 is captioned 1, which matches the sub-question just loaded.
        buttestsimques(0).BackColor = Color.PaleGreen  'Make colour as PaleGreen signifying its current question
    End Sub

    ''' <summary>
    ''' Builds the instruction text from a fixed paragraph, a blank line and the question name,
    ''' wraps it to the panel width and records the label's starting top as the origin for vertical
    ''' scrolling.
    ''' </summary>
    Private Sub populatesimletinstr()
        Dim intheight As Integer
        Dim intwidth As Integer

        lblsimletques.Text = "This task involves router simulations. The functionality of the this simulation may not match the functionality of the actual routers, but you will be able to complete all the tasks with available commands.All necessary commands are available from previleged mode.Issue necessory show commands to see configurationof the particular question." & vbNewLine & vbNewLine & simqname
        lblsimletques.MaximumSize = New Size(panelsimletinstr.Width - 30, 0)
        ' Recorded before any scrolling so vscrsimletinstr_Scroll_1 can position the label from a
        ' fixed origin instead of from its moving current top.
        inttestsimlbltops(0) = lblsimletques.Top
        intheight = lblsimletques.Top + lblsimletques.Height
        intheight = panelsimletinstr.Height
        intwidth = lblsimletques.Width
        intwidth = panelsimletinstr.Width
    End Sub

    ''' <summary>
    ''' Creates five hidden, disabled number buttons in one row on the answer panel;
    ''' populatesimlettypeques then shows and enables the first noofsimqus of them.
    ''' </summary>
    Private Sub createbuttonfortestsimques()
        Dim leftind As Integer
        Dim i As Integer
        ReDim buttestsimques(5)
        leftind = 205
        For i = 0 To 4
            buttestsimques(i) = New Button()
            buttestsimques(i).Name = "buttestsimques" & CStr(i + 1)
            buttestsimques(i).Visible = False
            buttestsimques(i).Enabled = False
            buttestsimques(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            buttestsimques(i).Size = New Size(40, 27)
            buttestsimques(i).BackColor = Color.FromKnownColor(KnownColor.Control)
            buttestsimques(i).AutoSize = True

            panelansoption.Controls.Add(buttestsimques(i))
            ' MouseDown fires on the press of any mouse button, before a Click would.
            AddHandler buttestsimques(i).MouseDown, AddressOf butestsimques_click
            ' Each button sits 46 pixels right of the previous one (its 40 pixel width plus a 6
            ' pixel gap), so the lefts are 205, 251, 297, 343 and 389.
            buttestsimques(i).Location = New Point(leftind, 16)
            leftind = leftind + 46
        Next
    End Sub
    ''' <summary>
    ''' Switching sub-questions follows a fixed order: save and score the old one, remove its
    ''' controls, set the new simsubqid, recolour the number buttons and build the new controls.
    ''' Saving and clearing must come first because both read simsubqid and simsubqtyp, which
    ''' populatesimletsubques overwrites.
    ''' </summary>
    Private Sub butestsimques_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim Button As Button

        ' A white show-answer button means correct answers are being displayed; leaving the
        ' sub-question turns that state off so the next sub-question starts with the toggle off.
        If butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        Button = sender

        ' Answers are saved only during a normal attempt; in review or reopened results the stored
        ' answers stay untouched.
        If gblnrevbutclk = False And gblnResOpen = False Then
            'Save the Simlet_Question ans using click event of Simlet sub ques button
            Call save_Simlettypequesans()
        End If


        'clear the instruction and ans options
        Call cleartestsimansoption_controls()

        ' The caption converts to the sub-question number, so pressing the button captioned "3"
        ' sets simsubqid to 3 and loads SubQid 3.
        simsubqid = Button.Text

        'Highlight the button 
        For i = 0 To noofsimqus - 1
            If simsubqid = buttestsimques(i).Text Then
                buttestsimques(i).BackColor = Color.PaleGreen
            Else
                buttestsimques(i).BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
        Next

        Call populatesimletsubques(simsubqid)

        If gblnResOpen = True Or gblnrevbutclk = True Then
            disabletest_simletctls()
        End If

        If gblnResOpen = True Then
            disabletest_simletctls()
        End If
    End Sub

    ''' <summary>
    ''' Takes the sub-question label and option controls off the answer panel, choosing the array by
    ''' the current simsubqtyp, which therefore must still describe the controls being removed. The
    ''' number buttons stay on the panel.
    ''' </summary>
    Private Sub cleartestsimansoption_controls()
        Dim i As Integer
        Dim intrades As Integer

        panelansoption.Controls.Remove(lbltestsimsubques)

        If simsubqtyp = "S" Then
            intrades = UBound(rdotestsim)
            For i = 0 To intrades
                panelansoption.Controls.Remove(rdotestsim(i))
            Next
        ElseIf simsubqtyp = "M" Then
            intrades = UBound(chktestsim)
            For i = 0 To intrades
                panelansoption.Controls.Remove(chktestsim(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Locks the current sub-question's label and options as well as the instruction labels and the
    ''' question-ID panel; number buttons stay enabled so other sub-questions can still be viewed.
    ''' </summary>
    Private Sub disabletest_simletctls()
        Dim i As Integer
        Dim intrades As Integer

        lbltestsimsubques.Enabled = False

        If simsubqtyp = "S" Then
            intrades = UBound(rdotestsim)
            For i = 0 To intrades
                rdotestsim(i).Enabled = False
            Next
        ElseIf simsubqtyp = "M" Then
            intrades = UBound(chktestsim)
            For i = 0 To intrades
                chktestsim(i).Enabled = False
            Next
        End If

        lblsimlet.Enabled = False
        lblsimletques.Enabled = False
        panelqid.Enabled = False
    End Sub

    ''' <summary>
    ''' Each checked option is stored with AnsSel equal to its own AnsId, so a nonzero AnsSel marks
    ''' a selection. The sub-question's options are cleared before the checked ones are written.
    ''' </summary>
    Private Sub save_Simlettypequesans()
        Dim i As Integer
        Dim ansid As Integer

        ' The sub-question's stored selection is cleared first, so an option changed or unticked
        ' since it was stored does not stay selected.
        Dim cmdclr As New OleDbCommand("update Simlet_Ans set AnsSel=0 where Qid=? and SubQid=?", con)
        ' OLE DB parameters bind by position to the ? markers, so these two AddWithValue calls
        ' must stay in Qid, SubQid order; the names are not matched.
        cmdclr.Parameters.AddWithValue("@Qid", gintqid)
        cmdclr.Parameters.AddWithValue("@SubQid", simsubqid)
        cmdclr.ExecuteNonQuery()

        If simsubqtyp = "S" Then
            For i = 0 To UBound(rdotestsim)
                If rdotestsim(i).Checked = True Then
                    ' The Tag holds the option's AnsId set when the control was built; Val returns
                    ' 0 for text that does not start with a number.
                    ansid = Val(rdotestsim(i).Tag)
                    'for each ans
                    Dim cmdupdateans As OleDbCommand
                    Dim updatecount As Integer
                    ' For example, ticking AnsId 4 of sub-question 2 stores AnsSel 4 on that row,
                    ' while every other row of the sub-question keeps the 0 written above.
                    cmdupdateans = New OleDbCommand("update Simlet_Ans set AnsSel =" & ansid & " where Qid=" & gintqid & " and SubQid = " & simsubqid & " and AnsId=" & ansid, con)
                    updatecount = cmdupdateans.ExecuteNonQuery
                End If
            Next

        ElseIf simsubqtyp = "M" Then
            For i = 0 To UBound(chktestsim)
                If chktestsim(i).CheckState = CheckState.Checked Then
                    ansid = Val(chktestsim(i).Tag)
                    'for each ans
                    Dim cmdupdateans As OleDbCommand
                    Dim updatecount As Integer
                    cmdupdateans = New OleDbCommand("update Simlet_Ans set AnsSel =" & ansid & " where Qid=" & gintqid & " and SubQid = " & simsubqid & " and AnsId=" & ansid, con)
                    updatecount = cmdupdateans.ExecuteNonQuery
                End If
            Next
        End If

        ' The score is recomputed from the AnsSel values just written, so it always reflects the
        ' last save.
        Call calculate_simletscore()
    End Sub

    ''' <summary>
    ''' Sets the Attempted flag of the current question's QuestIds row; the affected-row count is
    ''' kept but not examined.
    ''' </summary>
    Private Sub update_attemptedflag()
        Dim cmdupfat As OleDbCommand
        Dim reccount As Integer

        cmdupfat = New OleDbCommand("update QuestIds set Attempted = Yes where Qid=" & gintqid, con)
        reccount = cmdupfat.ExecuteNonQuery
    End Sub

    ''' <summary>
    ''' Scores the current sub-question as 1 or 0 from the stored AnsSel values and writes it to
    ''' Simlet_SubQus. A correct option counts as chosen when its AnsSel is nonzero, which relies on
    ''' save_Simlettypequesans writing AnsSel equal to AnsId.
    ''' </summary>
    Private Sub calculate_simletscore()
        Dim intscore As Integer
        Dim cmdactansid As OleDbCommand
        Dim cmdcandansid As OleDbCommand
        Dim cmdcount As OleDbCommand
        Dim dractansid As OleDbDataReader
        Dim drcandansid As OleDbDataReader

        If simsubqtyp = "S" Then
            'Compare the correct sub ques ansid with candidate ansid 
            cmdactansid = New OleDbCommand("select AnsId,AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and CorrectAns =Yes", con)
            dractansid = cmdactansid.ExecuteReader
            ' Only the first correct row is read. If the correct option is AnsId 3 and the
            ' candidate chose it, AnsSel is 3 and the score is 1; if they chose option 2, row 3
            ' still has AnsSel 0 and the score is 0.
            If dractansid.HasRows Then
                dractansid.Read()
                Dim val1 As Integer, val2 As Integer
                val1 = dractansid.Item(0)
                val2 = dractansid.Item(1)
                If val1 = val2 Then
                    intscore = 1
                Else
                    intscore = 0
                End If
            End If

            '------------Update the score----------------------

            Dim cmdscore As OleDbCommand
            Dim drscore As Integer
            ' The update runs even when no correct row exists, in which case intscore keeps its
            ' default of 0.
            cmdscore = New OleDbCommand("update Simlet_SubQus set score=" & intscore & " where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
            drscore = cmdscore.ExecuteNonQuery()
            '----------------------------------------------------------
            dractansid.Close()
        ElseIf simsubqtyp = "M" Then
            'Compare the correct sub ques ansid with candidate ansid 
            cmdactansid = New OleDbCommand("select AnsId,AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and CorrectAns =Yes", con)
            dractansid = cmdactansid.ExecuteReader
            ' Starts at full marks and drops to 0 on the first correct option left unticked. Extra
            ' ticked options that are not correct do not lower the score, and with no correct rows
            ' the loop never runs and the score stays 1.
            intscore = 1
            'Loop thru all correct ans and obtain the respective cand ans
            Do While dractansid.Read()
                'Get cand ans for each correct ans
                cmdcount = New OleDbCommand("select count(*) from Simlet_Ans where Qid=" & gintqid & "and SubQid=" & simsubqid & " and AnsId= " & dractansid.Item(0) & " and AnsSel<>0", con)
                drcandansid = cmdcount.ExecuteReader
                drcandansid.Read()
                ' For example, with correct options 2 and 5 and only option 2 ticked, the count
                ' for option 5 is 0, so the score becomes 0.
                If drcandansid.Item(0) = 0 Then
                    intscore = 0
                    Exit Do
                End If

                drcandansid.Close()
            Loop

            '------------Update the score----------------------

            Dim cmdscore As OleDbCommand
            Dim drscore As Integer
            cmdscore = New OleDbCommand("update Simlet_SubQus set score=" & intscore & " where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
            drscore = cmdscore.ExecuteNonQuery()
            '----------------------------------------------------------

            dractansid.Close()

        End If
    End Sub
    ''' <summary>
    ''' Loads one sub-question: it records sqid as the current sub-question, reads its name and
    ''' type, creates a fresh wrapping label on the answer panel, and then builds the option
    ''' controls below that label.
    ''' </summary>
    Private Sub populatesimletsubques(ByVal sqid As Integer)
        simsubqid = sqid

        Dim cmdsubq As OleDbCommand
        Dim drsubq As OleDbDataReader
        cmdsubq = New OleDbCommand("select * from Simlet_SubQus where Qid=" & gintqid & " and SubQid=" & sqid, con)
        drsubq = cmdsubq.ExecuteReader

        ' With no matching row, the previous sub-question's name and type are kept.
        If drsubq.HasRows Then
            drsubq.Read()
            'get the testsimletsubques name and type
            simsubqname = drsubq.Item("SubQname")
            simsubqtyp = drsubq.Item("SQtype")
        End If

        drsubq.Close()

        'Create Lbl ctrl for simlet sub question
        lbltestsimsubques = New wraplabel()
        ' The label is created anew on each call; cleartestsimansoption_controls removes the
        ' previous one from the panel before this runs.
        lbltestsimsubques.AutoSize = True
        lbltestsimsubques.Size = New Size(39, 13)
        ' Positioned 25 pixels below the question-number label, so the option list and the scroll
        ' handlers all take their positions from lblselquesnum.
        lbltestsimsubques.Top = lblselquesnum.Top + lblselquesnum.Height + 25
        lbltestsimsubques.Left = lblselquesnum.Left
        lbltestsimsubques.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        lbltestsimsubques.Text = simsubqname
        'Added MaximumSize Property to handle text wrapping
        lbltestsimsubques.MaximumSize = New Size(panelansoption.Width - 50, 0)
        ' Stored as the unscrolled origin that vscransoption_Scroll subtracts the scroll value
        ' from.
        inttestsimsubqustops(0) = lbltestsimsubques.Top
        panelansoption.Controls.Add(lbltestsimsubques)

        'Test simlet.populate ans for subquestion of type M or S
        Call populatesimletsubquesansoption()
    End Sub

    ''' <summary>
    ''' Builds one control per Simlet_Ans row in AnsId order, stacks them under the sub-question
    ''' label, ticks those whose stored AnsSel is nonzero and, in review or reopened results,
    ''' colours the ticked ones against the correct answer. The arrays keep the same order as the
    ''' rows, which the save, reset and show routines rely on when they walk them by index.
    ''' </summary>
    Private Sub populatesimletsubquesansoption()
        Dim cmdsubqans As OleDbCommand
        Dim drsubqans As OleDbDataReader
        Dim rType, sUserAnswer, sAnswer As String

        'to populate the options
        cmdsubqans = New OleDbCommand("select * from Simlet_Ans where Qid=" & gintqid & " and SubQid = " & simsubqid & " order by AnsId ", con)
        drsubqans = cmdsubqans.ExecuteReader

        ' Both arrays are reset to a single empty slot, so the array of the unused type never
        ' still holds the previous sub-question's controls.
        ReDim rdotestsim(0)
        ReDim chktestsim(0)

        Dim cntr, intsubqans As Integer
        cntr = 0
        Do While drsubqans.Read()

            'display the options for simlets

            If simsubqtyp = "S" Then
                ReDim Preserve rdotestsim(cntr)

                rdotestsim(cntr) = New RadioButton()
                rdotestsim(cntr).AutoSize = True
                rdotestsim(cntr).BackColor = Color.Snow
                rdotestsim(cntr).Size = New Size(100, 20)
                rdotestsim(cntr).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

                rdotestsim(cntr).Left = lbltestsimsubques.Left
                ' Column 1 supplies the caption and column 0 the AnsId, which later queries and
                ' the save routine read back from the Tag.
                rdotestsim(cntr).Text = drsubqans.Item(1)
                rdotestsim(cntr).Tag = drsubqans.Item(0)
                panelansoption.Controls.Add(rdotestsim(cntr))
                ' Each option sits directly under the one before: if the label ends at 120 and
                ' options are 24 pixels high, the tops are 120, 144, 168.
                If cntr = 0 Then
                    rdotestsim(cntr).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    rdotestsim(cntr).Top = rdotestsim(cntr - 1).Top + rdotestsim(cntr - 1).Height

                End If
                ReDim Preserve inttestsimsubqustops(UBound(inttestsimsubqustops) + 1)
                inttestsimsubqustops(UBound(inttestsimsubqustops)) = rdotestsim(cntr).Top

                'If the ans for question is selected
                Dim cmdansel As OleDbCommand
                Dim dransel As OleDbDataReader
                ' A nonzero AnsSel marks a stored selection, so this query returns a row only when
                ' this option was chosen.
                cmdansel = New OleDbCommand("select AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and AnsId=" & drsubqans.Item(0) & " and AnsSel<>0", con)
                dransel = cmdansel.ExecuteReader

                If dransel.HasRows = True Then
                    'select the ans
                    dransel.Read()
                    rdotestsim(cntr).Checked = True

                    'Show corrct ans when test is reopened and used in reviewmode
                    If gblnrevbutclk = True Or gblnResOpen = True Then
                        Dim cmdcorans As OleDbCommand
                        Dim drcorans As OleDbDataReader

                        cmdcorans = New OleDbCommand("select Ansid from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and CorrectAns=yes order by Ansid", con)
                        drcorans = cmdcorans.ExecuteReader
                        drcorans.Read()

                        ' The stored AnsSel is compared with the lowest correct AnsId; equal gives
                        ' pale green, otherwise the red-tinted colour from FromArgb(255, 106,
                        ' 106).
                        If dransel.Item(0) <> drcorans.Item(0) Then
                            rdotestsim(cntr).BackColor = Color.FromArgb(255, 106, 106)
                        Else
                            rdotestsim(cntr).BackColor = Color.PaleGreen
                        End If

                        drcorans.Close()
                    End If
                End If

                dransel.Close()

            ElseIf simsubqtyp = "M" Then
                ReDim Preserve chktestsim(cntr)

                chktestsim(cntr) = New CheckBox()
                chktestsim(cntr).AutoSize = True
                chktestsim(cntr).BackColor = Color.Snow
                chktestsim(cntr).Size = New Size(87, 20)
                chktestsim(cntr).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                chktestsim(cntr).Left = lbltestsimsubques.Left
                chktestsim(cntr).Text = drsubqans.Item(1)

                chktestsim(cntr).Tag = drsubqans.Item(0)
                panelansoption.Controls.Add(chktestsim(cntr))
                If cntr = 0 Then
                    chktestsim(cntr).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    chktestsim(cntr).Top = chktestsim(cntr - 1).Top + chktestsim(cntr - 1).Height
                End If

                ReDim Preserve inttestsimsubqustops(UBound(inttestsimsubqustops) + 1)
                inttestsimsubqustops(UBound(inttestsimsubqustops)) = chktestsim(cntr).Top

                Dim cmdansel As OleDbCommand
                Dim dransel As OleDbDataReader
                cmdansel = New OleDbCommand("select AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and AnsId=" & drsubqans.Item(0) & " and AnsSel<>0", con)
                dransel = cmdansel.ExecuteReader

                If dransel.HasRows = True Then
                    'select the ans
                    dransel.Read()
                    chktestsim(cntr).CheckState = CheckState.Checked
                    'Show correct ans when reviewed in reviewmode
                    If gblnrevbutclk = True Then
                        Dim cmdcorans As OleDbCommand
                        Dim drcorans As OleDbDataReader

                        ' The colouring here runs in review mode only, and each ticked option is
                        ' compared with the lowest correct AnsId that the ordered query returns
                        ' first.
                        cmdcorans = New OleDbCommand("select Ansid from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and CorrectAns=yes order by Ansid", con)
                        drcorans = cmdcorans.ExecuteReader
                        drcorans.Read()

                        If dransel.Item(0) <> drcorans.Item(0) Then
                            chktestsim(cntr).BackColor = Color.FromArgb(255, 106, 106)
                        Else
                            chktestsim(cntr).BackColor = Color.PaleGreen
                        End If

                        drcorans.Close()
                    End If
                End If

                dransel.Close()

            End If
            Dim bottom As Integer
            cntr = cntr + 1
        Loop

        drsubqans.Close()

        If simsubqtyp = "S" Then
            intsubqans = rdotestsim(cntr - 1).Top + rdotestsim(cntr - 1).Height
            If intsubqans > panelansoption.Height Then
            End If
        ElseIf simsubqtyp = "M" Then
            intsubqans = chktestsim(cntr - 1).Top + chktestsim(cntr - 1).Height
            If intsubqans > panelansoption.Height Then
            End If
        End If

        ' Runs last because show_simlettypequesans indexes the option arrays that the loop has
        ' just filled.
        If gblnrevbutclk = True Or gblnResOpen = True Then
            Call show_simlettypequesans()
        End If
    End Sub

    ''' <summary>
    ''' Moves the sub-question label up by the scroll value from its stored top, then rebuilds the
    ''' positions of everything else from it. For example, a stored top of 80 and a scroll value of
    ''' 30 give a label top of 50, with the number label and buttons 25 pixels plus their height
    ''' above it.
    ''' </summary>
    Private Sub vscransoption_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        'Purpose : To scroll the options vertically
        Dim rowent As Integer
        Dim i As Integer

        lbltestsimsubques.SetBounds(lbltestsimsubques.Left, inttestsimsubqustops(0) - e.NewValue, 0, 0, BoundsSpecified.Location)
        lblselquesnum.Top = lbltestsimsubques.Top - lblselquesnum.Height - 25

        ' UBound of the number-button array is 5, so the loop covers indexes 0 to 4, the five
        ' buttons that exist.
        For i = 0 To UBound(buttestsimques) - 1
            buttestsimques(i).Top = lblselquesnum.Top
        Next

        If simsubqtyp = "S" Then
            For rowent = 0 To UBound(rdotestsim)
                rdotestsim(rowent).SetBounds(rdotestsim(rowent).Left, inttestsimsubqustops(0 + rowent) - e.NewValue, 0, 0, BoundsSpecified.Location)
                ' After SetBounds, each option is restacked directly below the label or the
                ' previous option, so the final tops follow the label rather than the stored
                ' values.
                If rowent = 0 Then
                    rdotestsim(rowent).Top = lbltestsimsubques.Top + lbltestsimsubques.Height

                Else
                    rdotestsim(rowent).Top = rdotestsim(rowent - 1).Top + rdotestsim(rowent - 1).Height
                End If
            Next
        ElseIf simsubqtyp = "M" Then
            For rowent = 0 To UBound(chktestsim)
                chktestsim(rowent).SetBounds(chktestsim(rowent).Left, inttestsimsubqustops(0 + rowent) - e.NewValue, 0, 0, BoundsSpecified.Location)
                If rowent = 0 Then
                    chktestsim(rowent).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    chktestsim(rowent).Top = chktestsim(rowent - 1).Top + chktestsim(rowent - 1).Height
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Repeats the stacking part of the scroll handler without moving the sub-question label, so
    ''' the number label, buttons and options are aligned to wherever the label currently is.
    ''' </summary>
    Private Sub vscransoption_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rowent As Integer
        Dim i As Integer

        lblselquesnum.Top = lbltestsimsubques.Top - lblselquesnum.Height - 25

        For i = 0 To UBound(buttestsimques) - 1
            buttestsimques(i).Top = lblselquesnum.Top
        Next


        If simsubqtyp = "S" Then
            For rowent = 0 To UBound(rdotestsim)
                If rowent = 0 Then
                    rdotestsim(rowent).Top = lbltestsimsubques.Top + lbltestsimsubques.Height

                Else
                    rdotestsim(rowent).Top = rdotestsim(rowent - 1).Top + rdotestsim(rowent - 1).Height
                End If
            Next
        ElseIf simsubqtyp = "M" Then
            For rowent = 0 To UBound(chktestsim)
                If rowent = 0 Then
                    chktestsim(rowent).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    chktestsim(rowent).Top = chktestsim(rowent - 1).Top + chktestsim(rowent - 1).Height
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Slides the instruction label left by the scroll value; a value of 40 gives a Left of -40,
    ''' hiding the first 40 pixels of text.
    ''' </summary>
    Private Sub hscrsimletinstr_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        lblsimletques.Left = -(e.NewValue)
    End Sub

    Private Sub hscrsimletinstr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub butsimuexhibit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsimuexhibit.Click

    End Sub

    ''' <summary>
    ''' Places the instruction label relative to its stored top, as the answer-panel handler does
    ''' for its label, and keeps the title label 20 pixels above it.
    ''' </summary>
    Private Sub vscrsimletinstr_Scroll_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        lblsimletques.SetBounds(lblsimletques.Left, inttestsimlbltops(0) - e.NewValue, 0, 0, BoundsSpecified.Location)
        lblsimlet.Top = lblsimletques.Top - 20
    End Sub

    Private Sub vscrsimletinstr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lblsimlet.Top = lblsimletques.Top - 20
    End Sub

    ''' <summary>
    ''' The button's back colour holds the toggle state: the default control colour means answers
    ''' are hidden, white means they are shown. Turning it off also clears the stored selections
    ''' through deselectans.
    ''' </summary>
    Private Sub butshowans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butshowans.Click
        If butshowans.BackColor = Color.FromKnownColor(KnownColor.Control) Then
            butshowans.BackColor = Color.White
            show_simlettypequesans()
        ElseIf butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
            deselectans()
        End If
    End Sub

    ''' <summary>
    ''' Unticks the options and restores their colour, then sets every AnsSel of the sub-question to
    ''' 0 in the database. Unlike procto_unchecksimletans it leaves the stored score as it is.
    ''' </summary>
    Private Sub deselectans()
        Dim i As Integer

        If simsubqtyp = "S" Then
            For i = 0 To UBound(rdotestsim)
                If rdotestsim(i).Checked = True Then
                    rdotestsim(i).Checked = False
                    rdotestsim(i).BackColor = Color.Snow
                    ' A radio group has at most one checked option, so the loop can stop at the
                    ' first one found.
                    Exit For
                End If
            Next
        ElseIf simsubqtyp = "M" Then
            For i = 0 To UBound(chktestsim)
                If chktestsim(i).CheckState = CheckState.Checked Then
                    chktestsim(i).CheckState = CheckState.Unchecked
                    chktestsim(i).BackColor = Color.Snow
                End If
            Next
        End If

        'make the ans which is set to zero
        Dim cmdupdateans As OleDbCommand
        Dim updatecount As Integer
        cmdupdateans = New OleDbCommand("update Simlet_Ans set AnsSel=0 where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
        updatecount = cmdupdateans.ExecuteNonQuery
    End Sub
    ''' <summary>
    ''' Ticks the options flagged CorrectAns and colours them pale green, walking the rows and the
    ''' option arrays by the same counter, so row n is applied to control n.
    ''' </summary>
    Private Sub show_simlettypequesans()
        Dim cmdshowans As OleDbCommand
        Dim drshowans As OleDbDataReader
        Dim cntr As Integer

        cntr = 0
        cmdshowans = New OleDbCommand("select * from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
        drshowans = cmdshowans.ExecuteReader
        Do While drshowans.Read()
            If simsubqtyp = "S" Then
                rdotestsim(cntr).Checked = IIf(drshowans.Item("CorrectAns") = True, True, False)
                If rdotestsim(cntr).Checked Then
                    rdotestsim(cntr).BackColor = Color.PaleGreen
                    If rdotestsim(cntr).Top + rdotestsim(cntr).Height <= panelansoption.Height Then
                        ' Both branches leave the loop, so a single-answer sub-question stops at
                        ' its first correct row; rows before it have been set unchecked, and
                        ' checking a radio button also unchecks the others on the same panel.
                        Exit Do
                    Else
                        Exit Do
                    End If
                End If
            ElseIf simsubqtyp = "M" Then
                ' Every row is visited for multiple-answer sub-questions, so each checkbox ends up
                ' ticked exactly when its row is flagged correct.
                chktestsim(cntr).Checked = IIf(drshowans.Item("CorrectAns") = True, True, False)
                If chktestsim(cntr).Checked Then
                    chktestsim(cntr).BackColor = Color.PaleGreen
                    Dim bottom As Integer
                    bottom = chktestsim(cntr).Top + chktestsim(cntr).Height
                    If bottom > panelansoption.Height Then

                    End If
                End If
            End If
            cntr = cntr + 1
        Loop
        drshowans.Close()
    End Sub

    ''' <summary>
    ''' Outside review and reopened results, the current sub-question is saved and scored before the
    ''' form closes; other sub-questions were already saved when the candidate left them.
    ''' </summary>
    Public Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click

        If gblnrevbutclk = True Or gblnResOpen = True Then
            'making clk as true disables ans change
        Else
            'Save the simlet ans selected or checked
            save_Simlettypequesans()
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the No answer cancels; the reset runs on Yes.
    ''' </summary>
    Private Sub butreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreset.Click

        If MsgBox("Do you want to reset the answer?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        Else
            procto_unchecksimletans()
        End If

    End Sub

    ''' <summary>
    ''' Clears the current sub-question on screen and in the database and also writes a score of 0,
    ''' so the reset needs no later call to calculate_simletscore.
    ''' </summary>
    Private Sub procto_unchecksimletans()
        Dim i As Integer
        If simsubqtyp = "S" Then
            For i = 0 To UBound(rdotestsim)
                If rdotestsim(i).Checked = True Then
                    rdotestsim(i).Checked = False
                    rdotestsim(i).BackColor = Color.Snow
                    Exit For
                End If
            Next
        ElseIf simsubqtyp = "M" Then
            For i = 0 To UBound(chktestsim)
                If chktestsim(i).CheckState = CheckState.Checked Then
                    chktestsim(i).CheckState = CheckState.Unchecked
                    chktestsim(i).BackColor = Color.Snow
                End If
            Next
        End If

        Dim cmdupdateans As OleDbCommand
        Dim updatecount As Integer
        cmdupdateans = New OleDbCommand("update Simlet_Ans set AnsSel=0 where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
        updatecount = cmdupdateans.ExecuteNonQuery

        'Set score to 0
        Dim cmdupscore As OleDbCommand
        Dim ctrupscore As Integer
        cmdupscore = New OleDbCommand("update Simlet_SubQus set score=0 where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
        ctrupscore = cmdupscore.ExecuteNonQuery

    End Sub

    ''' <summary>
    ''' MouseWheel events go to the focused control, so the panel takes focus when the pointer
    ''' enters it.
    ''' </summary>
    Private Sub panelsimletinstr_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelsimletinstr.MouseEnter
        'Set the focus on panel for MouseWheel event to work
        panelsimletinstr.Focus()
    End Sub

    ''' <summary>
    ''' Each wheel notch moves the scroll position by 2, clamped to the bar's range, because setting
    ''' VerticalScroll.Value outside Minimum and Maximum throws. For example, at Value 1 a wheel-up
    ''' gives -1, which is below the minimum of 0, so Value becomes 0.
    ''' </summary>
    Private Sub panelsimletinstr_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelsimletinstr.MouseWheel
        If e.Delta > 0 Then
            If Not (panelsimletinstr.VerticalScroll.Value - 2) < panelsimletinstr.VerticalScroll.Minimum Then
                panelsimletinstr.VerticalScroll.Value -= 2
            Else
                panelsimletinstr.VerticalScroll.Value = panelsimletinstr.VerticalScroll.Minimum
            End If
        Else
            If Not (panelsimletinstr.VerticalScroll.Value + 2) > panelsimletinstr.VerticalScroll.Maximum Then
                panelsimletinstr.VerticalScroll.Value += 2
            Else
                panelsimletinstr.VerticalScroll.Value = panelsimletinstr.VerticalScroll.Maximum
            End If
        End If

    End Sub

    Private Sub panelansoption_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelansoption.MouseEnter
        'Set the focus on panel for MouseWheel event to work
        panelansoption.Focus()
    End Sub

    ''' <summary>
    ''' Same 2-step clamped wheel scrolling as the instruction panel, applied to the answer panel.
    ''' </summary>
    Private Sub panelansoption_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelansoption.MouseWheel
        If e.Delta > 0 Then
            If Not (panelansoption.VerticalScroll.Value - 2) < panelansoption.VerticalScroll.Minimum Then
                panelansoption.VerticalScroll.Value -= 2
            Else
                panelansoption.VerticalScroll.Value = panelansoption.VerticalScroll.Minimum
            End If
        Else
            If Not (panelansoption.VerticalScroll.Value + 2) > panelansoption.VerticalScroll.Maximum Then
                panelansoption.VerticalScroll.Value += 2
            Else
                panelansoption.VerticalScroll.Value = panelansoption.VerticalScroll.Maximum
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the flash-card form without blocking this one, then hides its timer label and sets its
    ''' title once it is shown.
    ''' </summary>
    Private Sub butexpln_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexpln.Click
        'Purpose : display explanation for the question user clks.
        Dim frm As frmflashcard
        frm = New frmflashcard

        frm.Show()
        frm.lbltime.Visible = False
        frm.Text = "Flash Card"
    End Sub
End Class
