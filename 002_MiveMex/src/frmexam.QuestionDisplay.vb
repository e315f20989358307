' Loads one exam question by id from the OleDb database and lays out its question text, answer
' area and buttons according to the question's type code. procto_dispquesandansoption is the entry
' point: it stores the id in gintqid, dispatches to a type-specific populate routine, and then in
' result or review mode locks the controls and shows the answer status. Every helper queries by
' the shared gintqid, so it must be set before they run. strQuestType, intansopt, nooftestqus and
' the sub-question fields are form-level state shared between these routines. Each query opens its
' own reader and closes it before returning.
Imports System.Data.OleDb

Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ticks the bookmark box only when exactly one BookMarkExam row matches the current question;
    ''' a count of 0, 2 or more leaves it unticked.
    ''' </summary>
    Private Sub disp_bookmarkedques()
        Dim cmdfetchboomarkedquid As OleDbCommand = New OleDbCommand("SELECT count(*) FROM BookMarkExam where QId = ?", con)
        cmdfetchboomarkedquid.Parameters.AddWithValue("@QId", gintqid)
        Dim drfetchboomarkedquid As OleDbDataReader = cmdfetchboomarkedquid.ExecuteReader()
        drfetchboomarkedquid.Read()
        If drfetchboomarkedquid(0) = 1 Then chkbookmarkques.CheckState = CheckState.Checked Else chkbookmarkques.CheckState = CheckState.Unchecked
        drfetchboomarkedquid.Close()
    End Sub

    ''' <summary>
    ''' Resetting intansopt to 0 first matters because the populate routines count the options they
    ''' add, and the review-mode loops later disable options 0 to intansopt - 1.
    ''' </summary>
    Private Sub procto_dispquesandansoption(ByVal shqid As Short)
        Dim drdispques As OleDbDataReader
        Dim strquestcat As String = ""
        Dim strexpln As String = ""
        '1 Reset the count of the ans options for the qs to 0
        intansopt = 0
        '2 Make all the controls invisible
        visibilityof_controls()
        '3 Set the global variable for qid
        gintqid = shqid
        '3 Get the details about the question and display them
        Dim cmddisp As OleDbCommand = New OleDbCommand("SELECT Categories.CatName, Questions.QName, Questions.DiffLevel, Questions.QType,Questions.ExhibitPath,Questions.Expln FROM Categories INNER JOIN Questions ON Categories.Index = Questions.CatInd where Questions.QId = ?", con)
        cmddisp.Parameters.AddWithValue("@QId", shqid)
        drdispques = cmddisp.ExecuteReader()
        drdispques.Read()
        ' The type code is kept in the form-level strQuestType, which
        ' procto_dispbutstatus_inrevmode reads later to decide which controls to disable.
        strQuestType = drdispques(3)
        strquestcat = strQuestType
        strexhibitpath = drdispques("ExhibitPath")
        strexpln = drdispques("Expln")
        fetch_explnforques(strexpln)
        ' Type codes: S and M get option controls, TL a testlet and DT2 or DT3 drag-and-drop
        ' layouts. SIM, SIM1, SIM2 and DT1 share the simulator layout and differ only in the
        ' button caption. SML shows a fixed prompt instead of a question text.
        Select Case strquestcat
            Case "S"
                poplatesingletypeans()
            Case "M"
                populatemultipletypeans()
            Case "TL"
                populatetestlettypequestions()
            Case "SIM"
                populatesimulatorques()
                'set/reset the visibility of the buttons
                butsimulator.Visible = True
                butsimulator.Text = "Simulator"
                butflashcard.Visible = False
                butreset.Visible = False
                butshowans.Enabled = False
            Case "SML"
                populatesimletques()
                'set/reset the visibility of the buttons
                butsimulator.Visible = True
                butsimulator.Text = "Simlet"
                butflashcard.Visible = False
                butshowans.Enabled = False
                butreset.Visible = False
            Case "DT1"
                populatesimulatorques()
                'set/reset the visibility of the buttons
                butsimulator.Visible = True
                ' The doubled ampersand shows one literal & in the button caption instead of
                ' marking a mnemonic key.
                butsimulator.Text = "Drag && Drop"
                butflashcard.Visible = False
                butreset.Visible = False
                butshowans.Enabled = False
            Case "DT2"
                populatedragndropquesans()
            Case "DT3"
                populate_dragtype3ques()
            Case "SIM1"
                populatesimulatorques()
                'set/reset the visibility of the buttons
                butsimulator.Visible = True
                butsimulator.Text = "Simulator"
                butflashcard.Visible = False
                butreset.Visible = False
                butshowans.Enabled = False
            Case "SIM2"
                populatesimulatorques()
                'set/reset the visibility of the buttons
                butsimulator.Visible = True
                butsimulator.Text = "Simulator"
                butflashcard.Visible = False
                butreset.Visible = False
                butshowans.Enabled = False
        End Select
        lblqid.Text = gintqid
        'Show the serial number of the question to be displayed
        If gblnrevbookmarkques = True Or gblnrevincorrectques = True Or gblnrevunans = True Or gblnrevbutclk = True Then
            lblqidslno.Text = mintrevquessno & " of " & inttotrevqus
        Else
            lblqidslno.Text = mintCurQuesInd & " of " & gintExTotQues
        End If
        drdispques.Close()

        ' Result mode is checked before review mode, so when both flags are set, only the
        ' result-mode path runs.
        If gblnResOpen = True Then
            procto_dispstatus()
            Select Case strquestcat
                Case "S"
                    show_singletypeans()
                Case "M"
                    show_multipletypeans()
                Case "DT2"
                    ' In result mode the correct drag-and-drop placement is drawn only when the
                    ' stored answer does not match. Single and multiple choice answers are always
                    ' shown.
                    If checkansfor_dragdroptype2ques() = False Then
                        show_dragtype2ansinresmode()
                    End If
                Case "DT3"
                    If checkansfor_dragdroptype3ques() = False Then
                        show_dragtype3ansinresmode()
                    End If
            End Select
            showansstatus_inrevresmode()
        ElseIf gblnrevbutclk = True Then
            procto_dispbutstatus_inrevmode()
            Select Case strquestcat
                Case "S"
                    show_singletypeans()
                Case "M"
                    show_multipletypeans()
                Case "DT2"
                    show_dragtype2ansinrevmode()
                Case "DT3"
                    show_dragtype3ansinrevmode()
            End Select
            showansstatus_inrevresmode()
        End If
    End Sub

    ''' <summary>
    ''' The second column is the Incorrect flag, read into blncorrect. Attempted and Incorrect gives
    ''' "Incorrectly answered". Attempted and not Incorrect gives "Correctly answered". Not
    ''' attempted but Incorrect gives "Un-answered". When both are False, or no row exists, no
    ''' branch runs and the label keeps its earlier text and colour.
    ''' </summary>
    Private Sub showansstatus_inrevresmode()
        Dim cmdrevresgetstatus As OleDbCommand = New OleDbCommand("select Attempted,Incorrect from QuestIds where Qid=?", con)
        cmdrevresgetstatus.Parameters.AddWithValue("@Qid", gintqid)
        Dim drrevresgetstatus As OleDbDataReader = cmdrevresgetstatus.ExecuteReader()
        Dim blnattempted, blncorrect As Boolean
        If drrevresgetstatus.HasRows Then
            drrevresgetstatus.Read()
            blnattempted = drrevresgetstatus(0)
            blncorrect = drrevresgetstatus(1)
        End If
        drrevresgetstatus.Close()
        If blnattempted = True And blncorrect = True Then
            lblansstatus.Text = Space(5) & "Incorrectly answered" & Space(5)
            lblansstatus.BackColor = Color.FromArgb(255, 106, 106)
        ElseIf blnattempted = True And blncorrect = False Then
            lblansstatus.Text = Space(5) & "Correctly answered" & Space(5)
            lblansstatus.BackColor = Color.PaleGreen
        ElseIf blnattempted = False And blncorrect = True Then
            lblansstatus.Text = Space(5) & "Un-answered" & Space(5)
            lblansstatus.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Only rows marked as correct pairs are checked. Each one needs a non-null AnsSel equal to
    ''' AnsSrno. For example, rows (1,1) and (2,3) fail on the second row. If no rows match the
    ''' query, the loop never runs and the result is True.
    ''' </summary>
    Private Function checkansfor_dragdroptype2ques() As Boolean
        Dim dratread As OleDbDataReader
        Dim intloopctr As Integer
        Dim blnallansmatch As Boolean = True
        Dim cmdchkansmatch As OleDbCommand = New OleDbCommand("select AnsSrno,AnsSel from DragNDrop where Qid=? and AnsCor=yes", con)
        cmdchkansmatch.Parameters.AddWithValue("@Qid", gintqid)
        dratread = cmdchkansmatch.ExecuteReader()
        While dratread.Read = True
            ' OrElse short-circuits, so the comparison never runs against a DBNull AnsSel.
            If IsDBNull(dratread("AnsSel")) OrElse dratread("AnsSrno") <> dratread("AnsSel") Then
                blnallansmatch = False
                Exit While
            End If
        End While
        If blnallansmatch = True Then
            checkansfor_dragdroptype2ques = True
        Else
            checkansfor_dragdroptype2ques = False
        End If
        dratread.Close()
    End Function

    ''' <summary>
    ''' Compares the expected and selected text of every slot whose Answer is not 'NA', in AnsInd
    ''' order, and stops at the first difference. Nulls become empty strings, so a slot where both
    ''' values are null counts as a match. With no rows the result is True.
    ''' </summary>
    Private Function checkansfor_dragdroptype3ques() As Boolean
        Dim cmdchkans_dragdroptype3ques As OleDbCommand
        Dim drchkansgdtype3ques As OleDbDataReader
        Dim intloopctr As Integer
        Dim blnansmatch As Boolean
        Dim strrevans, strselans As String
        cmdchkans_dragdroptype3ques = New OleDbCommand("SELECT Answer,AnsSel FROM DragNDrop1 where QId = ? and Answer<>'NA' order by AnsInd", con)
        cmdchkans_dragdroptype3ques.Parameters.AddWithValue("@QId", gintqid)
        drchkansgdtype3ques = cmdchkans_dragdroptype3ques.ExecuteReader()
        blnansmatch = True
        While drchkansgdtype3ques.Read = True
            strrevans = IIf(IsDBNull(drchkansgdtype3ques("Answer")), "", drchkansgdtype3ques("Answer"))
            strselans = IIf(IsDBNull(drchkansgdtype3ques("AnsSel")), "", drchkansgdtype3ques("AnsSel"))
            If strrevans <> strselans Then
                blnansmatch = False
                Exit While
            End If

        End While
        drchkansgdtype3ques.Close()
        checkansfor_dragdroptype3ques = blnansmatch
    End Function

    ''' <summary>
    ''' Sets the form up for read-only review: it stops the timer and hides the clock, disables the
    ''' answer, review and reset controls, and shows the status panel instead of the bookmark box.
    ''' </summary>
    Private Sub procto_dispbutstatus_inrevmode()
        Dim strdisp As String
        Dim strtooltiptext As String = ""
        Dim intloopctr As Integer
        'Display Expln button
        butexit.Text = "&Close"
        If butflashcard.Visible = False Then butflashcard.Visible = True
        strdisp = fetchexplnfromquestbl()
        If butflashcard.Visible = False Then butflashcard.Visible = True
        ' fetchexplnfromquestbl returns Nothing for "NA", and VB compares Nothing as equal to "".
        ' So a missing explanation disables the button the same way an empty one does.
        If strdisp <> "" And strdisp <> "NA" Then
            ' The Explanation button stays disabled for SIM, SML, DT1 and SIM1 even when text
            ' exists. SIM2 is not in this list.
            If strQuestType <> "SIM" And strQuestType <> "SML" And strQuestType <> "DT1" And strQuestType <> "SIM1" Then
                butflashcard.Enabled = True
                butflashcard.Text = "Explanation"
            Else
                butflashcard.Enabled = False
                butflashcard.Text = "Explanation"
            End If
        Else
            'If the explanation is not there, then set the 
            'enabled property to false
            butflashcard.Enabled = False
            butflashcard.Text = "Explanation"
        End If
        butreview.Enabled = False
        butshowans.Enabled = False
        butreset.Enabled = False
        chkbookmarkques.Visible = False
        panelincorstatus.Visible = True
        lblansstatus.Visible = True

        If strQuestType = "S" Then
            For intloopctr = 0 To intansopt - 1
                rdomcsa(intloopctr).Enabled = False
            Next
        ElseIf strQuestType = "M" Then
            For intloopctr = 0 To intansopt - 1
                chkmcma(intloopctr).Enabled = False
            Next
        ElseIf strQuestType = "TL" Then
            disabletest_simletctls()
        ElseIf strQuestType = "SML" Then
            disabletest_simletctls()
        ElseIf strQuestType = "DT2" Or strQuestType = "DT3" Then
            ' The drag-and-drop label arrays are walked over a fixed 10 slots. Only the slots that
            ' are visible for this question get disabled.
            For intloopctr = 0 To 9
                If lbldragtype2qus(intloopctr).Visible = True Then
                    lbldragtype2qus(intloopctr).Enabled = False
                End If
            Next
            For intloopctr = 0 To 9
                If lbldragtype2ans(intloopctr).Visible = True Then
                    lbldragtype2ans(intloopctr).Enabled = False
                End If
            Next
        End If
        tmrexamtime.Enabled = False
        lbltime.Visible = False
        butpausetime.Visible = False
        'Check if the user has added note for the question displayed
        Dim cmdnotes As OleDbCommand
        Dim drnotes As OleDbDataReader
        cmdnotes = New OleDbCommand("select notesfor_ques from User_Notes where Qid=?", con)
        cmdnotes.Parameters.AddWithValue("@Qid", gintqid)
        drnotes = cmdnotes.ExecuteReader()
        Dim strnotesfetch As String = ""
        If drnotes.HasRows = True Then
            drnotes.Read()
            strnotesfetch = drnotes(0)
        End If
        ' The notes button is enabled, with an image loaded from the application folder, only when
        ' a note exists that is neither empty nor "NA".
        If strnotesfetch <> "NA" And strnotesfetch <> "" Then
            butnotes.Enabled = True
            butnotes.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "correct.gif"))
            butnotes.ImageAlign = ContentAlignment.MiddleRight
        Else
            butnotes.Enabled = False
            butnotes.Image = Nothing
        End If
        drnotes.Close()
        Dim cmdfetchdbsize As OleDbCommand = New OleDbCommand("select count(*) from QuestIds", con)
        Dim drfetchdbsize As OleDbDataReader = cmdfetchdbsize.ExecuteReader()
        drfetchdbsize.Read()
        drfetchdbsize.Close()
    End Sub


    ''' <summary>
    ''' Testlet layout: an italic intro label stating the sub-question count, the scenario text
    ''' below it, then the scenario image. The panel is split 50/50 with the answer area, one
    ''' numbered button is created per sub-question, and sub-question 1 is loaded first.
    ''' </summary>
    Private Sub populatetestlettypequestions()
        panelques.Visible = True
        Dim cmdfetchscscmqus As OleDbCommand
        Dim drdfedchscmqus As OleDbDataReader
        Dim intscsubqid As Integer
        Dim strscq As String
        Dim intscmquesno As Integer
        Dim strimgpath As Image = Nothing
        strscq = ""
        cmdfetchscscmqus = New OleDbCommand("select * from Testlet_Scmqus where Qid = ?", con)
        cmdfetchscscmqus.Parameters.AddWithValue("@Qid", gintqid)
        drdfedchscmqus = cmdfetchscscmqus.ExecuteReader()
        ' Columns are read by position: 1 is the scenario text, 2 is the sub-question count and 3
        ' is an image path relative to the application folder. With no row, the text stays empty,
        ' the picture stays Nothing, and nooftestqus keeps whatever value it already had.
        If drdfedchscmqus.HasRows = True Then
            drdfedchscmqus.Read()
            intscsubqid = drdfedchscmqus(0)
            strscq = drdfedchscmqus(1)
            nooftestqus = drdfedchscmqus(2)
            strimgpath = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, drdfedchscmqus(3)))
        End If
        drdfedchscmqus.Close()
        pictestletques.Visible = True
        pictestletques.Image = strimgpath
        pictestletques.SizeMode = PictureBoxSizeMode.AutoSize
        lbltestletquesdes = New wraplabel()
        lbltestletquesdes.Location = New Point(17, 19)
        lbltestletquesdes.Size = New Size(39, 13)
        lbltestletquesdes.AutoSize = True
        lbltestletquesdes.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Italic)
        lbltestletquesdes.Text = "This kind of task involves a scenario based testlet. It consists of the description of the scenario and questions based on the scenario. It contains " & nooftestqus & " questions that relate to the scenario below" & vbCrLf & vbCrLf
        panelques.Controls.Add(lbltestletquesdes)
        ' A MaximumSize height of 0 leaves the height unlimited, so the AutoSize label wraps at
        ' the panel width minus 50 and grows downward. Its Height is then used to stack the next
        ' control.
        lbltestletquesdes.MaximumSize = New Size(panelques.Width - 50, 0)
        lbltestletques = New wraplabel
        lbltestletques.AutoSize = True
        lbltestletques.Size = New Size(39, 13)
        ' Each element is placed below the previous one by adding that element's current Height to
        ' its Top.
        lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
        lbltestletques.Left = lbltestletquesdes.Left
        lbltestletques.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)
        lbltestletques.Text = strscq
        panelques.Controls.Add(lbltestletques)
        lbltestletques.MaximumSize = New Size(panelques.Width - 50, 0)
        pictestletques.Top = lbltestletques.Top + lbltestletques.Height
        pictestletques.Left = lbltestletques.Left
        'make the flowlayoutpanel visible
        TableLayoutPanel2.RowStyles(0).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(1).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(0).Height = 50.0F
        TableLayoutPanel2.RowStyles(1).Height = 50.0F
        panelansoption.Visible = True
        panelansoption.Width = 760
        panelansoption.Height = 120
        panelques.Width = 765
        panelques.Height = 130
        panelansoption.Location = New Point(10, 310)
        ' The buttons have to be created before the loop below indexes buttestsimques. Only the
        ' first nooftestqus buttons are shown, captioned 1 to n.
        createbuttonfortestsimques()
        populatetestletsubquesandans(1)
        Dim intloopctr As Integer
        For intloopctr = 0 To nooftestqus - 1
            buttestsimques(intloopctr).Visible = True
            buttestsimques(intloopctr).Text = intloopctr + 1
            buttestsimques(intloopctr).Enabled = True
        Next
        ' The green back colour marks button 0 as the current sub-question, matching the
        ' populatetestletsubquesandans(1) call above.
        buttestsimques(0).BackColor = Color.PaleGreen
    End Sub

    ''' <summary>
    ''' Returns the Expln text, or Nothing when the stored value is "NA", because the function's
    ''' return value is never assigned in that case.
    ''' </summary>
    Private Function fetchexplnfromquestbl() As String
        Dim cmdexpln As OleDbCommand
        Dim drexpln As OleDbDataReader
        cmdexpln = New OleDbCommand("SELECT Expln FROM Questions where QId = ?", con)
        cmdexpln.Parameters.AddWithValue("@QId", gintqid)
        drexpln = cmdexpln.ExecuteReader()
        drexpln.Read()
        If drexpln(0) <> "NA" Then fetchexplnfromquestbl = drexpln(0)
        drexpln.Close()
    End Function

    ''' <summary>
    ''' Shows only the question text for the simulator-style types. The answer work happens through
    ''' the simulator button that procto_dispquesandansoption sets up.
    ''' </summary>
    Private Sub populatesimulatorques()
        panelques.Visible = True
        Dim cmdfetchsimques As OleDbCommand = New OleDbCommand("SELECT Categories.CatName, Questions.QName FROM Categories INNER JOIN Questions ON Categories.Index = Questions.CatInd where Questions.QId = ?", con)
        cmdfetchsimques.Parameters.AddWithValue("@QId", gintqid)

        Dim drfetchsimques As OleDbDataReader = cmdfetchsimques.ExecuteReader()
        drfetchsimques.Read()
        ' The starting size taken from the text length is overridden once AutoSize takes effect.
        ' MaximumSize caps the wrap width at the panel width minus 50.
        Dim sh As Short = Len(CStr(drfetchsimques(1)))
        lblmcsaques = New wraplabel
        lblmcsaques.Location = New Point(17, 19)
        lblmcsaques.Size = New Size(sh, sh)
        lblmcsaques.MaximumSize = New System.Drawing.Size(panelques.Width - 50, 0)
        lblmcsaques.AutoSize = True
        lblmcsaques.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)
        lblmcsaques.Text = ""
        ' The text is blanked before the table layout is reset and filled in afterwards, with the
        ' reader still open until the label has been added.
        proctoset_tablepanellayoutdef()
        lblmcsaques.Text = drfetchsimques(1)
        panelques.Controls.Add(lblmcsaques)
        drfetchsimques.Close()
    End Sub

    ''' <summary>
    ''' Simlet questions show a fixed prompt instead of stored text. The rows are set to 99% and 1%,
    ''' which nearly collapses the answer area, because sub-questions are reached through the Simlet
    ''' button.
    ''' </summary>
    Private Sub populatesimletques()
        Dim strsimletques As String = "Please click on the Simlet button to view the question and proceed with answering the question."
        Dim sh As Short = Len(strsimletques)
        lblmcsaques = New wraplabel
        lblmcsaques.Location = New Point(17, 19)
        lblmcsaques.Size = New Size(sh, sh)
        lblmcsaques.AutoSize = True
        lblmcsaques.MaximumSize = New System.Drawing.Size(panelques.Width - 50, 0)
        lblmcsaques.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)
        lblmcsaques.Text = ""
        TableLayoutPanel2.RowStyles(0).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(0).Height = 99.0F
        TableLayoutPanel2.RowStyles(1).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(1).Height = 1.0F
        lblmcsaques.Text = strsimletques
        panelques.Controls.Add(lblmcsaques)
        panelques.Visible = True
    End Sub

    ''' <summary>
    ''' Records sqid in the form-level scsubqid before loading, so other code can tell which testlet
    ''' sub-question is current. It then places the sub-question text 25 pixels below lblselquesnum
    ''' inside the answer panel and builds its options.
    ''' </summary>
    Private Sub populatetestletsubquesandans(ByVal sqid As Integer)
        scsubqid = sqid
        Dim cmdfdtestletsubans As OleDbCommand
        Dim drfdtestletsubans As OleDbDataReader
        Dim strsubques As String
        cmdfdtestletsubans = New OleDbCommand("select  * from Testlet_ScsubQus where Qid=? and SubQid=?", con)
        cmdfdtestletsubans.Parameters.AddWithValue("@Qid", gintqid)
        cmdfdtestletsubans.Parameters.AddWithValue("@SubQid", sqid)
        drfdtestletsubans = cmdfdtestletsubans.ExecuteReader()
        ' Columns 1 and 2 hold the sub-question text and type. If no row matches, scsubqname and
        ' subqtype keep their values from the previous sub-question.
        If drfdtestletsubans.HasRows = True Then
            drfdtestletsubans.Read()
            scsubqname = drfdtestletsubans(1)
            subqtype = drfdtestletsubans(2)
        End If
        drfdtestletsubans.Close()
        lbltestsimsubques = New wraplabel()
        lbltestsimsubques.AutoSize = True
        lbltestsimsubques.Size = New Size(39, 13)
        lbltestsimsubques.Top = lblselquesnum.Top + lblselquesnum.Height + 25
        lbltestsimsubques.Left = lblselquesnum.Left
        lbltestsimsubques.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)
        lbltestsimsubques.Text = scsubqname
        panelansoption.Controls.Add(lbltestsimsubques)
        lbltestsimsubques.MaximumSize = New Size(panelansoption.Width - 50, 0)
        populatetestletsubquesansoption()
    End Sub

    ''' <summary>
    ''' The simlet counterpart of populatetestletsubquesandans. It stores sqid in simsubqid and
    ''' reads the SubQname and SQtype columns by name; when no row matches, the previous values are
    ''' kept. It places the text label the same way and then builds the sub-question's options.
    ''' </summary>
    Private Sub populatesimletsubques(ByVal sqid As Integer)
        simsubqid = sqid
        Dim cmdfdsimletsubqus As OleDbCommand
        Dim drfdsimletsubqus As OleDbDataReader
        Dim strsubques As String
        cmdfdsimletsubqus = New OleDbCommand("select * from Simlet_SubQus where Qid=? and SubQid=?", con)
        cmdfdsimletsubqus.Parameters.AddWithValue("@Qid", gintqid)
        cmdfdsimletsubqus.Parameters.AddWithValue("@SubQid", sqid)
        drfdsimletsubqus = cmdfdsimletsubqus.ExecuteReader()
        If drfdsimletsubqus.HasRows = True Then
            drfdsimletsubqus.Read()
            simsubqname = drfdsimletsubqus("SubQname")
            simsubqtyp = drfdsimletsubqus("SQtype")
        End If
        drfdsimletsubqus.Close()
        lbltestsimsubques = New wraplabel()
        lbltestsimsubques.AutoSize = True
        lbltestsimsubques.Size = New Size(39, 13)
        lbltestsimsubques.Top = lblselquesnum.Top + lblselquesnum.Height + 25
        lbltestsimsubques.Left = lblselquesnum.Left
        lbltestsimsubques.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)
        lbltestsimsubques.Text = simsubqname
        panelansoption.Controls.Add(lbltestsimsubques)
        populatesimletsubquesansoption()
    End Sub


End Class
