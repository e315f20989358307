' Re-lays out the exam form's question panel whenever the window is restored or maximized, by
' catching resize messages in WndProc and branching on the question-type code in strQuestType.
' Choice-type layouts stack answer labels under the question text or the exhibit picture, and
' testlet layouts cap label widths and chain the description, question and picture vertically.
' Drag-type layouts first give every visible drag label one shared width and height, then place a
' question column with an answer column to its right. When gblnrevbutclk is set, or gblnResOpen is
' set and the answer check fails, a correct-answer label and a second pair of columns are stacked
' below the lower column. The shared fields mxquswt and mxqusht are settled by
' assignwidthandheight_todragtype2ctls, so it runs before any drag column is positioned.
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Message 5 is the Win32 WM_SIZE notification, whose WParam gives the kind of resize: 0 for
    ''' restored and 2 for maximized. Any other kind, such as minimize, reaches the base handler
    ''' with no relayout. The relayout runs before MyBase.WndProc sees the message.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        If m.Msg = 5 Then
            If m.WParam.ToInt64 = 0 Then
                ' Scrolling back to the top first means the Top values assigned below count from
                ' the panel's unscrolled origin rather than from wherever the user had scrolled.
                panelques.VerticalScroll.Value = 0
                ' A type code not listed here leaves the layout as it was.
                Select Case strQuestType
                    Case "S", "M"
                        setscreenfor_SandMinrestoremode()
                    Case "TL"
                        setscreenfor_testletinrestoremode()
                    Case "SIM", "SML", "SIM1", "SIM2"
                        ' For simulation types only the question text is rewrapped. A MaximumSize
                        ' height of 0 means no height limit, so on an 800 px panel the label wraps
                        ' at 750 px and grows downward.
                        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)
                    Case "DT2", "DT3"
                        ' Drag types use the same routine in both window states, since it
                        ' recomputes every size and position from the current panel width.
                        setscreenfor_dragtype2questions()

                End Select

            ElseIf m.WParam.ToInt64 = 2 Then
                ' The maximized branch repeats the scroll reset so positions are again computed
                ' from the top of the panel.
                panelques.VerticalScroll.Value = 0

                Select Case strQuestType
                    Case "S", "M"
                        ' Maximized counterpart of the restored-mode choice layout; both stack
                        ' answers below the question or the exhibit.
                        setscreenfor_SandMinmaxmode()

                    Case "TL"
                        setscreenfor_testlettypeques()
                    Case "SIM", "SML", "SIM1", "SIM2"
                        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)
                    Case "DT2", "DT3"
                        setscreenfor_dragtype2questions()
                End Select
            End If
        End If

        ' The message is always passed on, so normal sizing and painting still happen after the
        ' custom layout.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Lays out the drag-and-drop question in the current panel size and then, in review or result
    ''' mode, places the correct-answer block under whichever column ends lower.
    ''' </summary>
    Private Sub setscreenfor_dragtype2questions()
        Dim inti As Integer
        Dim coun As Integer = 0
        Dim intqus As Integer = 0
        Dim intans As Integer
        Dim counans As Integer

        panelques.VerticalScroll.Value = 0
        ' Sizing must come first, because the stacking loops below read each label's final Height.
        assignwidthandheight_todragtype2ctls()
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)

        ' Each label is placed relative to index inti-1 whether that one is visible or not, so the
        ' stack is tight only when the visible labels run from index 0 without gaps.
        For inti = 0 To 9
            If lbldragtype2qus(inti).Visible = True Then
                If inti = 0 Then
                    lbldragtype2qus(inti).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                Else
                    lbldragtype2qus(inti).Top = lbldragtype2qus(inti - 1).Top + lbldragtype2qus(inti - 1).Height + 10
                End If
                ' The count of visible question labels is used later as intqus-1 to find the last
                ' label in the column.
                intqus = intqus + 1
            End If
        Next

        ' The answer column starts level with the first question label, so the two columns line up
        ' row by row.
        For inti = 0 To 9
            If lbldragtype2ans(inti).Visible = True Then
                If inti = 0 Then
                    lbldragtype2ans(inti).Top = lbldragtype2qus(0).Top
                Else
                    lbldragtype2ans(inti).Top = lbldragtype2ans(inti - 1).Top + lbldragtype2ans(inti - 1).Height + 10
                End If
                intans = intans + 1
            End If
        Next

        ' In review mode the correct-answer block is always shown, whether or not the response was
        ' right.
        If gblnrevbutclk = True Then
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            ' All drag labels share one height, so comparing counts picks the longer column. With
            ' 4 questions and 5 answers the label goes 10 px under lbldragtype2ans(4).
            If intans > intqus Then
                lblcoransrev.Top = lbldragtype2ans(intans - 1).Top + lbldragtype2ans(intans - 1).Height + 10
            Else
                lblcoransrev.Top = lbldragtype2qus(intqus - 1).Top + lbldragtype2qus(intqus - 1).Height + 10
            End If

            For inti = 0 To 9
                If lbldragtype2qusrev(inti).Visible = True Then
                    If inti = 0 Then
                        ' The review question column starts 10 px below the correct-answer label,
                        ' so that label's wrapped height has to be settled before this point.
                        lbldragtype2qusrev(inti).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                    Else
                        lbldragtype2qusrev(inti).Top = lbldragtype2qusrev(inti - 1).Top + lbldragtype2qusrev(inti - 1).Height + 10
                    End If
                    coun = coun + 1
                End If
            Next

            For inti = 0 To 9
                If lbldragtype2ansrev(inti).Visible = True Then
                    If inti = 0 Then
                        ' The review answer column is top-aligned with the first review question,
                        ' mirroring the main columns.
                        lbldragtype2ansrev(inti).Top = lbldragtype2qusrev(0).Top
                    Else
                        lbldragtype2ansrev(inti).Top = lbldragtype2ansrev(inti - 1).Top + lbldragtype2ansrev(inti - 1).Height + 10
                    End If
                    counans = counans + 1
                End If
            Next

        Else
            ' In result mode the correct-answer block is arranged only when the matching answer
            ' check returns False, that is, for a wrong response.
            If gblnResOpen = True Then
                coun = 0
                counans = 0
                ' DT2 and DT3 differ only in which check routine decides whether the
                ' correct-answer block appears.
                If strQuestType = "DT2" Then
                    If checkansfor_dragdroptype2ques() = False Then
                        lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
                        If intans > intqus Then
                            lblcoransrev.Top = lbldragtype2ans(intans - 1).Top + lbldragtype2ans(intans - 1).Height + 10
                        Else
                            lblcoransrev.Top = lbldragtype2qus(intqus - 1).Top + lbldragtype2qus(intqus - 1).Height + 10
                        End If

                        ' Unlike the review branch, this call also resizes the review labels and
                        ' sets their Left positions.
                        arrange_dragtypectlsinresmode()
                    End If

                ElseIf strQuestType = "DT3" Then
                    If checkansfor_dragdroptype3ques() = False Then
                        lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
                        If intans > intqus Then
                            lblcoransrev.Top = lbldragtype2ans(intans - 1).Top + lbldragtype2ans(intans - 1).Height + 10
                        Else
                            lblcoransrev.Top = lbldragtype2qus(intqus - 1).Top + lbldragtype2qus(intqus - 1).Height + 10
                        End If

                        arrange_dragtypectlsinresmode()
                    End If


                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lays out the review columns beneath lblcoransrev using the shared size in mxquswt and
    ''' mxqusht. Each column is chained by index in the same way as the main drag columns.
    ''' </summary>
    Private Sub arrange_dragtypectlsinresmode()
        Dim intqus As Integer
        Dim counqus As Integer
        Dim intans1, counans As Integer

        For intqus = 0 To 9
            If lbldragtype2qusrev(intqus).Visible = True Then
                ' Review labels take the same size as the main drag labels, so both sets of
                ' columns line up.
                lbldragtype2qusrev(intqus).Size = New Size(mxquswt, mxqusht)

                If intqus = 0 Then
                    lbldragtype2qusrev(intqus).Left = lblcoransrev.Left
                    lbldragtype2qusrev(intqus).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                Else
                    lbldragtype2qusrev(intqus).Left = lbldragtype2qusrev(intqus - 1).Left
                    lbldragtype2qusrev(intqus).Top = lbldragtype2qusrev(intqus - 1).Top + lbldragtype2qusrev(intqus - 1).Height + 10
                End If
                counqus = counqus + 1
            End If
        Next

        For intans1 = 0 To 9
            If lbldragtype2ansrev(intans1).Visible = True Then
                lbldragtype2ansrev(intans1).Size = New Size(mxquswt, mxqusht)

                If intans1 = 0 Then
                    ' The review answer column sits 100 px right of the first review question. If
                    ' that label's Left is 20 and its Width 200, the answers start at 320.
                    lbldragtype2ansrev(intans1).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100
                    lbldragtype2ansrev(intans1).Top = lbldragtype2qusrev(0).Top
                Else
                    lbldragtype2ansrev(intans1).Left = lbldragtype2ansrev(intans1 - 1).Left
                    lbldragtype2ansrev(intans1).Top = lbldragtype2ansrev(intans1 - 1).Top + lbldragtype2ansrev(intans1 - 1).Height + 10
                End If
                counans = counans + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs the per-label length checks, makes the question and answer sizes equal, then fixes the
    ''' Size and position of every visible main drag label.
    ''' </summary>
    Private Sub assignwidthandheight_todragtype2ctls()
        Dim inti As Integer
        Dim intqus As Integer = 0
        Dim intans As Integer = 0

        For inti = 0 To 9
            If lbldragtype2qus(inti).Visible = True Then
                ' The length check runs only for visible labels, so hidden slots do not affect the
                ' shared size.
                checkfordragtype2quslen(inti)
                intqus = intqus + 1
            End If
        Next

        ' Answer lengths are checked only for DT2. For DT3, mxanswt and mxansht keep whatever
        ' values they already hold when compared below.
        If strQuestType = "DT2" Then
            For inti = 0 To 9
                If lbldragtype2ans(inti).Visible = True Then
                    checkfordragtype2anslen(inti)
                    intans = intans + 1
                End If
            Next
        End If

        ' After these two comparisons mxquswt holds the larger width and mxqusht the larger
        ' height. If question width is 180 and answer width 220, every label becomes 220 wide.
        If mxquswt > mxanswt Then
            mxquswt = mxquswt
        Else
            mxquswt = mxanswt
        End If

        If mxansht > mxqusht Then
            mxqusht = mxansht
        Else
            mxqusht = mxqusht
        End If

        For inti = 0 To 9
            If lbldragtype2qus(inti).Visible = True Then
                ' AutoSize is turned off so the assigned Size is not replaced by the label's
                ' text-fitted size.
                lbldragtype2qus(inti).AutoSize = False
                lbldragtype2qus(inti).Size = New Size(mxquswt, mxqusht)
                If inti = 0 Then
                    lbldragtype2qus(inti).Left = lblmcsaques.Left
                    ' The first question label is 20 px below the question text, matching the gap
                    ' used by the stacking loops in the layout routines.
                    lbldragtype2qus(inti).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                Else
                    lbldragtype2qus(inti).Left = lbldragtype2qus(inti - 1).Left
                    lbldragtype2qus(inti).Top = lbldragtype2qus(inti - 1).Top + lbldragtype2qus(inti - 1).Height + 10
                End If
            End If
        Next

        Dim intii As Integer
        For intii = 0 To 9
            If lbldragtype2ans(intii).Visible = True Then
                lbldragtype2ans(intii).AutoSize = False
                lbldragtype2ans(intii).Size = New Size(mxquswt, mxqusht)

                ' An answer sits to the right of its own-index question. If that question is
                ' hidden, question 0 gives the Left, which is the same column because all labels
                ' share one width.
                If lbldragtype2qus(intii).Visible = True Then
                    lbldragtype2ans(intii).Left = lbldragtype2qus(intii).Left + lbldragtype2qus(intii).Width + 100
                Else
                    lbldragtype2ans(intii).Left = lbldragtype2qus(0).Left + lbldragtype2qus(0).Width + 100
                End If
                If intii = 0 Then
                    lbldragtype2ans(intii).Top = lbldragtype2qus(0).Top
                Else
                    lbldragtype2ans(intii).Top = lbldragtype2ans(intii - 1).Top + lbldragtype2ans(intii - 1).Height + 10
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Choice-type answers are stacked under the exhibit when one is shown, otherwise under the
    ''' question text.
    ''' </summary>
    Private Sub setscreenfor_SandMinmaxmode()
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)
        ' The exhibit is moved first so its Top and Height are current when the first answer is
        ' placed below it.
        If pictestletques.Visible = True Then
            setlocationforexhibit()
        End If
        If strQuestType = "S" Then
            Dim inti As Integer
            ' The loop runs over the radio buttons, and lblmcsaans is indexed in step with them,
            ' one label per button.
            For inti = 0 To UBound(rdomcsa)
                If inti = 0 Then
                    If pictestletques.Visible = True Then
                        lblmcsaans(inti).Top = pictestletques.Top + pictestletques.Height + 10
                        ' Each radio button sits 2 px below the top of its label.
                        rdomcsa(inti).Top = lblmcsaans(inti).Top + 2
                    Else
                        lblmcsaans(inti).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        rdomcsa(inti).Top = lblmcsaans(inti).Top + 2
                    End If
                Else
                    ' Later answers are 5 px below the previous one. That label's MaximumSize was
                    ' set at the end of the previous pass, so its Height is already rewrapped.
                    lblmcsaans(inti).Top = lblmcsaans(inti - 1).Top + lblmcsaans(inti - 1).Height + 5
                    rdomcsa(inti).Top = lblmcsaans(inti).Top + 2
                End If
                ' Answer text wraps 30 px narrower than the question text.
                lblmcsaans(inti).MaximumSize = New Size(panelques.Width - 80, 0)
            Next

        ElseIf strQuestType = "M" Then
            Dim inti As Integer
            ' The same stacking as for single choice, with check boxes taking the place of radio
            ' buttons.
            For inti = 0 To UBound(chkmcma)
                If inti = 0 Then
                    If pictestletques.Visible = True Then
                        lblmcsaans(inti).Top = pictestletques.Top + pictestletques.Height + 10
                        chkmcma(inti).Top = lblmcsaans(inti).Top + 2
                    Else
                        lblmcsaans(inti).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        chkmcma(inti).Top = lblmcsaans(inti).Top + 2
                    End If
                Else
                    lblmcsaans(inti).Top = lblmcsaans(inti - 1).Top + lblmcsaans(inti - 1).Height + 5
                    chkmcma(inti).Top = lblmcsaans(inti).Top + 2
                End If
                lblmcsaans(inti).MaximumSize = New Size(panelques.Width - 80, 0)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Chains the testlet description, question and picture with no gap and caps the text widths to
    ''' the current panel widths.
    ''' </summary>
    Private Sub setscreenfor_testlettypeques()
        lbltestletquesdes.MaximumSize = New Size(panelques.Width - 50, 0)
        lbltestletques.MaximumSize = New Size(panelques.Width - 50, 0)
        lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
        pictestletques.Top = lbltestletques.Top + lbltestletques.Height
        ' The sub-question label is capped by panelansoption rather than panelques, since it is
        ' laid out in that panel.
        lbltestsimsubques.MaximumSize = New Size(panelansoption.Width - 50, 0)
    End Sub

    ''' <summary>
    ''' Restored-window counterpart of the maximized choice layout, with identical spacing rules
    ''' except for the first check box offset.
    ''' </summary>
    Private Sub setscreenfor_SandMinrestoremode()
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)
        If pictestletques.Visible = True Then
            setlocationforexhibit()
        End If

        If strQuestType = "S" Then
            Dim inti As Integer
            For inti = 0 To UBound(rdomcsa)
                If inti = 0 Then
                    If pictestletques.Visible = True Then
                        lblmcsaans(inti).Top = pictestletques.Top + pictestletques.Height + 10
                        rdomcsa(inti).Top = lblmcsaans(inti).Top + 2
                    Else
                        lblmcsaans(inti).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        rdomcsa(inti).Top = lblmcsaans(inti).Top + 2
                    End If
                Else
                    lblmcsaans(inti).Top = lblmcsaans(inti - 1).Top + lblmcsaans(inti - 1).Height + 5
                    rdomcsa(inti).Top = lblmcsaans(inti).Top + 2
                End If
                lblmcsaans(inti).MaximumSize = New Size(panelques.Width - 80, 0)
            Next
        ElseIf strQuestType = "M" Then
            Dim inti As Integer
            For inti = 0 To UBound(chkmcma)
                If inti = 0 Then
                    If pictestletques.Visible = True Then
                        lblmcsaans(inti).Top = pictestletques.Top + pictestletques.Height + 10
                    Else
                        lblmcsaans(inti).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                    End If
                    ' Here the first check box is placed 5 px below its label's top, while later
                    ' ones use 2 px.
                    chkmcma(inti).Top = lblmcsaans(inti).Top + 5
                Else
                    lblmcsaans(inti).Top = lblmcsaans(inti - 1).Top + lblmcsaans(inti - 1).Height + 5
                    chkmcma(inti).Top = lblmcsaans(inti).Top + 2
                End If
                lblmcsaans(inti).MaximumSize = New Size(panelques.Width - 80, 0)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Identical to the maximized testlet layout, since every value is derived from the current
    ''' panel widths.
    ''' </summary>
    Private Sub setscreenfor_testletinrestoremode()
        lbltestletquesdes.MaximumSize = New Size(panelques.Width - 50, 0)
        lbltestletques.MaximumSize = New Size(panelques.Width - 50, 0)
        lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
        pictestletques.Top = lbltestletques.Top + lbltestletques.Height
        lbltestsimsubques.MaximumSize = New Size(panelansoption.Width - 50, 0)
    End Sub

    ''' <summary>
    ''' Maximized-mode counterpart of setscreenfor_dragtype2questions. Here too the correct-answer
    ''' block is placed below whichever column ends lower.
    ''' </summary>
    Private Sub setscreenfor_dragtype2quesinmaxmode()

        Dim inti As Integer
        Dim coun As Integer = 0
        Dim intqus As Integer = 0
        Dim intans As Integer = 0

        ' As in the restored-mode routine, the scroll reset and sizing precede the stacking so
        ' positions and heights are final.
        panelques.VerticalScroll.Value = 0
        assignwidthandheight_todragtype2ctls()
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)


        For inti = 0 To 9
            If lbldragtype2qus(inti).Visible = True Then
                If inti = 0 Then
                    lbldragtype2qus(inti).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                Else
                    lbldragtype2qus(inti).Top = lbldragtype2qus(inti - 1).Top + lbldragtype2qus(inti - 1).Height + 10
                End If
                intqus = intqus + 1
            End If
        Next

        For inti = 0 To 9
            If lbldragtype2ans(inti).Visible = True Then
                If inti = 0 Then
                    lbldragtype2ans(inti).Top = lbldragtype2qus(0).Top
                Else
                    lbldragtype2ans(inti).Top = lbldragtype2ans(inti - 1).Top + lbldragtype2ans(inti - 1).Height + 10
                End If
                intans = intans + 1
            End If
        Next

        If gblnrevbutclk = True Then
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            If intans > intqus Then
                lblcoransrev.Top = lbldragtype2ans(intans - 1).Top + lbldragtype2ans(intans - 1).Height + 10
            Else
                lblcoransrev.Top = lbldragtype2qus(intqus - 1).Top + lbldragtype2qus(intqus - 1).Height + 10
            End If


            For inti = 0 To 9
                If lbldragtype2qusrev(inti).Visible = True Then
                    If inti = 0 Then
                        lbldragtype2qusrev(inti).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                    Else
                        lbldragtype2qusrev(inti).Top = lbldragtype2qusrev(inti - 1).Top + lbldragtype2qusrev(inti - 1).Height + 10
                    End If
                    coun = coun + 1
                End If
            Next

            ' In this routine every review answer label is positioned, visible or not, chained
            ' from lbldragtype2qusrev(0).
            For inti = 0 To 9
                If inti = 0 Then
                    lbldragtype2ansrev(inti).Top = lbldragtype2qusrev(0).Top
                Else
                    lbldragtype2ansrev(inti).Top = lbldragtype2ansrev(inti - 1).Top + lbldragtype2ansrev(inti - 1).Height + 10

                End If
            Next

        Else
            ' In result mode, only a failed answer check leads to the review arrangement, which is
            ' passed the count of visible question labels.
            If gblnResOpen = True Then
                If strQuestType = "DT2" Then
                    If checkansfor_dragdroptype2ques() = False Then
                        arrange_dragtypectlsinresmode(intqus)
                    End If

                ElseIf strQuestType = "DT3" Then
                    If checkansfor_dragdroptype3ques() = False Then
                        arrange_dragtypectlsinresmode(intqus)
                    End If

                End If

            End If
        End If

    End Sub

End Class
