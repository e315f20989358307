' Builds and manages the answer-option controls on the exam form. It reads answer rows for testlet
' and simlet sub-questions through the shared OleDb connection `con`, creates one radio button or
' check box per row inside panelansoption, stacks them below lbltestsimsubques and restores
' earlier selections. In review or result mode (gblnrevbutclk or gblnResOpen), a selected testlet
' option is coloured against the correct answer and the options are then disabled. Five
' sub-question buttons share one MouseDown handler that calls save_Testlettypequesans outside
' review, clears the options and loads the chosen sub-question. Other routines reset the form per
' question, switch it to its answered state and place the explanation label under the last visible
' control.
Option Strict Off
Option Explicit On
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

#Region "Variable Section"

#End Region


    ''' <summary>
    ''' Reads Testlet_ScAns rows for gintqid and scsubqid in AnsId order; column 0 (AnsId) goes to
    ''' Tag and column 1 to the caption. subqtype "S" builds radio buttons and "M" builds check
    ''' boxes. For any other value tmpcho still advances but no control is made.
    ''' </summary>
    Private Sub populatetestletsubquesansoption()
        Dim strsql As String
        Dim objcmd As OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader
        Dim tmprssimlet As OleDb.OleDbDataReader
        Dim tmprsans As OleDb.OleDbDataReader
        Dim tmpcho As Integer

        strsql = "select * from Testlet_ScAns where Qid=" & gintqid & " and SubQid = " & scsubqid & " order by AnsId "
        objcmd = New OleDb.OleDbCommand(strsql, con)
        dtr = objcmd.ExecuteReader
        ' Each array is reset to a single element, dropping references to the previous
        ' sub-question's options. ReDim Preserve below then grows the array to tmpcho+1 slots.
        ReDim rdotestsim(0)
        ReDim chktestsim(0)
        tmpcho = 0
        Do While dtr.Read
            If subqtype = "S" Then
                ' Preserve keeps the controls already built. For example, on the third row tmpcho
                ' is 2 and the array becomes indices 0..2.
                ReDim Preserve rdotestsim(tmpcho)
                rdotestsim(tmpcho) = New System.Windows.Forms.RadioButton
                rdotestsim(tmpcho).AutoSize = True
                rdotestsim(tmpcho).BackColor = System.Drawing.Color.Snow
                rdotestsim(tmpcho).Size = New System.Drawing.Size(100, 20)
                rdotestsim(tmpcho).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
                rdotestsim(tmpcho).Left = lbltestsimsubques.Left
                rdotestsim(tmpcho).Text = dtr(1)
                rdotestsim(tmpcho).Tag = dtr(0)
                panelansoption.Controls.Add(rdotestsim(tmpcho))
                ' The first option sits directly under the sub-question label, and each later one
                ' starts where the previous one ends. For example, a label with top 10 and height
                ' 30 puts option 0 at 40; if that option is 20 high, option 1 lands at 60.
                If tmpcho = 0 Then
                    rdotestsim(tmpcho).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    rdotestsim(tmpcho).Top = rdotestsim(tmpcho - 1).Top + rdotestsim(tmpcho - 1).Height
                End If
                ' A returned row means this AnsId has a non-zero AnsSel, which the code treats as
                ' a saved selection to restore.
                strsql = "select AnsSel from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and AnsId=" & dtr(0) & " and AnsSel<>0"
                objcmd = New OleDb.OleDbCommand(strsql, con)
                tmprssimlet = objcmd.ExecuteReader
                If tmprssimlet.HasRows Then
                    tmprssimlet.Read()
                    rdotestsim(tmpcho).Checked = True
                    ' In review or result mode, the AnsSel value read above is compared with the
                    ' first AnsId flagged CorrectAns, which is the lowest one because of the
                    ' ordering. Equal values paint the option PaleGreen and different values paint
                    ' it the red shade.
                    If gblnrevbutclk = True Or gblnResOpen = True Then
                        strsql = "select AnsId from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and CorrectAns=Yes order by AnsId"
                        objcmd = New OleDb.OleDbCommand(strsql, con)
                        tmprsans = objcmd.ExecuteReader
                        tmprsans.Read()
                        ' With Option Strict Off, this is a late-bound comparison of the two
                        ' reader values.
                        If tmprsans(0) <> tmprssimlet(0) Then
                            rdotestsim(tmpcho).BackColor = Color.FromArgb(255, 106, 106)
                        Else
                            rdotestsim(tmpcho).BackColor = System.Drawing.Color.PaleGreen
                        End If
                        tmprsans.Close()
                    End If
                End If
                tmprssimlet.Close()
            ElseIf subqtype = "M" Then
                ReDim Preserve chktestsim(tmpcho)
                chktestsim(tmpcho) = New System.Windows.Forms.CheckBox
                chktestsim(tmpcho).AutoSize = True
                chktestsim(tmpcho).BackColor = System.Drawing.Color.Snow
                chktestsim(tmpcho).Size = New System.Drawing.Size(87, 20)
                chktestsim(tmpcho).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
                chktestsim(tmpcho).Left = lbltestsimsubques.Left
                chktestsim(tmpcho).Text = dtr(1)
                chktestsim(tmpcho).Tag = dtr(0)
                panelansoption.Controls.Add(chktestsim(tmpcho))
                If tmpcho = 0 Then
                    chktestsim(tmpcho).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    chktestsim(tmpcho).Top = chktestsim(tmpcho - 1).Top + chktestsim(tmpcho - 1).Height
                End If
                strsql = "select AnsSel from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and AnsId=" & dtr(0) & " and AnsSel<>0"
                objcmd = New OleDb.OleDbCommand(strsql, con)
                tmprssimlet = objcmd.ExecuteReader
                If tmprssimlet.HasRows Then
                    tmprssimlet.Read()
                    chktestsim(tmpcho).CheckState = CheckState.Checked
                    If gblnrevbutclk = True Or gblnResOpen = True Then
                        strsql = "select AnsId from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and CorrectAns=Yes order by AnsId"
                        objcmd = New OleDb.OleDbCommand(strsql, con)
                        tmprsans = objcmd.ExecuteReader
                        tmprsans.Read()
                        If tmprsans(0) <> tmprssimlet(0) Then
                            chktestsim(tmpcho).BackColor = Color.FromArgb(255, 106, 106)
                        Else
                            chktestsim(tmpcho).BackColor = System.Drawing.Color.PaleGreen
                        End If
                        tmprsans.Close()
                    End If
                End If
                tmprssimlet.Close()
            End If
            tmpcho = tmpcho + 1
        Loop
        dtr.Close()
        ' Runs once after every option exists, so show_testlettypequesans can work with the
        ' complete set of controls.
        If gblnrevbutclk = True Or gblnResOpen = True Then
            show_testlettypequesans()
        End If
    End Sub
    ''' <summary>
    ''' Simlet counterpart of the testlet builder, keyed by simsubqid and simsubqtyp on Simlet_Ans.
    ''' It uses the same build-and-stack loop and anchor label, but it only restores saved
    ''' selections: it does no colouring and makes no review call.
    ''' </summary>
    Private Sub populatesimletsubquesansoption()
        Dim strsql As String
        Dim objcmd As OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader
        Dim tmprssimlet As OleDb.OleDbDataReader
        Dim tmpcho As Integer
        strsql = "select * from Simlet_Ans where Qid=" & gintqid & " and SubQid = " & simsubqid & " order by AnsId "
        objcmd = New OleDb.OleDbCommand(strsql, con)
        dtr = objcmd.ExecuteReader
        ReDim rdotestsim(0)
        ReDim chktestsim(0)
        tmpcho = 0
        Do While dtr.Read
            If simsubqtyp = "S" Then
                ReDim Preserve rdotestsim(tmpcho)
                rdotestsim(tmpcho) = New System.Windows.Forms.RadioButton
                rdotestsim(tmpcho).AutoSize = True
                rdotestsim(tmpcho).BackColor = System.Drawing.Color.Snow
                rdotestsim(tmpcho).Size = New System.Drawing.Size(100, 20)
                rdotestsim(tmpcho).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
                rdotestsim(tmpcho).Left = lbltestsimsubques.Left
                rdotestsim(tmpcho).Text = dtr(1)
                rdotestsim(tmpcho).Tag = dtr(0)
                panelansoption.Controls.Add(rdotestsim(tmpcho))
                If tmpcho = 0 Then
                    rdotestsim(tmpcho).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    rdotestsim(tmpcho).Top = rdotestsim(tmpcho - 1).Top + rdotestsim(tmpcho - 1).Height
                End If
                strsql = "select AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and AnsId=" & dtr(0) & " and AnsSel<>0"
                objcmd = New OleDb.OleDbCommand(strsql, con)
                tmprssimlet = objcmd.ExecuteReader
                ' Only the presence of a row matters here, so the reader is never advanced.
                If tmprssimlet.HasRows Then
                    rdotestsim(tmpcho).Checked = True
                End If
                tmprssimlet.Close()
            ElseIf simsubqtyp = "M" Then
                ReDim Preserve chktestsim(tmpcho)
                chktestsim(tmpcho) = New System.Windows.Forms.CheckBox
                chktestsim(tmpcho).AutoSize = True
                chktestsim(tmpcho).BackColor = System.Drawing.Color.Snow
                chktestsim(tmpcho).Size = New System.Drawing.Size(87, 20)
                chktestsim(tmpcho).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
                chktestsim(tmpcho).Left = lbltestsimsubques.Left
                chktestsim(tmpcho).Text = dtr(1)
                chktestsim(tmpcho).Tag = dtr(0)
                panelansoption.Controls.Add(chktestsim(tmpcho))
                If tmpcho = 0 Then
                    chktestsim(tmpcho).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    chktestsim(tmpcho).Top = chktestsim(tmpcho - 1).Top + chktestsim(tmpcho - 1).Height
                End If
                strsql = "select AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and AnsId=" & dtr(0) & " and AnsSel<>0"
                objcmd = New OleDb.OleDbCommand(strsql, con)
                tmprssimlet = objcmd.ExecuteReader
                If tmprssimlet.HasRows Then
                    chktestsim(tmpcho).CheckState = CheckState.Checked
                End If
                tmprssimlet.Close()
            End If
            tmpcho = tmpcho + 1
        Loop
        dtr.Close()
    End Sub
    ''' <summary>
    ''' Creates five hidden, disabled buttons named buttestsimques1 to buttestsimques5 in one row at
    ''' y=16. They step 46 px from x=205, giving x positions 205, 251, 297, 343 and 389. ReDim (5)
    ''' allocates six slots, and index 5 stays Nothing.
    ''' </summary>
    Private Sub createbuttonfortestsimques()
        Dim cho As Integer
        Dim strx As Integer

        ReDim buttestsimques(5)
        strx = 205
        cho = 0

        Do While cho < 5
            buttestsimques(cho) = New System.Windows.Forms.Button
            buttestsimques(cho).Name = "buttestsimques" & cho + 1
            buttestsimques(cho).Visible = False
            buttestsimques(cho).Enabled = False
            buttestsimques(cho).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
            buttestsimques(cho).Size = New System.Drawing.Size(40, 27)
            buttestsimques(cho).BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            buttestsimques(cho).AutoSize = True
            panelansoption.Controls.Add(buttestsimques(cho))
            ' The handler is wired to MouseDown, so it runs when the button is pressed rather than
            ' on a full click.
            AddHandler buttestsimques(cho).MouseDown, AddressOf Me.butestsimques_click
            buttestsimques(cho).Location = New System.Drawing.Point(strx, 16)
            strx = strx + 46
            cho = cho + 1
        Loop
    End Sub

    ''' <summary>
    ''' Acts only when strQuestType is "TL". It first returns butshowans to the Control colour if it
    ''' was white. The button's Text becomes scsubqid, so each button's caption must be its
    ''' sub-question id. The highlight loop assumes nooftestqus does not exceed the five created
    ''' buttons.
    ''' </summary>
    Private Sub butestsimques_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim buttesimqus As System.Windows.Forms.Button
        Dim tmpcho As Integer

        If butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        buttesimqus = sender
        Select Case strQuestType
            Case "TL"
                If gblnrevbutclk = False And gblnResOpen = False Then
                    ' Saving happens before the clear and before scsubqid changes, so the save
                    ' sees the outgoing sub-question's controls and id.
                    save_Testlettypequesans()
                End If
                cleartestsimansoption_controls()
                scsubqid = buttesimqus.Text
                For tmpcho = 0 To nooftestqus - 1
                    If scsubqid = buttestsimques(tmpcho).Text Then
                        buttestsimques(tmpcho).BackColor = System.Drawing.Color.PaleGreen
                        buttestsimques(tmpcho).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
                    Else
                        buttestsimques(tmpcho).BackColor = System.Drawing.Color.FromKnownColor(KnownColor.Control)
                        buttestsimques(tmpcho).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
                    End If
                Next
                populatetestletsubquesandans(scsubqid)

                ' Disabling has to follow the populate call, because populating recreates the
                ' option controls.
                If gblnResOpen = True Or gblnrevbutclk = True Then
                    disabletest_simletctls()
                End If
                ' Reapplies the current colour scheme, taken from panelques' background, to the
                ' newly created controls.
                If panelques.BackColor = Color.Black Then
                    changefrom_whitetoblack()
                ElseIf panelques.BackColor = Color.Snow Then
                    changefrom_blacktowhite()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Resets per-question state: it hides the panels and extra buttons, restores panelques to
    ''' 764x248 and clears the drag arrays and the maximum width and height trackers. Show-answer
    ''' stays enabled only outside exam mode.
    ''' </summary>
    Private Sub visibilityof_controls()
        butflashcard.Visible = False
        butsimulator.Visible = False
        pictestletques.Visible = False
        panelansoption.Visible = False
        panelques.Width = 764
        panelques.Height = 248
        panelques.Visible = False
        ReDim dragarrayname(0)
        ReDim dragarray(0)
        tmpmaxquslen = 0
        tmpmaxanslen = 0
        mxansht = 0
        mxanswt = 0
        mxquswt = 0
        mxqusht = 0
        butreset.Visible = True

        If gblnExamMode = True Then
            butshowans.Enabled = False
        Else
            butshowans.Enabled = True
        End If
        panelincorstatus.Visible = False
        lblansstatus.Visible = False
        expconf = ""
        strhtmlpath = ""
    End Sub
    ''' <summary>
    ''' Switches the form to its answered or status state: Close caption, review, show-answer and
    ''' reset disabled, timer stopped, answer controls locked per question type. It then sets up the
    ''' notes button and the position label.
    ''' </summary>
    Private Sub procto_dispstatus()
        Dim explnstr As String
        Dim tmpcho As Integer
        Dim dtrnotes As OleDb.OleDbDataReader
        Dim tmprsques As OleDb.OleDbDataReader
        Dim objcmd As OleDb.OleDbCommand
        Dim compltnotes As String
        compltnotes = ""
        butexit.Text = "&Close"
        butreview.Enabled = False
        butshowans.Enabled = False
        butreset.Enabled = False
        explnstr = fetchexplnfromquestbl()
        If butflashcard.Visible = False Then
            butflashcard.Visible = True
        End If
        ' The explanation button is enabled only when the explanation is neither empty nor "NA"
        ' and the type is not SIM, SML, DT1 or SIM1; its caption is "Explanation" in every case.
        If explnstr <> "" And explnstr <> "NA" Then
            If strQuestType <> "SIM" And strQuestType <> "SML" And strQuestType <> "DT1" And strQuestType <> "SIM1" Then
                butflashcard.Enabled = True
                butflashcard.Text = "Explanation"
            Else
                butflashcard.Enabled = False
                butflashcard.Text = "Explanation"
            End If
        Else
            butflashcard.Enabled = False
            butflashcard.Text = "Explanation"
        End If
        chkbookmarkques.Visible = False
        panelincorstatus.Visible = True
        lblansstatus.Visible = True
        If strQuestType = "S" Then
            ' Assumes intansopt controls exist in rdomcsa and chkmcma.
            For tmpcho = 0 To intansopt - 1
                rdomcsa(tmpcho).Enabled = False
            Next
        ElseIf strQuestType = "M" Then
            For tmpcho = 0 To intansopt - 1
                chkmcma(tmpcho).Enabled = False
            Next
        ElseIf strQuestType = "TL" Then
            disabletest_simletctls()
        ElseIf strQuestType = "DT2" Or strQuestType = "DT3" Then
            ' Drag types DT2 and DT3 use a fixed set of ten label pairs, indices 0 to 9.
            For tmpcho = 0 To 9
                If lbldragtype2qus(tmpcho).Visible = True Then
                    lbldragtype2qus(tmpcho).Enabled = False
                End If
                If lbldragtype2ans(tmpcho).Visible = True Then
                    lbldragtype2ans(tmpcho).Enabled = False
                End If
            Next tmpcho
        ElseIf strQuestType = "SML" Then
        End If
        tmrexamtime.Enabled = False
        lbltime.Visible = False
        butpausetime.Visible = False
        objcmd = New OleDb.OleDbCommand("select notesfor_ques from User_Notes where Qid=" & gintqid, con)
        dtrnotes = objcmd.ExecuteReader
        If dtrnotes.HasRows Then
            dtrnotes.Read()
            compltnotes = dtrnotes(0)
        End If
        ' If User_Notes has no row, compltnotes stays "", which is not "NA", so the button is
        ' still enabled with the image.
        If compltnotes <> "NA" Then
            butnotes.Enabled = True
            ' The image is loaded from the application folder, so correct.gif must exist there.
            butnotes.Image = System.Drawing.Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "correct.gif"))
            butnotes.ImageAlign = ContentAlignment.MiddleRight
        Else
            butnotes.Enabled = False
            butnotes.Image = Nothing
        End If
        dtrnotes.Close()
        ' Builds the position text from the QuestIds row count. For example, mintCurQuesInd 3 with
        ' 50 rows shows "3 of 50".
        objcmd = New OleDb.OleDbCommand("select count(*) from QuestIds", con)
        tmprsques = objcmd.ExecuteReader
        tmprsques.Read()
        lblqid.Text = gintqid
        lblqidslno.Text = mintCurQuesInd & " of " & tmprsques(0)
        tmprsques.Close()
    End Sub
    ''' <summary>
    ''' Walks every index up to UBound, so every slot must hold a control. That holds when at least
    ''' one option row was built for the current subqtype.
    ''' </summary>
    Private Sub disabletest_simletctls()
        Dim tmpcho As Integer
        If strQuestType = "TL" Then
            'Do not let user answer the question in review mode.So disable them.
            If subqtype = "S" Then
                For tmpcho = 0 To System.Convert.ToInt32(UBound(rdotestsim))
                    rdotestsim(tmpcho).Enabled = False
                Next
            ElseIf subqtype = "M" Then
                For tmpcho = 0 To System.Convert.ToInt32(UBound(chktestsim))
                    chktestsim(tmpcho).Enabled = False
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' populateSandMques runs first, then one radio button is created per AnsId of gintqid, ordered
    ''' by the Index column.
    ''' </summary>
    Private Sub poplatesingletypeans()
        Dim objcmd As OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader
        populateSandMques()
        objcmd = New OleDb.OleDbCommand("SELECT AnsId FROM AnsIds " & "WHERE Qid = " & gintqid & " Order by Index ", con)
        dtr = objcmd.ExecuteReader
        Do While dtr.Read
            create_radiobutton(dtr(0), gintqid)
        Loop
        dtr.Close()
    End Sub
    ''' <summary>
    ''' Same flow as the single-answer loader, but builds a check box per AnsId.
    ''' </summary>
    Private Sub populatemultipletypeans() 'Used in revisit of M type question and also at first time
        Dim objcmd As OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader
        populateSandMques()
        objcmd = New OleDb.OleDbCommand("SELECT AnsId FROM AnsIds " & "WHERE Qid = " & gintqid & " Order by Index ", con)
        dtr = objcmd.ExecuteReader
        Do While dtr.Read
            create_checkboxctls(dtr(0), gintqid)
        Loop
        dtr.Close()
    End Sub
    ''' <summary>
    ''' Creates a new wraplabel for the explanation and positions it by question type. For S and M
    ''' types it goes 20 px below the last answer label. For DT2/DT3 in review it goes 10 px below
    ''' the last visible review label; in result mode positioning is delegated to an arrange
    ''' routine. Styling and text follow for these four types only.
    ''' </summary>
    Private Sub create_labelforexplninrevmode(ByVal tmpqtyp As String)
        Dim tmpcho As Integer
        Dim lenexp As Integer
        Dim explnstr As String
        Dim linedispcnt As Integer
        tmpcho = 0
        linedispcnt = 0
        explnstr = fetchexplnfromquestbl()
        lenexp = Len(explnstr)
        lblexplnrev = New wraplabel
        If tmpqtyp = "S" Then
            ' For example, a last answer label with top 200 and height 25 gives the explanation a
            ' top of 245.
            lblexplnrev.Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 20
            lblexplnrev.Left = rdomcsa(intansopt - 1).Left
        ElseIf tmpqtyp = "M" Then
            lblexplnrev.Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 20
            lblexplnrev.Left = chkmcma(intansopt - 1).Left
        ElseIf tmpqtyp = "DT2" Or tmpqtyp = "DT3" Then
            If gblnrevbutclk = True Then
                ' The count is used as an index, so it assumes the visible review labels run
                ' contiguously from index 0 and at least one is visible. The loop stops one short
                ' of UBound.
                For tmpcho = 0 To UBound(lbldragtype2qusrev) - 1
                    If lbldragtype2qusrev(tmpcho).Visible = True Then
                        linedispcnt = linedispcnt + 1
                    End If
                Next tmpcho
                lblexplnrev.Top = lbldragtype2qusrev(linedispcnt - 1).Top + lbldragtype2qusrev(linedispcnt - 1).Height + 10
                lblexplnrev.Left = lbldragtype2qusrev(linedispcnt - 1).Left
            ElseIf gblnResOpen = True Then
                If strQuestType = "DT2" Then
                    ' lblexplnrev is created above, so the arrange routines can position it; they
                    ' must not be called before that.
                    arrangedragtype2ctlsinresmode()
                ElseIf strQuestType = "DT3" Then
                    arrangedragtype3ctlsinresmode()
                End If
            End If
        End If
        If tmpqtyp = "S" Or tmpqtyp = "M" Or tmpqtyp = "DT2" Or tmpqtyp = "DT3" Then
            ' The initial size is derived from the explanation's character count before AutoSize
            ' is switched on.
            lblexplnrev.Size = New System.Drawing.Size(lenexp, lenexp)
            lblexplnrev.AutoSize = True
            lblexplnrev.Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
            lblexplnrev.Text = ""
            panelques.Controls.Add(lblexplnrev)
            ' The text stays empty unless a real explanation exists, so nothing shows for "NA".
            If explnstr <> "NA" And explnstr <> "" Then
                lblexplnrev.Text = "Explanation" & vbCrLf & vbCrLf & explnstr
            End If
            ' A MaximumSize height of 0 leaves height unlimited while capping width at
            ' panelques.Width - 50, for example 714 for a 764-wide panel, so long text wraps.
            lblexplnrev.MaximumSize = New System.Drawing.Size(panelques.Width - 50, 0)
        End If
    End Sub
    ''' <summary>
    ''' Places lblexplnrev for DT2 in result mode. When checkansfor_dragdroptype2ques returns False,
    ''' it uses the review labels and a 10 px gap. Otherwise it uses the live labels and puts the
    ''' explanation flush under whichever column has more visible labels.
    ''' </summary>
    Private Sub arrangedragtype2ctlsinresmode()
        Dim tmpcho As Integer
        Dim tmpquscnt, tmpanscnt As Integer

        tmpquscnt = 0
        tmpanscnt = 0
        If checkansfor_dragdroptype2ques() = False Then
            For tmpcho = 0 To UBound(lbldragtype2qusrev) - 1
                If lbldragtype2qusrev(tmpcho).Visible = True Then
                    tmpquscnt = tmpquscnt + 1
                End If
            Next tmpcho
            lblexplnrev.Top = lbldragtype2qusrev(tmpquscnt - 1).Top + lbldragtype2qusrev(tmpquscnt - 1).Height + 10
            lblexplnrev.Left = lbldragtype2qusrev(tmpquscnt - 1).Left
        Else
            For tmpcho = 0 To UBound(lbldragtype2qus) - 1
                If lbldragtype2qus(tmpcho).Visible = True Then
                    tmpquscnt = tmpquscnt + 1
                End If
            Next tmpcho
            For tmpcho = 0 To UBound(lbldragtype2ans) - 1
                If lbldragtype2ans(tmpcho).Visible = True Then
                    tmpanscnt = tmpanscnt + 1
                End If
            Next tmpcho
            lblexplnrev.Left = lbldragtype2qus(tmpquscnt - 1).Left
            ' For example, with 4 visible question labels and 5 answer labels, the top comes from
            ' lbldragtype2ans(4). On a tie the question column is used. The left edge always
            ' follows the last question label.
            If tmpanscnt > tmpquscnt Then
                lblexplnrev.Top = lbldragtype2ans(tmpanscnt - 1).Top + lbldragtype2ans(tmpanscnt - 1).Height
            Else
                lblexplnrev.Top = lbldragtype2qus(tmpquscnt - 1).Top + lbldragtype2qus(tmpquscnt - 1).Height
            End If
        End If

    End Sub

End Class
