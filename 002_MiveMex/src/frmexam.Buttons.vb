' Handles the exam form's buttons for moving back, resetting, showing or hiding answers, review,
' simulators and font size, plus helpers that read per-question rows through the shared OLE DB
' connection con. The string strQuestType picks which question-type routine each button runs.
' mintCurQuesInd is the current position in the QuestIds table, and the review flags choose which
' subset of questions the previous button walks through. The current answer is written to the
' tables before the question's controls are removed and the earlier question is loaded. Each
' simulator helper runs its own query on simulator1qus for gintqid and reads columns by position.
Imports gCursor.Cursor
Imports System.Data.OleDb

Partial Class frmexam
    Inherits System.Windows.Forms.Form


#Region "NAVIGATION BUTTONS,FONTSIZE BUTTONS,SHOWANSWER BUTTON,REVIEW BUTTON,SIMULATOR BUTTON"

    Private Sub butprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butprev.Click
        Dim sqlcommand1 As OleDbCommand
        Dim reader As OleDbDataReader

        'Resetting all the properties
        setdefaultin_navmode()
2:
        ' Moving back always leaves a later question, so the next button is made usable again.
        If butnext.Enabled = False Then
            butnext.Enabled = True
        End If
        IntPrevQuestionId = mintCurQuesInd

        ' The answer is saved only during a live attempt, not while reviewing or viewing results.
        ' This happens while mintCurQuesInd still points at the question being left, because the
        ' query below moves it.
        If gblnrevbutclk = False And gblnResOpen = False Then    'inserting the value into temp table
            insert_bookmarktable()
        End If


        remove_controls(strQuestType)

        If gblnrevbutclk = False And gblnResOpen = False Then
            insertupdatetables(strQuestType)
        End If

        ' The first flag that is true picks the filter. The review-button mode uses the same
        ' Incorrect filter as incorrect-question review. Sorting by Index descending makes the
        ' first row the nearest earlier match. For example, from index 5 with bookmarks at 2 and
        ' 4, the row for 4 is returned.
        If gblnrevbookmarkques = True Then
            sqlcommand1 = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Bookmarked=yes and [Index] < ? ORDER BY " & "Index desc", con)
        ElseIf gblnrevunans = True Then
            sqlcommand1 = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Attempted = No and [Index] < ? ORDER BY " & "Index desc", con)
        ElseIf gblnrevincorrectques = True Then
            sqlcommand1 = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Incorrect = Yes and [Index] < ? ORDER BY " & "Index desc", con)
        ElseIf gblnrevbutclk = True Then
            sqlcommand1 = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Incorrect = Yes and [Index] < ? ORDER BY " & "Index desc", con)
        Else
            sqlcommand1 = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where [Index] < ? ORDER BY " & "Index desc", con)
        End If
        ' OLE DB binds ? placeholders by position, so the parameter name does not matter.
        sqlcommand1.Parameters.AddWithValue("@Index", CInt(mintCurQuesInd))
        reader = sqlcommand1.ExecuteReader

        If reader.HasRows = True Then
            reader.Read()

            ' Column 1 is the Index and column 0 is the QId that is passed to the display routine.
            mintCurQuesInd = reader(1)
            mintrevquessno = mintrevquessno - 1

            procto_dispquesandansoption(reader(0))

        Else  'There are no more questions of this type to display

            ' With no earlier match, the index and counter are raised by one and control jumps
            ' back to label 2 to run the query again. In unfiltered mode at index 1, the new query
            ' Index < 2 returns question 1 again, and the counter's +1 and -1 cancel out.
            IntPrevQuestionId = mintCurQuesInd
            butprev.Enabled = False

            MsgBox("You are at the First Question", MsgBoxStyle.Information, "Exam Questions")
            mintCurQuesInd = mintCurQuesInd + 1
            mintrevquessno = mintrevquessno + 1
            reader.Close()
            GoTo 2
        End If
        reader.Close()

        ' These run only after the reader is closed, and they refresh the bookmark state and the
        ' notes for the question now shown.
        disp_bookmarkedques()

        fetch_usernotes()

        ' The colour scheme that matches the current panel background is applied again to the
        ' question just displayed.
        If panelques.BackColor = Color.Black Then
            changefrom_whitetoblack()
        ElseIf panelques.BackColor = Color.Snow Then
            changefrom_blacktowhite()
        End If

    End Sub

    ''' <summary>
    ''' Clears the user's selection for the current question after the user confirms, using the
    ''' routine for its question type. Types not listed only get the colour change below.
    ''' </summary>
    Private Sub butreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreset.Click

        Dim msg As MsgBoxResult
        msg = MsgBox("Do you want to reset the answer?", MsgBoxStyle.YesNo)

        If msg = MsgBoxResult.No Then
            Exit Sub
        End If

        ' A white show-answer button means the answer is currently shown. Returning it to the
        ' Control colour makes the next click show the answer again instead of hiding it.
        If butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        Select Case strQuestType
            Case "S"
                procto_unchecksingtypans()
            Case "M"
                procto_uncheckmultipletypans()
            Case "TL"
                procto_unchecktestlettypans()
            Case "DT2"
                dispdefaultansfor_dragtype2ques()
            Case "DT3"
                dispdefaultansfor_dragtype3ques()
        End Select

    End Sub


    ''' <summary>
    ''' mblnRevClk stays true only while the review dialog is open. The three filter flags are
    ''' cleared so a later previous-click is not limited to a subset.
    ''' </summary>
    Private Sub butreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreview.Click

        mblnRevClk = True
        If butnext.Enabled = False Then
            butnext.Enabled = True
        End If

        If butprev.Enabled = False Then
            butprev.Enabled = True
        End If

        gblnrevbookmarkques = False
        gblnrevincorrectques = False
        gblnrevunans = False


        setdefaultin_navmode()

        ' Unlike the previous button, this saves the current answer and bookmark without checking
        ' the review or result flags, before the modal review form opens.
        insertupdatetables(strQuestType)
        insert_bookmarktable()
        frmreview.ShowDialog()

        If panelques.BackColor = Color.Black Then
            changefrom_whitetoblack()
        ElseIf panelques.BackColor = Color.Snow Then
            changefrom_blacktowhite()
        End If
        mblnRevClk = False

    End Sub


    ''' <summary>
    ''' The button's background colour is the toggle state. The Control colour means the answer is
    ''' hidden and the next click shows it, while White means it is shown and the next click clears
    ''' it.
    ''' </summary>
    Private Sub butshowans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butshowans.Click

        If butshowans.BackColor = Color.FromKnownColor(KnownColor.Control) Then
            butshowans.BackColor = Color.White

            Select Case strQuestType
                Case "S"
                    show_singletypeans()
                Case "M"
                    show_multipletypeans()
                Case "TL"

                    show_testlettypequesans()
                ' The concatenations give "SIM" and "SML", and those types show no answer here.
                Case Is = "S" & "IM"

                Case Is = "SM" & "L"

                Case "DT2"
                    'To display the answer - Given on DragDrop
                    show_dragdroptype2ans()
                Case "DT3"
                    'To display the answers - Given on DragDrop
                    show_dragtype3ans()

            End Select

        ElseIf butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' The hide branch unchecks what the show routines selected and restores each option's
            ' colours to match the black or snow theme.
            Select Case strQuestType
                Case "S"
                    ' A single-choice question has at most one checked radio button, so the loop
                    ' stops at the first one.
                    Dim m As Integer
                    For m = 0 To intansopt - 1
                        If (rdomcsa(m).Checked = True) Then
                            rdomcsa(m).Checked = False
                            If (panelques.BackColor = Color.Black) Then
                                rdomcsa(m).BackColor = Color.Black
                                lblmcsaans(m).BackColor = Color.Black
                                lblmcsaans(m).ForeColor = Color.White
                            ElseIf (panelques.BackColor = Color.Snow) Then
                                rdomcsa(m).BackColor = Color.Snow
                                lblmcsaans(m).BackColor = Color.Snow
                                lblmcsaans(m).ForeColor = Color.Black
                            End If
                            Exit For
                        End If
                    Next
                ' Several boxes can be checked, so every checked one is cleared. The labels share
                ' the checkbox index.
                Case "M"
                    Dim m As Integer
                    For m = 0 To intansopt - 1
                        If (chkmcma(m).CheckState = CheckState.Checked) Then
                            chkmcma(m).CheckState = CheckState.Unchecked
                            If (panelques.BackColor = Color.Black) Then
                                chkmcma(m).BackColor = Color.Black
                                lblmcsaans(m).BackColor = Color.Black
                                lblmcsaans(m).ForeColor = Color.White
                            ElseIf (panelques.BackColor = Color.Snow) Then
                                chkmcma(m).BackColor = Color.Snow
                                lblmcsaans(m).BackColor = Color.Snow
                                lblmcsaans(m).ForeColor = Color.Black
                            End If
                        End If
                    Next
                ' subqtype chooses radio buttons or checkboxes for the testlet. The colours here
                ' follow panelansoption rather than panelques.
                Case "TL"
                    'When the flag is set to single type test letque

                    If subqtype = "S" Then
                        For m As Integer = 0 To (UBound(rdotestsim))

                            If (rdotestsim(m).Checked = True) Then
                                rdotestsim(m).Checked = False
                                If (panelansoption.BackColor = Color.Black) Then
                                    rdotestsim(m).BackColor = Color.Black
                                ElseIf (panelansoption.BackColor = Color.Snow) Then
                                    rdotestsim(m).BackColor = Color.Snow
                                End If
                                Exit For
                            End If
                        Next
                        'When the flag is set to multiple type test letque
                    ElseIf subqtype = "M" Then
                        For i As Integer = 0 To (UBound(chktestsim))
                            If (chktestsim(i).CheckState = CheckState.Checked) Then
                                chktestsim(i).CheckState = CheckState.Unchecked

                                If (panelansoption.BackColor = Color.Black) Then
                                    chktestsim(i).BackColor = Color.Black
                                ElseIf (panelansoption.BackColor = Color.Snow) Then
                                    chktestsim(i).BackColor = Color.Snow
                                End If
                            End If
                        Next
                    End If
                    ' Hiding a testlet answer also sets the stored selections and sub-question
                    ' scores for gintqid to zero.
                    Dim cmdtlanswipes As New OleDbCommand("update Testlet_ScAns set AnsSel=0 where Qid=?", con)
                    cmdtlanswipes.Parameters.AddWithValue("@Qid", CInt(gintqid))
                    cmdtlanswipes.ExecuteNonQuery()

                    Dim cmdupd_testletscore As New OleDbCommand("update Testlet_ScsubQus set score=0 where Qid=?", con)
                    cmdupd_testletscore.Parameters.AddWithValue("@Qid", CInt(gintqid))
                    cmdupd_testletscore.ExecuteNonQuery()
                Case "DT2"
                    dispdefaultansfor_dragtype2ques()
                Case "DT3"
                    dispdefaultansfor_dragtype3ques()


            End Select
        End If


    End Sub


    ''' <summary>
    ''' mblnsimclk stays true while any simulator window is open.
    ''' </summary>
    Private Sub butsimulator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsimulator.Click

        mblnsimclk = True
        Select Case strQuestType
            Case Is = "S" & "IM"

                ' Setting the My.Forms default instance to Nothing disposes it, so ShowDialog
                ' builds a new form for this question.
                My.Forms.frmsimulator = Nothing
                frmsimulator.ShowDialog()

            Case Is = "SM" & "L"
                Cursor = Cursors.WaitCursor

                My.Forms.frmsimlet = Nothing
                frmsimlet.ShowDialog()

                Cursor = Cursors.Default

            Case "DT1"
                Cursor = Cursors.WaitCursor
                Dim frmdr As New frmDragandDropImage
                frmdr.WindowState = mywindowstate
                frmdr.ShowDialog()
                Cursor = Cursors.Default
            Case "SIM2"
                populate_simulator2typequestion()
        End Select

        ' After the type-specific window, an exhibit path that is neither empty nor "NA" also
        ' opens frmflashsim1.
        If strexhibitpath <> "" And strexhibitpath <> "NA" Then
            Dim frmflash As New frmflashsim1

            frmflash.ShowDialog()

        End If

        mblnsimclk = False


    End Sub

#End Region

    ''' <summary>
    ''' Fills a clsnetworkplus object with the database path, question id, font size, file paths
    ''' from simulator1qus and flags that control whether the answer and explanation are revealed,
    ''' then hands control to it through callingmainform.
    ''' </summary>
    Private Sub populate_simulator2typequestion()

        Dim blnuserres As Boolean = False
        Dim blncorans As Boolean = False
        Dim strexpln As String = ""
        Cursor = Cursors.WaitCursor
        Dim intwinstate As Integer
        Dim objsimulator As New dllnetworkplus.clsnetworkplus
        objsimulator.getdatabase_path = CStr(App_path())
        objsimulator.fetch_curqid = gintqid
        objsimulator.fetch_curfontsize = gintfontsize
        objsimulator.fetch_userresultstatus = checkuser_results()

        ' The configuration path comes from column 6 when that column is not "NA" and from column
        ' 5 otherwise.
        If checkuser_results() = True Then
            objsimulator.fetch_expfilepath = fetch_conffilepath("c1")
        Else
            objsimulator.fetch_expfilepath = fetch_conffilepath("c")
        End If

        objsimulator.fetch_networkinstructions = fetch_conffilepath("q")

        ' These values are provisional, because the mode checks below overwrite fetch_corans.
        If gblnResOpen = True Or gblnrevbutclk = True Then
            blnuserres = True
            blncorans = True
            objsimulator.fetch_userresultstatus1 = blnuserres
            objsimulator.fetch_corans = blncorans
        Else
            blnuserres = False
            blncorans = False
            objsimulator.fetch_userresultstatus1 = blnuserres
            objsimulator.fetch_corans = blncorans
        End If

        ' In practice mode the explanation is always given, and "NA" is turned into an empty
        ' string. In exam mode it is given only when results are open or review was clicked. In
        ' either case, when results are open, fetch_corans becomes False only if
        ' checkansfor_simulator2typeques returns True.
        If gblnExamMode = False Then
            strexpln = fetch_conffilepath("e")
            If strexpln = "NA" Then
                strexpln = ""
            End If
            objsimulator.fetch_networkexplanation = strexpln
            blncorans = True
            If gblnResOpen = True Then
                If checkansfor_simulator2typeques() = False Then
                    blncorans = True
                Else
                    blncorans = False
                End If
            End If
            objsimulator.fetch_corans = blncorans
        ElseIf gblnExamMode = True Then
            If gblnResOpen = False And gblnrevbutclk = False Then
                strexpln = ""
                objsimulator.fetch_networkexplanation = strexpln
                blncorans = False
                objsimulator.fetch_corans = blncorans
            ElseIf gblnResOpen = True Or gblnrevbutclk = True Then
                strexpln = fetch_conffilepath("e")
                If strexpln = "NA" Then
                    strexpln = ""
                End If
                objsimulator.fetch_networkexplanation = strexpln
                blncorans = True
                If gblnResOpen = True Then
                    If checkansfor_simulator2typeques() = False Then
                        blncorans = True
                    Else
                        blncorans = False
                    End If
                End If
                objsimulator.fetch_corans = blncorans
            End If
        End If

        ' Maps the window state to 2 for maximized, 1 for minimized and 0 for normal, for the
        ' external object.
        If WindowState = FormWindowState.Maximized Then
            intwinstate = 2
        ElseIf WindowState = FormWindowState.Minimized Then
            intwinstate = 1
        ElseIf WindowState = FormWindowState.Normal Then
            intwinstate = 0
        End If

        objsimulator.fetch_curwindowstate = intwinstate
        objsimulator.getfiles_path = My.Application.Info.DirectoryPath
        objsimulator.callingmainform()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns True only when column 6 is not "NA" and column 4 equals "yes". With no row, column 6
    ''' stays "" and the status stays "", so the result is False.
    ''' </summary>
    Private Function checkansfor_simulator2typeques() As Boolean

        Dim reader As OleDbDataReader
        Dim strcorans As String = ""
        Dim strstatus As String = ""
        Dim cmdsimulator As New OleDbCommand("select * from simulator1qus where qid=?", con)
        cmdsimulator.Parameters.AddWithValue("@qid", CInt(gintqid))
        reader = cmdsimulator.ExecuteReader
        If reader.HasRows = True Then
            reader.Read()
            strcorans = reader(6)
            strstatus = reader(4)
        End If
        reader.Close()

        If strcorans <> "NA" And strstatus = "yes" Then
            checkansfor_simulator2typeques = True
        Else
            checkansfor_simulator2typeques = False
        End If

    End Function

    ''' <summary>
    ''' With no row, strcorans stays "", which is not "NA", so the result is True.
    ''' </summary>
    Private Function checkuser_results() As Boolean

        Dim reader As OleDbDataReader
        Dim strcorans As String = ""
        Dim cmdsimulator As New OleDbCommand("select * from simulator1qus where qid=?", con)
        cmdsimulator.Parameters.AddWithValue("@qid", CInt(gintqid))
        reader = cmdsimulator.ExecuteReader
        If reader.HasRows = True Then
            reader.Read()
            strcorans = reader(6)
        End If
        reader.Close()

        If strcorans <> "NA" Then
            checkuser_results = True
        Else
            checkuser_results = False
        End If

    End Function

    ''' <summary>
    ''' Maps a code letter to a column of the question's simulator1qus row: "c" to 5, "q" to 1, "e"
    ''' to 2 and "c1" to 6. An unknown code or a missing row returns "".
    ''' </summary>
    Private Function fetch_conffilepath(ByVal strtemp As String) As String

        Dim reader As OleDbDataReader
        Dim strpath As String = ""
        Dim cmdsimulator As New OleDbCommand("select * from simulator1qus where qid=?", con)
        cmdsimulator.Parameters.AddWithValue("@qid", CInt(gintqid))
        reader = cmdsimulator.ExecuteReader
        If reader.HasRows = True Then
            reader.Read()
            If strtemp = "c" Then
                strpath = reader(5)
            ElseIf strtemp = "q" Then
                strpath = reader(1)
            ElseIf strtemp = "e" Then
                strpath = reader(2)
            ElseIf strtemp = "c1" Then
                strpath = reader(6)
            End If
        End If
        reader.Close()

        fetch_conffilepath = strpath

    End Function

#Region "FONT SIZE BUTTON"

    ''' <summary>
    ''' strsize, prevstrsize and gintfontsize all take the new size. The question label is re-fonted
    ''' for every listed type except TL, whose routine sets its own fonts.
    ''' </summary>
    Private Sub butfont10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butfont10.Click

        strsize = 10
        prevstrsize = strsize
        gintfontsize = strsize

        If strQuestType = "S" Or strQuestType = "M" Or strQuestType = "SIM" Or strQuestType = "SML" Or strQuestType = "DT2" Or strQuestType = "DT3" Or strQuestType = "SIM1" Or strQuestType = "DT1" Or strQuestType = "SIM2" Then
            lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)

        End If


        Select Case strQuestType
            Case "S"
                setfontsizeforsingtypeques()
            Case "M"
                setfontsizeformultipletypeques()
            Case "TL"
                setfontfortestlettypeques()
            Case "DT2", "DT3"
                setfontfor_dragtype2ques()
        End Select


    End Sub

    ''' <summary>
    ''' Records the longest question text so far and that label's width and height. Only strictly
    ''' longer text replaces the record, so among ties the first label wins.
    ''' </summary>
    Private Sub checkfordragtype2quslen(ByVal qi As Integer)

        Dim currlen As Integer
        currlen = Len(lbldragtype2qus(qi).Text)

        If currlen > tmpmaxquslen Then
            tmpmaxquslen = currlen
            mxquswt = lbldragtype2qus(qi).Width
            mxqusht = lbldragtype2qus(qi).Height
        End If

    End Sub

    ''' <summary>
    ''' The label is given the dragarray text for a moment so its Width and Height are read with
    ''' that text in place. Its original text is then put back.
    ''' </summary>
    Private Sub checkfordragtype2anslen(ByVal qj As Integer)

        Dim currlen As Integer
        Dim str As String = ""
        str = lbldragtype2ans(qj).Text

        currlen = Len(dragarray(qj))

        lbldragtype2ans(qj).Text = dragarray(qj)


        If currlen > tmpmaxanslen Then
            tmpmaxanslen = currlen
            mxanswt = lbldragtype2ans(qj).Width
            mxansht = lbldragtype2ans(qj).Height
        End If
        lbldragtype2ans(qj).Text = str

    End Sub

    ''' <summary>
    ''' An exhibit path ending in "swf" after the first dot shows the simulator button. Any other
    ''' path except "NA" loads an image from the application folder and places it under the
    ''' question. A path with no dot makes index 1 out of range, and the Catch reports that in a
    ''' message box.
    ''' </summary>
    Private Sub fetchexhibitforsandmques()

        Try

            If strexhibitpath <> "NA" Then

                If (Split(strexhibitpath, ".")(1) = "swf") Then
                    butsimulator.Visible = True
                    butsimulator.Text = "Si&mulator"
                Else
                    pictestletques.Visible = True

                    Dim tempPath As String
                    tempPath = IO.Path.Combine(My.Application.Info.DirectoryPath, strexhibitpath)
                    pictestletques.Load(tempPath)

                    pictestletques.SizeMode = PictureBoxSizeMode.AutoSize
                    setlocationforexhibit()
                End If
            Else
                pictestletques.Visible = False

            End If

            Exit Sub

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' The flash-card button is changed only in practice mode, and exam mode leaves it as it was.
    ''' </summary>
    Private Sub fetch_explnforques(ByVal strflashcard As String)

        If gblnExamMode = False Then
            If strflashcard <> "NA" Then
                butflashcard.Visible = True
                butflashcard.Enabled = True
            Else
                butflashcard.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' The exhibit is placed at the question label's left edge, 10 pixels below its bottom.
    ''' </summary>
    Private Sub setlocationforexhibit()

        pictestletques.Left = lblmcsaques.Left
        pictestletques.Top = lblmcsaques.Top + lblmcsaques.Height + 10

    End Sub

    ''' <summary>
    ''' Returns column 1 of the tblhtmlfilepath row for the question id. With no row, the function
    ''' is never assigned and returns Nothing.
    ''' </summary>
    Private Function checkforhtmlexpln(ByVal intqqid As Integer) As String

        Dim cmdinsert As New OleDbCommand("select * from tblhtmlfilepath where Qid=?", con)
        cmdinsert.Parameters.AddWithValue("@Qid", intqqid)
        Dim reader As OleDbDataReader
        reader = cmdinsert.ExecuteReader
        If reader.HasRows = True Then
            reader.Read()
            checkforhtmlexpln = reader(1)
        End If
        reader.Close()

    End Function


    ''' <summary>
    ''' Behaves like the 10-point button but with size 12.
    ''' </summary>
    Private Sub butfont12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butfont12.Click

        strsize = 12
        prevstrsize = strsize
        gintfontsize = strsize

        If strQuestType = "S" Or strQuestType = "M" Or strQuestType = "SIM" Or strQuestType = "SML" Or strQuestType = "DT2" Or strQuestType = "DT3" Or strQuestType = "SIM1" Or strQuestType = "SIM2" Or strQuestType = "DT1" Then
            lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
        End If

        Select Case strQuestType
            Case "S"
                setfontsizeforsingtypeques()
            Case "M"
                setfontsizeformultipletypeques()
            Case "TL"
                setfontfortestlettypeques()
            Case "DT2", "DT3"
                setfontfor_dragtype2ques()
        End Select


    End Sub

    ''' <summary>
    ''' Behaves like the 10-point button but with size 14.
    ''' </summary>
    Private Sub butfont14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butfont14.Click

        strsize = 14
        prevstrsize = strsize
        gintfontsize = strsize

        If strQuestType = "S" Or strQuestType = "M" Or strQuestType = "SIM" Or strQuestType = "SML" Or strQuestType = "DT2" Or strQuestType = "DT3" Or strQuestType = "SIM1" Or strQuestType = "SIM2" Or strQuestType = "DT1" Or strQuestType = "SIM2" Then
            lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
        End If
        Select Case strQuestType
            Case "S"
                setfontsizeforsingtypeques()
            Case "M"
                setfontsizeformultipletypeques()
            Case "TL"
                setfontfortestlettypeques()
            Case "DT2", "DT3"
                setfontfor_dragtype2ques()
        End Select

    End Sub

#End Region

End Class
