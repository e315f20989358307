' Runs the exam countdown clock and the review navigation of the exam form, and re-lays out the
' answer controls when the font size or scroll position changes. load_time turns the exam length
' in minutes into hours, minutes and seconds, then tmrexamtime_Tick counts them down, copies the
' formatted time to whichever child window is open, and on expiry hands off to
' proctoclose_openedform, which saves the current answer and opens the grade report. The review
' routines query the QuestIds table for bookmarked, unanswered or incorrect questions, set the
' current index and review counters, and display the first match, or the first question by Index
' when none match. The layout routines stack controls downward, placing each one from the Top plus
' Height of the control above it.
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    'Seconds handle added

    Private Sub vscrques_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        ' Restacks the answer controls of the current question type. For "S" and "M" the first
        ' answer label goes 10 pixels below the question label and each later one 5 pixels below
        ' the previous label; the option button or check box sits 5 pixels below its label's top
        ' at font sizes 12 and 14, and 2 pixels below at other sizes. Example: a question label
        ' with Top 40 and Height 60 puts the first answer at Top 110 and, at size 12, its button
        ' at Top 115.
        Dim intcnt, intcntrev, intcntvis As Integer
        If strQuestType = "S" Or strQuestType = "M" Then
            If strQuestType = "S" Then
                For intcnt = 0 To intansopt - 1
                    If intcnt = 0 Then
                        lblmcsaans(intcnt).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        If strsize = 12 Or strsize = 14 Then
                            rdomcsa(intcnt).Top = lblmcsaans(intcnt).Top + 5
                        Else
                            rdomcsa(intcnt).Top = lblmcsaans(intcnt).Top + 2
                        End If
                    Else
                        lblmcsaans(intcnt).Top = lblmcsaans(intcnt - 1).Top + lblmcsaans(intcnt - 1).Height + 5
                        If strsize = 12 Or strsize = 14 Then
                            rdomcsa(intcnt).Top = lblmcsaans(intcnt).Top + 5
                        Else
                            rdomcsa(intcnt).Top = lblmcsaans(intcnt).Top + 2
                        End If
                    End If
                Next
            End If
            If strQuestType = "M" Then
                For intcnt = 0 To intansopt - 1
                    If intcnt = 0 Then
                        lblmcsaans(intcnt).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        If strsize = 12 Or strsize = 14 Then
                            chkmcma(intcnt).Top = lblmcsaans(intcnt).Top + 5
                        Else
                            chkmcma(intcnt).Top = lblmcsaans(intcnt).Top + 2
                        End If
                    Else
                        lblmcsaans(intcnt).Top = lblmcsaans(intcnt - 1).Top + lblmcsaans(intcnt - 1).Height + 5
                        If strsize = 12 Or strsize = 14 Then
                            chkmcma(intcnt).Top = lblmcsaans(intcnt).Top + 5
                        Else
                            chkmcma(intcnt).Top = lblmcsaans(intcnt).Top + 2
                        End If
                    End If
                Next
            End If
            ' In review mode the explanation label goes 20 pixels under the last answer label, so
            ' it depends on the answers having been placed by the loops above.
            If gblnrevbutclk Then
                lblexplnrev.Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 20
            End If
        ElseIf strQuestType = "TL" Then
            ' A test-let chains its description, question text and picture from top to bottom with
            ' no gap.
            lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
            pictestletques.Top = lbltestletques.Top + lbltestletques.Height
        ElseIf strQuestType = "DT2" Then
            ' Drag type 2 has ten fixed slots and only visible ones are moved; the first sits 20
            ' pixels under the question, and each later slot measures from the slot before it
            ' whether or not that slot is visible.
            For intcnt = 0 To 9
                If lbldragtype2qus(intcnt).Visible Then
                    If intcnt = 0 Then
                        lbldragtype2qus(intcnt).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                    Else
                        lbldragtype2qus(intcnt).Top = lbldragtype2qus(intcnt - 1).Top + lbldragtype2qus(intcnt - 1).Height + 10
                    End If
                End If
            Next
            For intcnt = 0 To 9
                If lbldragtype2ans(intcnt).Visible Then
                    If intcnt = 0 Then
                        ' The answer column starts level with the first question slot, so each
                        ' answer lines up beside its question.
                        lbldragtype2ans(intcnt).Top = lbldragtype2qus(0).Top
                    Else
                        lbldragtype2ans(intcnt).Top = lbldragtype2ans(intcnt - 1).Top + lbldragtype2ans(intcnt - 1).Height + 10
                    End If
                End If
            Next
            If gblnrevbutclk Then
                intcntrev = 0
                intcntvis = 0
                ' The count of visible question slots locates the last one, which the
                ' correct-answer heading is placed under; with three visible slots it sits 10
                ' pixels below slot 2.
                For intcnt = 0 To 9
                    If lbldragtype2qus(intcnt).Visible Then
                        intcntvis = intcntvis + 1
                    End If
                Next
                lblcoransrev.Top = lbldragtype2qus(intcntvis - 1).Top + lbldragtype2qus(intcntvis - 1).Height + 10
                For intcnt = 0 To 9
                    If lbldragtype2qusrev(intcnt).Visible Then
                        If intcnt = 0 Then
                            lbldragtype2qusrev(intcnt).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                        Else
                            lbldragtype2qusrev(intcnt).Top = lbldragtype2qusrev(intcnt - 1).Top + lbldragtype2qusrev(intcnt - 1).Height + 10
                        End If
                        ' intcntrev counts the visible review rows so that the explanation label
                        ' can be placed under the last of them afterwards.
                        intcntrev = intcntrev + 1
                    End If
                    If lbldragtype2ansrev(intcnt).Visible Then
                        If intcnt = 0 Then
                            lbldragtype2ansrev(intcnt).Top = lbldragtype2qusrev(0).Top
                        Else
                            lbldragtype2ansrev(intcnt).Top = lbldragtype2ansrev(intcnt - 1).Top + lbldragtype2ansrev(intcnt - 1).Height + 10
                        End If
                    End If
                Next
                lblexplnrev.Top = lbldragtype2qusrev(intcntrev - 1).Top + lbldragtype2qusrev(intcntrev - 1).Height + 10
            ElseIf gblnResOpen Then
                ' When results are open instead of review, the correct-answer block is laid out
                ' only if checkansfor_dragdroptype2ques returns False, and the explanation label
                ' is not moved.
                intcntrev = 0
                intcntvis = 0
                If Not checkansfor_dragdroptype2ques() Then
                    For intcnt = 0 To 9
                        If lbldragtype2qus(intcnt).Visible Then
                            intcntvis = intcntvis + 1
                        End If
                    Next
                    lblcoransrev.Top = lbldragtype2qus(intcntvis - 1).Top + lbldragtype2qus(intcntvis - 1).Height + 10
                    For intcnt = 0 To 9
                        If lbldragtype2qusrev(intcnt).Visible Then
                            If intcnt = 0 Then
                                lbldragtype2qusrev(intcnt).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                            Else
                                lbldragtype2qusrev(intcnt).Top = lbldragtype2qusrev(intcnt - 1).Top + lbldragtype2qusrev(intcnt - 1).Height + 10
                            End If
                            intcntrev = intcntrev + 1
                        End If
                        If lbldragtype2ansrev(intcnt).Visible Then
                            If intcnt = 0 Then
                                lbldragtype2ansrev(intcnt).Top = lbldragtype2qusrev(0).Top
                            Else
                                lbldragtype2ansrev(intcnt).Top = lbldragtype2ansrev(intcnt - 1).Top + lbldragtype2ansrev(intcnt - 1).Height + 10
                            End If
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the starting clock from gintExamTime in minutes, taking one minute off and setting
    ''' seconds to 59 so the first display is one second under the full time: 90 gives 1 hour 30
    ''' minutes, shown as 01:29:59.
    ''' </summary>
    Private Sub load_time()
        mintExamHrs = gintExamTime \ 60
        mintExamMins = gintExamTime Mod 60
        mintExamSec = 59
        mintExamMins = mintExamMins - 1
        ' A negative minute count borrows an hour unless results are open: 60 minutes gives 1 and
        ' -1, then 0 and 59, shown as 00:59:59. A zero exam time drives the hours below zero,
        ' which shows the time-up message and returns to the login form for single- or multi-user
        ' mode.
        If mintExamMins < 0 And Not gblnResOpen Then
            mintExamHrs = mintExamHrs - 1
            If mintExamHrs < 0 Then
                MsgBox("TIME UP", MsgBoxStyle.Information, "Exam Time")
                If gblnmuser Then
                    Dim frmmultilogin As New frmmultiuserlogin
                    frmmultilogin.Show()
                Else
                    Dim frmsinglelogin As New frmsingleuser
                    frmsinglelogin.Show()
                End If
                Me.Close()
            Else
                mintExamMins = 59
            End If
        Else
            mintExamSec = 59
        End If

        ' The text values are compared with 10 as numbers, so any single digit gets a leading
        ' zero, for example 5 becomes "05".
        Dim strExamHrs As String = CStr(mintExamHrs)
        Dim strExamMins As String = CStr(mintExamMins)
        Dim strExamSecs As String = CStr(mintExamSec)

        If strExamHrs < 10 Then
            strExamHrs = "0" & strExamHrs
        End If

        If strExamMins < 10 Then
            strExamMins = "0" & strExamMins
        End If

        If strExamSecs < 10 Then
            strExamSecs = "0" & strExamSecs
        End If

        lbltime.Text = strExamHrs & ":" & strExamMins & ":" & strExamSecs
    End Sub

    'Added to display time and check for exam end

    Private Sub tmrexamtime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrexamtime.Tick
        ' Each tick takes one second off. Seconds borrow from minutes and minutes borrow from
        ' hours, with the lower fields reset to 59, so 01:00:00 becomes 00:59:59.
        mintExamSec = mintExamSec - 1
        If mintExamSec < 0 Then

            mintExamMins = mintExamMins - 1
            If mintExamMins < 0 Then

                mintExamHrs = mintExamHrs - 1
                If mintExamHrs < 0 Then

                    ' The timer is switched off before the message box is shown, so the countdown
                    ' stops before the exam is closed through proctoclose_openedform.
                    tmrexamtime.Enabled = False
                    MsgBox("Sorry! You have exceeded the given time. The exam will end now", MsgBoxStyle.Information, "Exam Time...")
                    proctoclose_openedform()

                Else
                    mintExamMins = 59
                    mintExamSec = 59
                End If
            Else
                mintExamSec = 59
            End If
        End If

        Dim strExamHrs As String = CStr(mintExamHrs)
        Dim strExamMins As String = CStr(mintExamMins)
        Dim strExamSecs As String = CStr(mintExamSec)

        If strExamHrs < 10 Then
            strExamHrs = "0" & strExamHrs
        End If

        If strExamMins < 10 Then
            strExamMins = "0" & strExamMins
        End If

        If strExamSecs < 10 Then
            strExamSecs = "0" & strExamSecs
        End If

        lbltime.Text = strExamHrs & ":" & strExamMins & ":" & strExamSecs

        ' The time is copied to one child window only, tested in this order. The simulator flag
        ' updates both the simulator and the simlet windows.
        If mblnExhClk Then
            frmexhibit.lbltime.Text = lbltime.Text
            Exit Sub

        ElseIf mblnRevClk Then
            frmreview.lbltime.Text = lbltime.Text
            Exit Sub

        ElseIf mblnFlashClk Then
            frmflashcard.lbltime.Text = lbltime.Text
            Exit Sub

        ElseIf mblnnotesclk Then
            frmnotes.lbltime.Text = lbltime.Text
            Exit Sub

        ElseIf mblnsimclk Then
            frmsimulator.lbltime.Text = lbltime.Text
            frmsimlet.lbltime.Text = lbltime.Text
            Exit Sub

        End If
    End Sub

    Private Sub proctoclose_openedform()
        ' Only the first open child window found here is closed. Its flag is cleared before its
        ' close handler is called. The grade report then opens in the same window state and this
        ' form is disposed.
        ' The answer and bookmark of the question shown are saved first, as End Exam saves them.
        insert_bookmarktable()
        ' The save uses strQuestType, so it has to run before any child close handler or disposal
        ' changes the shown question.
        insertupdatetables(strQuestType)
        If mblnExhClk Then

            mblnExhClk = False
            frmexhibit.butclose_Click(Nothing, New System.EventArgs)
            Dim frmrep As New frmgrade
            frmrep.WindowState = mywindowstate
            frmrep.Show()
            Me.Dispose()
            Exit Sub
        ElseIf mblnFlashClk Then
            mblnFlashClk = False
            frmflashcard.butclose_Click(Nothing, New System.EventArgs)
            Dim frmrep As New frmgrade
            frmrep.WindowState = mywindowstate
            frmrep.Show()
            Me.Dispose()
            Exit Sub
        ElseIf mblnnotesclk Then
            mblnnotesclk = False
            frmnotes.butcancel_Click(Nothing, New System.EventArgs)
            Dim frmrep As New frmgrade
            frmrep.WindowState = mywindowstate
            frmrep.Show()
            Me.Dispose()
            Exit Sub
        ElseIf mblnRevClk Then
            mblnRevClk = False
            frmreview.butclose_Click(Nothing, New System.EventArgs)
            Dim frmrep As New frmgrade
            frmrep.WindowState = mywindowstate
            frmrep.Show()
            Me.Dispose()
            Exit Sub
        ElseIf mblnsimclk Then
            mblnsimclk = False
            ' Under the simulator flag the window closed depends on the question type: "SIM"
            ' closes the simulator, "SML" closes the simlet, and any other type closes neither
            ' before the grade report opens.
            If strQuestType = "SIM" Then
                frmsimulator.butcancel_Click(Nothing, New System.EventArgs)
            ElseIf strQuestType = "SML" Then
                frmsimlet.butclose_Click(Nothing, New System.EventArgs)
            End If
            Dim frmrep As New frmgrade
            frmrep.WindowState = mywindowstate
            frmrep.Show()
            Me.Dispose()
            Exit Sub
        End If

        ' With no child window open, the navigation buttons are disabled before the grade report
        ' is shown and this form is disposed.
        butprev.Enabled = False
        butnext.Enabled = False
        Dim frmgraderep As New frmgrade
        frmgraderep.WindowState = mywindowstate
        frmgraderep.Show()
        Me.Dispose()
    End Sub

    Public Sub procfor_datagrdreviewclk(ByVal intcurqid As Short)
        ' Jumps to the question at a given position. The Index is looked up in QuestIds to find
        ' its QId, the old question's controls are removed, and then the question, its id label,
        ' bookmark state and the user's notes are loaded in turn.
        remove_controls(strQuestType)
        Dim objcmdcrs As New OleDbCommand("SELECT QId FROM QuestIds where " & _
                                          "Index = ?", con)
        objcmdcrs.Parameters.AddWithValue("@Index", CInt(intcurqid))
        Dim objrdrcrs As OleDbDataReader = objcmdcrs.ExecuteReader
        objrdrcrs.Read()
        Dim strqid As Short = objrdrcrs.Item(0)
        objrdrcrs.Close()
        procto_dispquesandansoption(strqid)
        ' The id label shows gintqid and not the QId read above.
        lblqid.Text = CStr(gintqid)
        disp_bookmarkedques()
        fetch_usernotes()

        Exit Sub
    End Sub

    Public Sub review_bookmarkquesonly()
        ' Sets inttotrevqus to the number of bookmarked questions and mintrevquessno to 1 when a
        ' first bookmarked question exists; it stays 0 when the fallback path is taken.
        inttotrevqus = 0
        mintrevquessno = 0
        Dim Strsql As String = "select count(*) from QuestIds where Bookmarked=Yes"
        Dim objcmdrdingbkmquescnt As New OleDbCommand(Strsql, con)
        Dim objrdr As OleDbDataReader = objcmdrdingbkmquescnt.ExecuteReader
        If objrdr.HasRows Then
            objrdr.Read()
            inttotrevqus = objrdr.Item(0)
        End If
        objrdr.Close()

        Dim strsqlind As String = "select Index,Qid from QuestIds where " & _
                                  "Bookmarked=Yes order by Index "
        Dim objcmdrdingbkmquesnext As New OleDbCommand(strsqlind, con)
        objrdr = objcmdrdingbkmquesnext.ExecuteReader
        Dim strqid As Short
        If objrdr.HasRows Then
            objrdr.Read()
            mintCurQuesInd = objrdr.Item(0)
            mintrevquessno = 1
            strqid = objrdr.Item(1)
            ' The first match is bookmarked by definition, so the check box is ticked directly
            ' here.
            chkbookmarkques.CheckState = CheckState.Checked
            objrdr.Close()
        Else
            objrdr.Close()
            MsgBox("Bookmarked questions are not available")
            gblnrevbookmarkques = False
            ' The fallback reads column 0 as Index and column 1 as the QId, so it depends on that
            ' column order in QuestIds.
            Dim strsqlind2 As String = "select * from QuestIds order by Index "
            Dim objcmdrdingbkmquesnext2 As New OleDbCommand(strsqlind2, con)
            objrdr = objcmdrdingbkmquesnext2.ExecuteReader
            If objrdr.HasRows Then
                objrdr.Read()
                mintCurQuesInd = objrdr.Item(0)
                strqid = objrdr.Item(1)
                objrdr.Close()
            End If
        End If

        remove_controls(strQuestType)
        procto_dispquesandansoption(strqid)
        ' Bookmark state is read back from storage only on the fallback path, where the first
        ' question by Index may or may not be bookmarked.
        If mintrevquessno = 0 Then disp_bookmarkedques()
        Exit Sub
    End Sub

    Public Sub review_unansquesonly()
        ' Same pattern as the bookmark review, filtered on Attempted = No. The bookmark state is
        ' always read back because an unanswered question may or may not be bookmarked.
        inttotrevqus = 0
        mintrevquessno = 0
        Dim Strsql As String = "select count(*) from QuestIds where Attempted=No"
        Dim objcmdrdingunansquescnt As New OleDbCommand(Strsql, con)
        Dim objrdr As OleDbDataReader = objcmdrdingunansquescnt.ExecuteReader
        If objrdr.HasRows Then
            objrdr.Read()
            inttotrevqus = objrdr.Item(0)
        End If
        objrdr.Close()

        Dim strsqlind As String = "select Index,Qid from QuestIds where " & _
                                  "Attempted = No order by Index "
        Dim objcmdrdingunansquesnext As New OleDbCommand(strsqlind, con)
        objrdr = objcmdrdingunansquesnext.ExecuteReader
        Dim strqid As Short
        If objrdr.HasRows Then
            objrdr.Read()
            mintCurQuesInd = objrdr.Item(0)
            mintrevquessno = 1
            strqid = objrdr.Item(1)
            objrdr.Close()
        Else
            objrdr.Close()
            Dim strsqlind2 As String = "select * from QuestIds order by Index "
            Dim objcmdrdingunansquesnext2 As New OleDbCommand(strsqlind2, con)
            objrdr = objcmdrdingunansquesnext2.ExecuteReader
            If objrdr.HasRows Then
                objrdr.Read()
                mintCurQuesInd = objrdr.Item(0)
                strqid = objrdr.Item(1)
                objrdr.Close()
            End If
            ' The message comes after the fallback question has been chosen, and gblnrevunans is
            ' cleared so the unanswered filter is turned off.
            MsgBox("Unanswered questions are not available")
            gblnrevunans = False
        End If

        remove_controls(strQuestType)
        procto_dispquesandansoption(strqid)
        disp_bookmarkedques()
        Exit Sub
    End Sub

    Private Sub cleartestsimansoption_controls()

        Dim intcnt As Integer
        Select Case strQuestType

            Case "TL"
                panelansoption.Controls.Remove(modcon.lbltestsimsubques)
                If subqtype = "S" Then
                    For intcnt = 0 To UBound(modcon.rdotestsim)

                        panelansoption.Controls.Remove(modcon.rdotestsim(intcnt))
                    Next
                ElseIf subqtype = "M" Then

                    For intcnt = 0 To UBound(modcon.chktestsim)

                        panelansoption.Controls.Remove(modcon.chktestsim(intcnt))
                    Next

                End If

        End Select

    End Sub
    Public Sub review_incorrectquesonly()
        ' Same pattern again, filtered on Incorrect = Yes, and it also reapplies the screen colour
        ' and display mode after showing the question.
        inttotrevqus = 0
        mintrevquessno = 0
        Dim Strsql As String = "select count(*) from QuestIds where Incorrect=Yes"
        Dim objcmdrdingkincorquescnt As New OleDbCommand(Strsql, con)
        Dim objrdr As OleDbDataReader = objcmdrdingkincorquescnt.ExecuteReader
        If objrdr.HasRows Then
            objrdr.Read()
            inttotrevqus = objrdr.Item(0)
        End If
        objrdr.Close()

        Dim strsqlind As String = "select Index,Qid from QuestIds where Incorrect = Yes order by Index "
        Dim objcmdrdingincorquesnext As New OleDbCommand(strsqlind, con)
        objrdr = objcmdrdingincorquesnext.ExecuteReader
        Dim strqid As Short
        If objrdr.HasRows Then
            objrdr.Read()
            mintCurQuesInd = objrdr.Item(0)
            mintrevquessno = 1
            strqid = objrdr.Item(1)
            objrdr.Close()
        Else
            objrdr.Close()
            MsgBox("Incorrect answered questions are not available")
            Dim strsqlind2 As String = "select * from QuestIds order by Index "
            Dim objcmdrdingunansquesnext2 As New OleDbCommand(strsqlind2, con)
            objrdr = objcmdrdingunansquesnext2.ExecuteReader
            If objrdr.HasRows Then
                objrdr.Read()
                mintCurQuesInd = objrdr.Item(0)
                strqid = objrdr.Item(1)
                objrdr.Close()
            End If
            ' With no incorrect answers, an active incorrect-only filter is simply cleared and the
            ' first question is shown. In plain review mode the review flag is cleared, this form
            ' is disposed and the grade form is shown, returning before any question is displayed.
            If gblnrevincorrectques Then
                gblnrevincorrectques = False
            ElseIf gblnrevbutclk Then
                gblnrevbutclk = False
                Me.Dispose()
                frmgrade.Show()
                Exit Sub
            End If
        End If

        remove_controls(strQuestType)
        procto_dispquesandansoption(strqid)
        disp_bookmarkedques()
        disp_screencoloranddisplaymode()
        Exit Sub
    End Sub
    Private Sub mnuincfont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuincfont.Click
        ' Shows the font-size list above the other controls. The choice is handled in
        ' lstsize_SelectedIndexChanged, which hides the list again.
        lstsize.Visible = True
        lstsize.BringToFront()
        Exit Sub
    End Sub
    Private Sub lstsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstsize.SelectedIndexChanged
        If lstsize.SelectedItem = "Select the Font size" Then  'to clear the stray message in list box
            Exit Sub
        End If
        ' The chosen size is stored in strsize, prevstrsize and gintfontsize, and the layout
        ' routines below read strsize.
        strsize = CInt(lstsize.SelectedItem)
        prevstrsize = strsize
        gintfontsize = strsize
        ' The shared question label is resized only for the listed types. A test-let uses its own
        ' labels, which are resized in setfontfortestlettypeques.
        If strQuestType = "S" Or strQuestType = "M" Or strQuestType = "SIM" Or strQuestType = "SML" _
        Or strQuestType = "DT2" Or strQuestType = "DT3" Or strQuestType = "SIM1" Or strQuestType = "SIM2" _
        Or strQuestType = "DT1" Or strQuestType = "SIM2" Then
            lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                               System.Drawing.FontStyle.Regular)
        End If
        ' Only these types have their answer controls resized and restacked; any other type gets
        ' just the question-label change above.
        Select Case strQuestType
            Case "S" : setfontsizeforsingtypeques()
            Case "M" : setfontsizeformultipletypeques()
            Case "TL" : setfontfortestlettypeques()
            Case "DT2", "DT3" : setfontfor_dragtype2ques()
        End Select

        lstsize.Visible = False

    End Sub
    Private Sub setfontsizeforsingtypeques()
        ' Resizes every option button and answer label and restacks them. The first answer goes 10
        ' pixels below the test-let picture when it is visible, otherwise below the question
        ' label. Each button sits 5 pixels below its label's top at every size, and each label
        ' starts 20 pixels right of its button.
        Dim intcnt As Integer
        For intcnt = 0 To UBound(rdomcsa)
            rdomcsa(intcnt).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                                    System.Drawing.FontStyle.Regular)
            lblmcsaans(intcnt).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                                      System.Drawing.FontStyle.Regular)

            If intcnt = 0 Then
                If pictestletques.Visible = True Then

                    lblmcsaans(intcnt).Top = pictestletques.Top + pictestletques.Height + 10
                    rdomcsa(intcnt).Top = lblmcsaans(intcnt).Top + 5
                    lblmcsaans(intcnt).Left = rdomcsa(intcnt).Left + 20
                Else
                    lblmcsaans(intcnt).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                    rdomcsa(intcnt).Top = lblmcsaans(intcnt).Top + 5
                    lblmcsaans(intcnt).Left = rdomcsa(intcnt).Left + 20
                End If
            Else
                lblmcsaans(intcnt).Top = lblmcsaans(intcnt - 1).Top + lblmcsaans(intcnt - 1).Height + 5
                rdomcsa(intcnt).Top = lblmcsaans(intcnt).Top + 5
                lblmcsaans(intcnt).Left = rdomcsa(intcnt).Left + 20
            End If

        Next
    End Sub
    Private Sub setfontsizeformultipletypeques()
        ' Same as setfontsizeforsingtypeques but for the check boxes of multiple-answer questions;
        ' the label array is walked to the check box array's upper bound.
        Dim intcnt As Integer
        For intcnt = 0 To UBound(chkmcma)
            chkmcma(intcnt).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                                       System.Drawing.FontStyle.Regular)
            lblmcsaans(intcnt).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                                      System.Drawing.FontStyle.Regular)
            If intcnt = 0 Then
                If pictestletques.Visible = True Then
                    lblmcsaans(intcnt).Top = pictestletques.Top + pictestletques.Height + 10
                    chkmcma(intcnt).Top = lblmcsaans(intcnt).Top + 5
                    lblmcsaans(intcnt).Left = chkmcma(intcnt).Left + 20
                Else
                    lblmcsaans(intcnt).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                    chkmcma(intcnt).Top = lblmcsaans(intcnt).Top + 5
                    lblmcsaans(intcnt).Left = chkmcma(intcnt).Left + 20
                End If
            Else
                lblmcsaans(intcnt).Top = lblmcsaans(intcnt - 1).Top + lblmcsaans(intcnt - 1).Height + 5
                chkmcma(intcnt).Top = lblmcsaans(intcnt).Top + 5
                lblmcsaans(intcnt).Left = chkmcma(intcnt).Left + 20
            End If
        Next
    End Sub
    Private Sub setfontfortestlettypeques()
        ' Resizes the test-let labels and rechains description, question and picture with the same
        ' rule as vscrques_Scroll.
        lbltestletques.Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                              System.Drawing.FontStyle.Regular)
        lbltestletquesdes.Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                               System.Drawing.FontStyle.Regular)
        lbltestsimsubques.Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                                 System.Drawing.FontStyle.Regular)
        lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
        pictestletques.Top = lbltestletques.Top + lbltestletques.Height
        Dim intcntd As Integer
        ' The loop ends one before UBound, so the last element of buttestsimques keeps its font.
        For intcntd = 0 To UBound(buttestsimques) - 1
            buttestsimques(intcntd).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                                           System.Drawing.FontStyle.Regular)
        Next

        Dim intcnt As Integer
        ' Only the sub-question option set that subqtype selects is resized; any other value
        ' leaves both sets unchanged.
        If subqtype = "S" Then
            For intcnt = 0 To UBound(rdotestsim)
                rdotestsim(intcnt).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                                          System.Drawing.FontStyle.Regular)
            Next
        ElseIf subqtype = "M" Then
            For intcnt = 0 To UBound(chktestsim)
                chktestsim(intcnt).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, _
                                          System.Drawing.FontStyle.Regular)
            Next
        End If

    End Sub


End Class
