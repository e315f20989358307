' Handles the exam form's menu commands, scroll and resize events, and closing for the question
' panel. The default-font command sets the shared size fields (strsize, prevstrsize, gintfontsize)
' to 12 and then picks a per-type font routine by strQuestType. For drag types,
' setfontfor_dragtype2ques reapplies fonts, calls assignwidthandheight_todragtype2ctls to size the
' controls, and then stacks the review labels under the taller of the question and answer columns.
' The scroll handlers restack controls vertically from their current heights or shift them
' horizontally by the scroll value. Closing asks for confirmation during an exam, saves bookmark
' and answer tables, clears the review flags and opens frmgrade.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores size 12 and copies it into prevstrsize and gintfontsize so every field that holds
    ''' the current size agrees; the size list is hidden first so it does not stay open after the
    ''' choice.
    ''' </summary>
    Private Sub mnusetdeffont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusetdeffont.Click
        lstsize.Visible = False
        strsize = 12
        prevstrsize = strsize
        gintfontsize = strsize
        ' Only the listed types use lblmcsaques as their question text, so only they get its font
        ' reset here; testlet questions are left alone.
        If strQuestType = "S" Or strQuestType = "M" Or strQuestType = "SIM" Or strQuestType = "SML" Or strQuestType = "DT2" Or strQuestType = "DT3" Or strQuestType = "SIM1" Or strQuestType = "SIM2" Or strQuestType = "DT1" Or strQuestType = "SIM2" Then
            lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", CSng(strsize), System.Drawing.FontStyle.Regular)
        End If
        ' Only S, M, TL, DT2 and DT3 need more per-control work; the other types listed above
        ' change just the question label font.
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
    ''' Reapplies the current strsize to the visible drag labels, counts how many are visible in
    ''' each column, and lets the sizing routine work on the new sizes. In review mode, or in
    ''' results mode when the answer check returns False, it then places the correct-answer heading
    ''' and lays out the review columns.
    ''' </summary>
    Private Sub setfontfor_dragtype2ques()
        Dim quscnt, anscnt, i As Integer
        Dim revquscnt, revanscnt As Integer

        revquscnt = 0
        quscnt = 0
        anscnt = 0
        ' Class-level maxima are cleared before the sizing call below, which runs after the fonts
        ' have changed.
        tmpmaxquslen = 0
        tmpmaxanslen = 0

        mxansht = 0
        mxanswt = 0
        mxquswt = 0
        mxqusht = 0
        ' The counts are later used as indexes of the last visible label, so visible labels are
        ' expected to fill the array from index 0; for example, labels 0 to 3 visible gives quscnt
        ' 4, and the last label is lbldragtype2qus(3).
        For i = 0 To 9
            If lbldragtype2qus(i).Visible = True Then
                lbldragtype2qus(i).Font = New System.Drawing.Font("Microsoft Sans Serif", CSng(strsize), System.Drawing.FontStyle.Regular)
                ' AutoSize lets each label grow or shrink to fit its text in the new font before
                ' the sizes are measured.
                lbldragtype2qus(i).AutoSize = True
                quscnt = quscnt + 1
            End If
        Next i
        For i = 0 To 9
            If lbldragtype2ans(i).Visible = True Then
                lbldragtype2ans(i).Font = New System.Drawing.Font("Microsoft Sans Serif", CSng(strsize), System.Drawing.FontStyle.Regular)
                lbldragtype2ans(i).AutoSize = True
                anscnt = anscnt + 1

            End If
        Next i
        ' Must run after the font and AutoSize changes above; the review labels below take their
        ' size from mxquswt and mxqusht.
        assignwidthandheight_todragtype2ctls()
        ' Review mode: the correct-answer heading goes 10 px below the bottom of whichever column
        ' has more visible labels.
        If gblnrevbutclk Then
            lblcoransrev.Font = New System.Drawing.Font("Microsoft Sans Serif", CSng(strsize), System.Drawing.FontStyle.Regular)
            ' Example: 3 questions and 5 answers gives anscnt 5, so the heading goes under
            ' lbldragtype2ans(4); when the counts are equal, the question column is used.
            If anscnt > quscnt Then
                lblcoransrev.Top = lbldragtype2ans(anscnt - 1).Top + lbldragtype2ans(anscnt - 1).Height + 10
            Else
                lblcoransrev.Top = lbldragtype2qus(quscnt - 1).Top + lbldragtype2qus(quscnt - 1).Height + 10
            End If

            ' Review question labels form one column under the heading with 10 px gaps. Each one
            ' has the same mxquswt by mxqusht size, so all the rows line up.
            For i = 0 To 9
                If lbldragtype2qusrev(i).Visible = True Then
                    lbldragtype2qusrev(i).Font = New System.Drawing.Font("Microsoft Sans Serif", CSng(strsize), System.Drawing.FontStyle.Regular)
                    lbldragtype2qusrev(i).Size = New System.Drawing.Size(mxquswt, mxqusht)
                    If i = 0 Then
                        lbldragtype2qusrev(i).Left = lblcoransrev.Left
                        lbldragtype2qusrev(i).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                    Else
                        lbldragtype2qusrev(i).Left = lbldragtype2qusrev(i - 1).Left
                        lbldragtype2qusrev(i).Top = lbldragtype2qusrev(i - 1).Top + lbldragtype2qusrev(i - 1).Height + 10
                    End If
                    revquscnt = revquscnt + 1
                End If
            Next i
            For i = 0 To 9
                If lbldragtype2ansrev(i).Visible = True Then
                    lbldragtype2ansrev(i).Font = New System.Drawing.Font("Microsoft Sans Serif", CSng(strsize), System.Drawing.FontStyle.Regular)
                    ' Answer review labels also use the question maxima, so both review columns
                    ' have cells of the same size.
                    lbldragtype2ansrev(i).Size = New System.Drawing.Size(mxquswt, mxqusht)
                    If i = 0 Then
                        ' The answer column starts 100 px to the right of the first review
                        ' question label, with the same top, so row i of each column is level.
                        lbldragtype2ansrev(i).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100
                        lbldragtype2ansrev(i).Top = lbldragtype2qusrev(0).Top
                    Else
                        lbldragtype2ansrev(i).Left = lbldragtype2ansrev(i - 1).Left
                        lbldragtype2ansrev(i).Top = lbldragtype2ansrev(i - 1).Top + lbldragtype2ansrev(i - 1).Height + 10
                    End If
                    revanscnt = revanscnt + 1
                End If
            Next i
        ElseIf gblnResOpen Then
            revquscnt = 0
            revanscnt = 0

            If strQuestType = "DT2" Then
                If checkansfor_dragdroptype2ques() = False Then

                    lblcoransrev.Font = New System.Drawing.Font("Microsoft Sans Serif", CSng(strsize), System.Drawing.FontStyle.Regular)
                    If anscnt > quscnt Then
                        lblcoransrev.Top = lbldragtype2ans(anscnt - 1).Top + lbldragtype2ans(anscnt - 1).Height + 10
                    Else
                        lblcoransrev.Top = lbldragtype2qus(quscnt - 1).Top + lbldragtype2qus(quscnt - 1).Height + 10
                    End If
                    ' Repeats the review-column layout from the branch above, using the heading
                    ' position that was just set.
                    setfontfordragtype2ctlsinresmode()
                End If
            ElseIf strQuestType = "DT3" Then
                If checkansfor_dragdroptype3ques() = False Then
                    lblcoransrev.Font = New System.Drawing.Font("Microsoft Sans Serif", CSng(strsize), System.Drawing.FontStyle.Regular)
                    If anscnt > quscnt Then
                        lblcoransrev.Top = lbldragtype2ans(anscnt - 1).Top + lbldragtype2ans(anscnt - 1).Height + 10
                    Else
                        lblcoransrev.Top = lbldragtype2qus(quscnt - 1).Top + lbldragtype2qus(quscnt - 1).Height + 10
                    End If
                    setfontfordragtype2ctlsinresmode()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lays out the review question and answer columns exactly as the review-mode branch of
    ''' setfontfor_dragtype2ques does. The caller must already have positioned lblcoransrev and set
    ''' mxquswt and mxqusht, because every position here is chained from them.
    ''' </summary>
    Private Sub setfontfordragtype2ctlsinresmode()
        Dim i As Integer
        Dim revquscnt, revanscnt As Integer
        revquscnt = 0
        revanscnt = 0
        For i = 0 To 9
            If lbldragtype2qusrev(i).Visible = True Then
                lbldragtype2qusrev(i).Font = New System.Drawing.Font("Microsoft Sans Serif", CSng(strsize), System.Drawing.FontStyle.Regular)
                lbldragtype2qusrev(i).Size = New System.Drawing.Size(mxquswt, mxqusht)
                If i = 0 Then
                    lbldragtype2qusrev(i).Left = lblcoransrev.Left
                    lbldragtype2qusrev(i).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                Else
                    lbldragtype2qusrev(i).Left = lbldragtype2qusrev(i - 1).Left
                    lbldragtype2qusrev(i).Top = lbldragtype2qusrev(i - 1).Top + lbldragtype2qusrev(i - 1).Height + 10
                End If
                revquscnt = revquscnt + 1
            End If
        Next i
        For i = 0 To 9
            If lbldragtype2ansrev(i).Visible = True Then
                lbldragtype2ansrev(i).Font = New System.Drawing.Font("Microsoft Sans Serif", CSng(strsize), System.Drawing.FontStyle.Regular)
                lbldragtype2ansrev(i).Size = New System.Drawing.Size(mxquswt, mxqusht)
                If i = 0 Then
                    lbldragtype2ansrev(i).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100
                    lbldragtype2ansrev(i).Top = lbldragtype2qusrev(0).Top
                Else
                    lbldragtype2ansrev(i).Left = lbldragtype2ansrev(i - 1).Left
                    lbldragtype2ansrev(i).Top = lbldragtype2ansrev(i - 1).Top + lbldragtype2ansrev(i - 1).Height + 10
                End If
                revanscnt = revanscnt + 1
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Restacks the question controls from top to bottom after their heights change. Each Top is
    ''' chained from the control above it, so moving lblmcsaques moves everything below it.
    ''' </summary>
    Private Sub vscrques_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i, revquscnt, quscnt, anscnt As Integer
        If strQuestType = "S" Or strQuestType = "M" Then
            If strQuestType = "S" Then
                For i = 0 To intansopt - 1
                    If i = 0 Then
                        lblmcsaans(i).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        ' The radio box offset depends on font size: 5 px for sizes 12 and 14, 2
                        ' px otherwise. For example, strsize 16 puts rdomcsa(0) 2 px below its
                        ' label's top.
                        If strsize = 12 Or strsize = 14 Then
                            rdomcsa(i).Top = lblmcsaans(i).Top + 5
                        Else
                            rdomcsa(i).Top = lblmcsaans(i).Top + 2
                        End If
                    Else
                        ' Options after the first sit 5 px below the previous option label; the
                        ' first option is 10 px below the question.
                        lblmcsaans(i).Top = lblmcsaans(i - 1).Top + lblmcsaans(i - 1).Height + 5
                        If strsize = 12 Or strsize = 14 Then
                            rdomcsa(i).Top = lblmcsaans(i).Top + 5
                        Else
                            rdomcsa(i).Top = lblmcsaans(i).Top + 2
                        End If
                    End If

                Next i
            End If

            If strQuestType = "M" Then
                For i = 0 To intansopt - 1
                    If i = 0 Then
                        lblmcsaans(i).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        If strsize = 12 Or strsize = 14 Then
                            chkmcma(i).Top = lblmcsaans(i).Top + 5
                        Else
                            chkmcma(i).Top = lblmcsaans(i).Top + 2
                        End If
                    Else
                        lblmcsaans(i).Top = lblmcsaans(i - 1).Top + lblmcsaans(i - 1).Height + 5
                        If strsize = 12 Or strsize = 14 Then
                            chkmcma(i).Top = lblmcsaans(i).Top + 5
                        Else
                            chkmcma(i).Top = lblmcsaans(i).Top + 2
                        End If
                    End If

                Next i
            End If
            ' The explanation goes 20 px below the last option, which requires intansopt to be at
            ' least 1.
            If gblnrevbutclk Then
                lblexplnrev.Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 20
            End If
        ElseIf strQuestType = "TL" Then
            ' Testlet parts are stacked with no gap: description, then question text, then
            ' picture.
            lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
            pictestletques.Top = lbltestletques.Top + lbltestletques.Height
        ElseIf strQuestType = "DT2" Then
            ' Only DT2 is restacked here. Questions start 20 px under the question text, and the
            ' answer column starts level with the first question.
            For i = 0 To 9
                If lbldragtype2qus(i).Visible = True Then
                    If i = 0 Then
                        lbldragtype2qus(i).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                    Else
                        lbldragtype2qus(i).Top = lbldragtype2qus(i - 1).Top + lbldragtype2qus(i - 1).Height + 10
                    End If
                End If
            Next i
            For i = 0 To 9
                If lbldragtype2ans(i).Visible = True Then
                    If i = 0 Then
                        lbldragtype2ans(i).Top = lbldragtype2qus(0).Top
                    Else
                        lbldragtype2ans(i).Top = lbldragtype2ans(i - 1).Top + lbldragtype2ans(i - 1).Height + 10
                    End If
                End If
            Next i
            If gblnrevbutclk Then
                revquscnt = 0
                quscnt = 0
                anscnt = 0
                ' One pass counts both columns so the heading can go under the longer one, as in
                ' setfontfor_dragtype2ques.
                For i = 0 To 9
                    If lbldragtype2qus(i).Visible = True Then
                        quscnt = quscnt + 1
                    End If
                    If lbldragtype2ans(i).Visible = True Then
                        anscnt = anscnt + 1
                    End If
                Next i

                If anscnt > quscnt Then
                    lblcoransrev.Top = lbldragtype2ans(anscnt - 1).Top + lbldragtype2ans(anscnt - 1).Height + 10
                Else
                    lblcoransrev.Top = lbldragtype2qus(quscnt - 1).Top + lbldragtype2qus(quscnt - 1).Height + 10
                End If
                For i = 0 To 9
                    If lbldragtype2qusrev(i).Visible = True Then
                        If i = 0 Then
                            lbldragtype2qusrev(i).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                        Else
                            lbldragtype2qusrev(i).Top = lbldragtype2qusrev(i - 1).Top + lbldragtype2qusrev(i - 1).Height + 10
                        End If
                        revquscnt = revquscnt + 1
                    End If
                    If lbldragtype2ansrev(i).Visible = True Then
                        If i = 0 Then
                            lbldragtype2ansrev(i).Top = lbldragtype2qusrev(0).Top
                        Else
                            lbldragtype2ansrev(i).Top = lbldragtype2ansrev(i - 1).Top + lbldragtype2ansrev(i - 1).Height + 10
                        End If
                    End If
                Next i
                ' revquscnt equals the number of visible review question labels, so the
                ' explanation goes under the last one; the answer column does not affect where it
                ' goes.
                lblexplnrev.Top = lbldragtype2qusrev(revquscnt - 1).Top + lbldragtype2qusrev(revquscnt - 1).Height + 10
            ElseIf gblnResOpen Then
                ' In results mode the heading keeps its current Top, and only the review labels
                ' are rechained below it.
                If checkansfor_dragdroptype2ques() = False Then
                    revquscnt = 0
                    quscnt = 0
                    For i = 0 To 9
                        If lbldragtype2qus(i).Visible = True Then
                            quscnt = quscnt + 1
                        End If
                    Next i
                    For i = 0 To 9
                        If lbldragtype2qusrev(i).Visible = True Then
                            If i = 0 Then
                                lbldragtype2qusrev(i).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                            Else
                                lbldragtype2qusrev(i).Top = lbldragtype2qusrev(i - 1).Top + lbldragtype2qusrev(i - 1).Height + 10
                            End If
                            revquscnt = revquscnt + 1
                        End If
                        If lbldragtype2ansrev(i).Visible = True Then
                            If i = 0 Then
                                lbldragtype2ansrev(i).Top = lbldragtype2qusrev(0).Top
                            Else
                                lbldragtype2ansrev(i).Top = lbldragtype2ansrev(i - 1).Top + lbldragtype2ansrev(i - 1).Height + 10
                            End If
                        End If
                    Next i

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only closes started by the user are handled. During an exam (neither results nor review
    ''' mode), answering No cancels the close and leaves the form open.
    ''' </summary>
    Private Sub frmexam_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim cancel As Boolean = e.Cancel
        If e.CloseReason = CloseReason.UserClosing Then
            If gblnResOpen = False And gblnrevbutclk = False Then
                If MsgBox("Do you want to end the exam?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    cancel = True
                    e.Cancel = cancel
                    Exit Sub
                End If
            End If
            ' In results mode the form is disposed at this point, before the grade form is opened
            ' below.
            If gblnResOpen = True Then
                Me.Dispose(False)
            End If
            ' Bookmarks and answers are saved only in exam mode, and only after the user has
            ' confirmed.
            If gblnrevbutclk = False And gblnResOpen = False Then
                insert_bookmarktable()
                insertupdatetables(strQuestType)
            End If
            ' All four review flags are cleared before the grade form is shown.
            gblnrevbookmarkques = False
            gblnrevincorrectques = False
            gblnrevunans = False
            gblnrevbutclk = False

            ' The grade form takes the stored window state, so it opens maximized or normal in the
            ' same way.
            Dim frm As New frmgrade
            frm.WindowState = mywindowstate
            frm.Show()
            Me.Dispose(False)
            ' cancel still holds the incoming e.Cancel value here, because it is set True only on
            ' the path that exits early.
            e.Cancel = cancel
        End If
    End Sub
    ''' <summary>
    ''' The user count is saved first. Application.Exit raises FormClosing with CloseReason
    ''' ApplicationExitCall, so the confirmation and saving in frmexam_FormClosing are skipped.
    ''' </summary>
    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        procto_saveusercount()
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Shifts the controls left by the scroll position while keeping a 10 px margin. For example,
    ''' NewValue 30 puts the boxes at Left -20 and their answer labels at 0, 20 px to the right.
    ''' </summary>
    Private Sub hscrques_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        Dim i As Integer
        If strQuestType = "S" Then
            lblmcsaques.Left = -(e.NewValue) + 10

            For i = 0 To (intansopt - 1)
                rdomcsa(i).Left = -(e.NewValue) + 10
            Next i
            For i = 0 To (intansopt - 1)
                lblmcsaans(i).Left = rdomcsa(i).Left + 20
            Next i
            If gblnrevbutclk Then
                lblexplnrev.Left = -(e.NewValue) + 10
            End If
        ElseIf strQuestType = "M" Then
            lblmcsaques.Left = -(e.NewValue) + 10

            For i = 0 To (intansopt - 1)
                chkmcma(i).Left = -(e.NewValue) + 10
            Next i
            For i = 0 To (intansopt - 1)
                lblmcsaans(i).Left = chkmcma(i).Left + 20
            Next i
            If gblnrevbutclk Then
                lblexplnrev.Left = -(e.NewValue) + 10
            End If
        ElseIf strQuestType = "TL" Then
            lbltestletques.Left = -(e.NewValue) + 10
        End If
    End Sub

    ''' <summary>
    ''' The new scroll value is not passed in, so this only re-aligns each answer label 20 px to the
    ''' right of its box.
    ''' </summary>
    Private Sub hscrques_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        If strQuestType = "S" Then
            For i = 0 To (intansopt - 1)
                lblmcsaans(i).Left = rdomcsa(i).Left + 20
            Next i
        ElseIf strQuestType = "M" Then
            For i = 0 To (intansopt - 1)
                lblmcsaans(i).Left = chkmcma(i).Left + 20
            Next i
        End If
    End Sub

    Private Sub lblfeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblfeedback.Click
        Dim frmsenfed As New frmsendfeedback
        frmsenfed.ShowDialog()
    End Sub

    ''' <summary>
    ''' Places the question-number label 25 px above the subquestion label and puts the row of
    ''' subquestion buttons on the same Top.
    ''' </summary>
    Private Sub vscransoption_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        Dim i, j As Integer
        lblselquesnum.Top = lbltestsimsubques.Top - lblselquesnum.Height - 25
        For i = 0 To UBound(buttestsimques) - 1
            buttestsimques(i).Top = lblselquesnum.Top
        Next i

        Select Case strQuestType
            ' Testlet options are stacked with no gaps directly under the subquestion label: radio
            ' buttons for single-answer subquestions (S) and check boxes for multiple-answer ones
            ' (M).
            Case "TL"
                If subqtype = "S" Then
                    For j = 0 To UBound(rdotestsim)
                        If j = 0 Then
                            rdotestsim(j).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                        Else
                            rdotestsim(j).Top = rdotestsim(j - 1).Top + rdotestsim(j - 1).Height
                        End If
                    Next j
                ElseIf subqtype = "M" Then
                    For j = 0 To UBound(chktestsim)
                        If j = 0 Then
                            chktestsim(j).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                        Else
                            chktestsim(j).Top = chktestsim(j - 1).Top + chktestsim(j - 1).Height
                        End If
                    Next j
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Has the same body as vscransoption_Scroll, so layout changes must be made in both handlers.
    ''' </summary>
    Private Sub vscransoption_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i, j As Integer
        lblselquesnum.Top = lbltestsimsubques.Top - lblselquesnum.Height - 25
        For i = 0 To UBound(buttestsimques) - 1
            buttestsimques(i).Top = lblselquesnum.Top
        Next i
        Select Case strQuestType
            Case "TL"
                If subqtype = "S" Then
                    For j = 0 To UBound(rdotestsim)
                        If j = 0 Then
                            rdotestsim(j).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                        Else
                            rdotestsim(j).Top = rdotestsim(j - 1).Top + rdotestsim(j - 1).Height
                        End If
                    Next j
                ElseIf subqtype = "M" Then
                    For j = 0 To UBound(chktestsim)
                        If j = 0 Then
                            chktestsim(j).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                        Else
                            chktestsim(j).Top = chktestsim(j - 1).Top + chktestsim(j - 1).Height
                        End If
                    Next j
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Prints the form's client area. It chooses A4 landscape when the printer lists A4; otherwise
    ''' the printer's default paper size and orientation are kept.
    ''' </summary>
    Private Sub mnuprintpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuprintpage.Click
        lstsize.Visible = False
        With PrintForm1
            .PrintAction = Drawing.Printing.PrintAction.PrintToPrinter

            Dim i As Integer
            For i = 0 To .PrinterSettings.PaperSizes.Count - 1
                If .PrinterSettings.PaperSizes(i).Kind = PaperKind.A4 Then
                    Dim PaperSize As PaperSize = .PrinterSettings.PaperSizes(i)
                    .PrinterSettings.DefaultPageSettings.PaperSize = PaperSize
                    'Page orientation
                    .PrinterSettings.DefaultPageSettings.Landscape = True
                    Exit For 'Exit loop if papersize was found
                End If
            Next
            'Margins
            Dim PrintMargin As New Margins
            ' Margins are in hundredths of an inch, so 100 gives a 1 inch margin on each side.
            PrintMargin.Left = 100
            PrintMargin.Right = 100
            PrintMargin.Top = 100
            PrintMargin.Bottom = 100

            'Set the margin of PaperSize
            .PrinterSettings.DefaultPageSettings.Margins = PrintMargin

            .Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.ClientAreaOnly)

        End With
    End Sub

    ''' <summary>
    ''' Opening a top-level menu hides the font size list so it does not stay over the form.
    ''' </summary>
    Private Sub FileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.Click
        If lstsize.Visible = True Then
            lstsize.Visible = False
        End If
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        If lstsize.Visible = True Then
            lstsize.Visible = False
        End If
    End Sub

    Private Sub mnuhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuhelp.Click
        If lstsize.Visible = True Then
            lstsize.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' After a resize, label widths are capped to the panel: 50 px narrower for the question and 80
    ''' px for the answers. A height of 0 means no height limit; for example, a 600 px panel gives
    ''' 550 and 520.
    ''' </summary>
    Private Sub frmexam_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If strQuestType = "S" Or strQuestType = "M" Then
            lblmcsaques.MaximumSize = New System.Drawing.Size(panelques.Width - 50, 0)
            For i As Integer = 0 To UBound(lblmcsaans)
                lblmcsaans(i).MaximumSize = New System.Drawing.Size(panelques.Width - 80, 0)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Clears the first checked radio button and stops there, since only one can be checked. Its
    ''' colours are reset to match the panel's black or snow theme; with any other panel colour the
    ''' colours are left unchanged.
    ''' </summary>
    Private Sub procto_unchecksingtypans()

        Dim i As Integer
        For i = 0 To intansopt - 1
            If rdomcsa(i).Checked = True Then
                rdomcsa(i).Checked = False
                If panelques.BackColor = Color.Black Then
                    rdomcsa(i).BackColor = Color.Black
                    lblmcsaans(i).BackColor = Color.Black
                    lblmcsaans(i).ForeColor = Color.White
                ElseIf panelques.BackColor = Color.Snow Then
                    rdomcsa(i).BackColor = Color.Snow
                    lblmcsaans(i).BackColor = Color.Snow
                    lblmcsaans(i).ForeColor = Color.Black
                End If
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Unlike the single-answer version, there is no early exit, so every checked box is cleared
    ''' and recoloured to the panel's theme.
    ''' </summary>
    Private Sub procto_uncheckmultipletypans()
        Dim i As Integer
        For i = 0 To intansopt - 1
            If chkmcma(i).CheckState = CheckState.Checked Then
                chkmcma(i).CheckState = CheckState.Unchecked
                If panelques.BackColor = Color.Black Then
                    chkmcma(i).BackColor = Color.Black
                    lblmcsaans(i).BackColor = Color.Black
                    lblmcsaans(i).ForeColor = Color.White
                ElseIf panelques.BackColor = Color.Snow Then
                    chkmcma(i).BackColor = Color.Snow
                    lblmcsaans(i).BackColor = Color.Snow
                    lblmcsaans(i).ForeColor = Color.Black
                End If

            End If
        Next i
    End Sub

End Class
