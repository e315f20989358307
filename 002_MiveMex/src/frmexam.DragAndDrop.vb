' Builds and runs the drag-and-drop question screens of the exam form and some per-question
' bookkeeping. populate_dragtype3ques loads the question text, then creates draggable item labels
' and drop-target answer labels from DragNDrop1 for the question in gintqid, and fills them with
' saved choices. In review it colours each answer slot green or red. The drag handlers pass the
' dragged Label object itself as the drag data, and drop targets accept only that type. Every
' query runs on the shared open connection con, keyed by gintqid. The remaining routines remove
' per-type controls, show the notes icon, set the bookmark and attempted flags, and save
' single-choice answers.
Imports System.Data.OleDb
Imports gCursorLib
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Review colouring keyed on DragNDrop: each row's AnsSrNo picks label AnsSrNo-1, so serial
    ''' numbers start at 1. A slot turns green only when a row exists whose AnsSrNo equals the
    ''' stored AnsSel and AnsSel equals the row's own AnsSrNo. Example: row 3 with AnsSel 3 makes
    ''' label 2 green, while AnsSel 5 or an AnsSel with no matching row makes it red.
    ''' </summary>
    Private Sub dispdragtype2ansselected_inrevmode()
        Dim cmdseltquestans As OleDbCommand
        Dim cmdseltans As OleDbCommand
        Dim drseltquestans As OleDbDataReader
        Dim drseltans As OleDbDataReader
        cmdseltquestans = New OleDbCommand("select AnsSrNo,Question,AnsSel from DragNDrop where QID=" & gintqid & " order by AnsSrNo", con)
        drseltquestans = cmdseltquestans.ExecuteReader()
        While drseltquestans.Read
            ' A second reader is opened per outer row while the outer reader stays open, and it is
            ' closed at the end of each pass.
            cmdseltans = New OleDbCommand("select Question from DragNDrop where QID=" & gintqid & " and AnsSrNo= ?", con)
            cmdseltans.Parameters.AddWithValue("@AnsSrNo", drseltquestans.Item(2))
            drseltans = cmdseltans.ExecuteReader
            If drseltans.HasRows Then
                drseltans.Read()
                If drseltquestans.Item(0) = drseltquestans.Item(2) Then
                    lbldragtype2ans(drseltquestans.Item(0) - 1).BackColor = Color.LightGreen
                Else
                    lbldragtype2ans(drseltquestans.Item(0) - 1).BackColor = Color.FromArgb(255, 106, 106)
                End If
            Else
                lbldragtype2ans(drseltquestans.Item(0) - 1).BackColor = Color.FromArgb(255, 106, 106)
            End If
            drseltans.Close()
        End While

        drseltquestans.Close()
    End Sub
    Private Sub populate_dragtype3ques()
        Dim cmdques As OleDbCommand
        Dim drques As OleDbDataReader
        Dim intind As Short
        panelques.Visible = True
        cmdques = New OleDbCommand("SELECT Categories.CatName, Questions.QName FROM Categories " _
                & "INNER JOIN Questions ON Categories.Index = Questions.CatInd where Questions.QId = " & gintqid, con)
        drques = cmdques.ExecuteReader
        drques.Read()
        ' The label's starting width and height both equal the character count of the question
        ' text; AutoSize then takes over the real size.
        intind = Len(CStr(drques.Item(1)))   '(indexed field 1)
        lblmcsaques = New wraplabel
        lblmcsaques.Location = New Point(15, 19)
        lblmcsaques.Size = New Size(intind, intind)
        lblmcsaques.AutoSize = True
        lblmcsaques.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)
        lblmcsaques.Text = ""
        lblmcsaques.Text = drques.Item(1)    '(indexed field 1)
        panelques.Controls.Add(lblmcsaques)
        drques.Close()
        ' With AutoSize on, this caps the width at 50 pixels less than the panel so long text
        ' wraps, and height 0 leaves the height unbounded.
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)
        ' The order matters: dispdragtype3ans creates the lbldragtype2ans array that
        ' dispansselectedfordragtype3ques writes into.
        proctoset_tablepanellayoutdef()
        dispdragtype3ques()
        dispdragtype3ans()
        dispansselectedfordragtype3ques()
        assignwidthandheight_todragtype2ctls()
    End Sub
    ''' <summary>
    ''' Fills the draggable item labels in AnsInd order, skipping rows whose Question is 'NA' and
    ''' rows that checkforcaption flags.
    ''' </summary>
    Private Sub dispdragtype3ques()
        Dim cmdotherques As OleDbCommand
        Dim drotherques As OleDbDataReader
        Dim strtext As String
        Dim i As Integer = 0
        create_labeltodispques()

        cmdotherques = New OleDbCommand("select * from DragNDrop1 where Qid=" & gintqid & " and Question<>'NA'  order by AnsInd", con)
        drotherques = cmdotherques.ExecuteReader

        If drotherques.HasRows Then
            While drotherques.Read
                strtext = drotherques.Item(1)
                ' A flagged row hides slot i without advancing i, so the next plain row reuses and
                ' shows that slot. Example: rows A, caption, C give slot 0 = A and slot 1 = C.
                If checkforcaption(strtext) = False Then
                    lbldragtype2qus(i).Visible = True
                    lbldragtype2qus(i).Text = drotherques.Item(1)
                    i = i + 1
                Else
                    lbldragtype2qus(i).Visible = False
                End If
            End While
        End If
        drotherques.Close()
    End Sub
    ''' <summary>
    ''' Creates fresh drop-target labels each time, so handlers are attached to new objects rather
    ''' than stacked on old ones.
    ''' </summary>
    Private Sub dispdragtype3ans()
        Dim cmddragtype3ans As OleDbCommand
        Dim drdragtype3ans As OleDbDataReader
        Dim i As Integer
        ' An upper bound of 12 gives thirteen slots, and the loop below creates labels only in
        ' slots 0 to 11.
        ReDim lbldragtype2ans(12)
        For i = 0 To 11
            lbldragtype2ans(i) = New Label
            lbldragtype2ans(i).Name = "lbldragtype2ans" & i + 1
            lbldragtype2ans(i).Visible = False
            lbldragtype2ans(i).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2ans(i).AutoSize = True
            lbldragtype2ans(i).Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)
            lbldragtype2ans(i).BackColor = Color.LightGray
            ' AllowDrop is what lets these labels receive the DragEnter, DragOver and DragDrop
            ' events wired below.
            lbldragtype2ans(i).AllowDrop = True
            panelques.Controls.Add(lbldragtype2ans(i))
            AddHandler lbldragtype2ans(i).DragDrop, AddressOf Me.lbldragtype2ans_dragdrop
            AddHandler lbldragtype2ans(i).DragEnter, AddressOf Me.lbldragtype2ans_dragenter
            AddHandler lbldragtype2ans(i).DragOver, AddressOf Me.lbldragtype2ans_dragover
            AddHandler lbldragtype2ans(i).DragLeave, AddressOf Me.lbldragtype2ans_dragleave
            AddHandler lbldragtype2ans(i).MouseDown, AddressOf Me.lbldragtype2ans_mousedown
            AddHandler lbldragtype2ans(i).MouseUp, AddressOf Me.lbldragtype2ans_mouseup
        Next
        cmddragtype3ans = New OleDbCommand("select * from DragNDrop1 where Qid=" & gintqid & " and Answer<>'NA' order by AnsInd", con)
        drdragtype3ans = cmddragtype3ans.ExecuteReader
        i = 0
        ' One slot is shown per non-'NA' answer row, in order; the loop has no bound of its own,
        ' so the row count must fit the created labels.
        While drdragtype3ans.Read
            lbldragtype2ans(i).Visible = True
            i = i + 1
        End While
        drdragtype3ans.Close()
    End Sub
    ''' <summary>
    ''' Restores each slot's saved text from AnsSel, then recolours the slots when a review flag is
    ''' set, and finally copies slot 0's text into expconf.
    ''' </summary>
    Private Sub dispansselectedfordragtype3ques()
        Dim strsltans As String
        Dim cmdselectedans As OleDbCommand
        Dim drselectedans As OleDbDataReader
        Dim cntr As Integer
        ' This query has no Answer<>'NA' filter, so slots are filled by position over all of the
        ' question's rows.
        cmdselectedans = New OleDbCommand("select AnsSel from DragNDrop1 where Qid=" & gintqid & " order by AnsInd", con)
        drselectedans = cmdselectedans.ExecuteReader
        cntr = 0
        While drselectedans.Read
            strsltans = IIf(IsDBNull(drselectedans("AnsSel")) = True, "", drselectedans("AnsSel"))
            lbldragtype2ans(cntr).Text = IIf(IsDBNull(drselectedans("AnsSel")) = True, "", drselectedans("AnsSel"))
            ' A null AnsSel becomes an empty string and leaves the slot LightGray, while a saved
            ' choice marks it AliceBlue like a fresh drop.
            If strsltans <> "" Then
                lbldragtype2ans(cntr).BackColor = Color.AliceBlue
            End If
            cntr = cntr + 1
        End While
        drselectedans.Close()
        If gblnrevbutclk = True Or gblnResOpen = True Then
            dispdragtype3ansselected_inrevmode()

        End If
        expconf = lbldragtype2ans(0).Text
    End Sub
    ''' <summary>
    ''' Compares each expected Answer with the saved AnsSel row by row in AnsInd order. Example:
    ''' Answer "Router" with AnsSel "Router" gives PaleGreen, and a null AnsSel becomes "" and gives
    ''' red.
    ''' </summary>
    Private Sub dispdragtype3ansselected_inrevmode()
        Dim cmdseltans As OleDbCommand
        Dim drseltans As OleDbDataReader
        Dim strdragtype3ans As String
        Dim strsltans As String
        Dim cntr As Integer
        strsltans = ""
        cntr = 0
        cmdseltans = New OleDbCommand("select Answer,AnsSel from DragNDrop1 where QID=" & gintqid & " and Answer<>'NA'  order by AnsInd ", con)
        drseltans = cmdseltans.ExecuteReader
        While drseltans.Read
            strdragtype3ans = drseltans.Item(0)
            strsltans = IIf(IsDBNull(drseltans.Item(1)) = True, "", drseltans.Item(1))
            If strdragtype3ans = strsltans Then
                lbldragtype2ans(cntr).BackColor = Color.PaleGreen
            Else
                lbldragtype2ans(cntr).BackColor = Color.FromArgb(255, 106, 106)
            End If
            cntr = cntr + 1
        End While
        drseltans.Close()
    End Sub
    ''' <summary>
    ''' Starts dragging an item label. GCursorLabel is first configured to draw a cursor showing the
    ''' label's text, and then DoDragDrop is called with the label itself as the data.
    ''' </summary>
    Private Sub lbldragtype2qus_mousedown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lblitem As System.Windows.Forms.Label
        lblitem = CType(sender, System.Windows.Forms.Label)
        With GCursorLabel
            .gText = lblitem.Text
            .gHotSpot = HotSpot
            .gTextAlignment = TextAlign
            .gTTransp = 0
            .gITransp = 80
            .gTBTransp = 0
            .gTextColor = TextColor
            .gTextShadowColor = TextShadowColor
            .gTextShadower.Font = .gFont
            .gTextShadower.OffsetXY(0.2)
            .gTextShadower.Blur = 0.2
            .gTextShadower.ShadowTransp = 128
            .gTextBoxColor = TextBoxColor
            .gTextBorderColor = TextBorderColor
            .gShowTextBox = True
            .gBlackBitBack = False
            .gBoxShadow = False
            .gTextShadow = True
            .gTextFade = TextFill
            .gTextMultiline = True
            .gFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            .MakeCursor(True)
        End With

        ' Source keeps the control the drag started from for other form code; DoDragDrop does not
        ' return until the drop finishes or is cancelled.
        Source = CType(sender, Control)
        lblitem.DoDragDrop(lblitem, DragDropEffects.Copy)
    End Sub
    ''' <summary>
    ''' Replaces the system drag cursor with the text cursor built in mousedown, showing the copy
    ''' look only while the current effect includes Copy.
    ''' </summary>
    Private Sub lbldragtype2qus_givefeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        e.UseDefaultCursors = False
        If ((e.Effect And DragDropEffects.Copy) = DragDropEffects.Copy) Then
            GCursorLabel.gEffect = gCursor.eEffect.Copy
        Else
            GCursorLabel.gEffect = gCursor.eEffect.None
        End If
        Cursor.Current = GCursorLabel.gCursor
    End Sub
    ''' <summary>
    ''' Accepts only Label data, which is what the item labels send, so other data shows no-drop and
    ''' greys the slot.
    ''' </summary>
    Private Sub lbldragtype2ans_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim lblitem As System.Windows.Forms.Label
        lblitem = CType(sender, System.Windows.Forms.Label)
        If (e.Data.GetDataPresent(GetType(Label))) Then
            e.Effect = DragDropEffects.Copy
            lblitem.BorderStyle = BorderStyle.FixedSingle
        Else
            e.Effect = DragDropEffects.None
            lblitem.BackColor = Color.LightGray
        End If
        ' For DT2, the slot under the cursor is highlighted, and every other visible slot shows
        ' AliceBlue if its Tag is non-zero (filled) or LightGray if its Tag is 0. Only the first
        ' ten slots are checked.
        If strQuestType = "DT2" Then
            Dim i As Integer
            For i = 0 To 9
                If lbldragtype2ans(i).Visible = True Then
                    If lbldragtype2ans(i).Name = lblitem.Name Then
                        lbldragtype2ans(i).BackColor = Color.AliceBlue
                    Else
                        If lbldragtype2ans(i).Tag = 0 Then
                            lbldragtype2ans(i).BackColor = Color.LightGray
                        Else
                            lbldragtype2ans(i).BackColor = Color.AliceBlue
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Runs repeatedly while a drag hovers over a slot, so the panel scrolls continuously for as
    ''' long as the cursor stays in a band.
    ''' </summary>
    Private Sub lbldragtype2ans_dragover(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim lblitem As System.Windows.Forms.Label
        lblitem = CType(sender, System.Windows.Forms.Label)
        Dim intcursory As Integer
        ' Screen coordinates, not panel coordinates. Every band from 300 up scrolls 2 units per
        ' DragOver event, stopping at Maximum. For example, y = 650 moves Value from 40 to 42.
        ' Below 300 the value snaps to 40.
        intcursory = Cursor.Position.Y
        ' Nothing happens when the panel has no vertical scrollbar. All bands from 300 up act the
        ' same, so only the 300 threshold and the reset below it change the outcome.
        If panelques.VerticalScroll.Visible = True Then
            If intcursory >= 1000 Then
                With panelques.VerticalScroll
                    .Value = Math.Min(.Value + 2, .Maximum)
                End With
            ElseIf intcursory >= 900 Then
                With panelques.VerticalScroll
                    .Value = Math.Min(.Value + 2, .Maximum)
                End With
            ElseIf intcursory >= 800 Then
                With panelques.VerticalScroll
                    .Value = Math.Min(.Value + 2, .Maximum)
                End With
            ElseIf intcursory >= 700 Then
                With panelques.VerticalScroll
                    .Value = Math.Min(.Value + 2, .Maximum)
                End With
            ElseIf intcursory >= 600 Then
                With panelques.VerticalScroll
                    .Value = Math.Min(.Value + 2, .Maximum)
                End With
            ElseIf intcursory >= 543 Then
                With panelques.VerticalScroll
                    .Value = Math.Min(.Value + 2, .Maximum)
                End With
            ElseIf intcursory >= 500 Then
                With panelques.VerticalScroll
                    .Value = Math.Min(.Value + 2, .Maximum)
                End With
            ElseIf intcursory >= 400 Then
                With panelques.VerticalScroll
                    .Value = Math.Min(.Value + 2, .Maximum)
                End With
            ElseIf intcursory >= 300 Then
                With panelques.VerticalScroll
                    .Value = Math.Min(.Value + 2, .Maximum)
                End With
            ElseIf intcursory >= 200 Then
                panelques.VerticalScroll.Value = 40
            Else
                panelques.VerticalScroll.Value = 40
            End If
        End If
    End Sub
    Private Sub lbldragtype2ans_dragleave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim lblitem As System.Windows.Forms.Label
        lblitem = CType(sender, System.Windows.Forms.Label)
        ' The slot is greyed again only if the drag was refused, so a slot highlighted for a Label
        ' drag keeps its colour.
        If e.Effect = DragDropEffects.None Then

            lblitem.BackColor = Color.LightGray
        End If
    End Sub
    ''' <summary>
    ''' For DT2, pressing on a slot temporarily swaps its text for the dragarray entry whose
    ''' dragarrayname matches the slot's name. The old text is parked in the shared field temp until
    ''' mouseup.
    ''' </summary>
    Private Sub lbldragtype2ans_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim i, j As Integer
        If strQuestType = "DT2" Then
            For i = 0 To 9
                If lbldragtype2ans(i).Visible = True Then
                    If dragarrayname(i) = sender.name Then
                        ' If no visible entry matches, j stays 0 and dragarray(0) is shown.
                        j = i
                    End If
                End If
            Next
            temp = sender.text
            sender.text = dragarray(j)
        End If
    End Sub
    ''' <summary>
    ''' Puts back the text saved by mousedown and clears temp, so each press and release pair must
    ''' reach the same slot.
    ''' </summary>
    Private Sub lbldragtype2ans_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If strQuestType = "DT2" Then
            sender.text = temp
            temp = ""
        End If
    End Sub
    ''' <summary>
    ''' Copies both Text and Tag from the dragged item label into the slot. The item label itself is
    ''' not changed here, so the same item can be dropped into several slots.
    ''' </summary>
    Private Sub lbldragtype2ans_dragdrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim strtext As String
        Dim tempContainer As System.Windows.Forms.Label = e.Data.GetData(GetType(Label))
        strtext = tempContainer.Text
        Dim lblitem As System.Windows.Forms.Label
        lblitem = CType(sender, System.Windows.Forms.Label)
        lblitem.BorderStyle = BorderStyle.FixedSingle
        lblitem.Text = strtext
        ' The Tag is what dragenter later reads to tell a filled slot from an empty one.
        lblitem.Tag = tempContainer.Tag
        lblitem.BackColor = Color.AliceBlue
        If strQuestType = "DT2" Then
            settooltipfordragtypeanswers()
        End If
    End Sub
    ''' <summary>
    ''' Takes the previous question's controls off the panels by type. Controls.Remove only detaches
    ''' them from the panel and does not dispose them.
    ''' </summary>
    Private Sub remove_controls(ByVal strqtype As String)
        Dim i As Integer
        If strqtype = "S" Or strqtype = "M" Then
            panelques.Controls.Remove(lblmcsaques)
        ElseIf strqtype = "SIM" Or strqtype = "SML" Or strqtype = "DT1" Or strqtype = "DT2" _
            Or strqtype = "DT3" Or strqtype = "SIM1" Or strqtype = "SIM2" Then
            panelques.Controls.Remove(lblmcsaques)
        End If
        If strqtype = "S" Then
            For i = 0 To UBound(rdomcsa)
                panelques.Controls.Remove(rdomcsa(i))
            Next
            For i = 0 To UBound(lblmcsaans)
                panelques.Controls.Remove(lblmcsaans(i))
            Next
        ElseIf strqtype = "M" Then
            For i = 0 To UBound(chkmcma)
                panelques.Controls.Remove(chkmcma(i))
            Next
            For i = 0 To UBound(lblmcsaans)
                panelques.Controls.Remove(lblmcsaans(i))
            Next
        ElseIf strQuestType = "DT2" Or strQuestType = "DT3" Then
            panelques.Controls.Remove(lblmcsaques)
            For i = 0 To 11
                panelques.Controls.Remove(lbldragtype2qus(i))
            Next
            For i = 0 To 11
                panelques.Controls.Remove(lbldragtype2ans(i))
            Next
        ElseIf strQuestType = "TL" Then
            panelques.Controls.Remove(lbltestletques)
            panelques.Controls.Remove(lbltestletquesdes)
            panelansoption.Controls.Remove(lbltestsimsubques)
            For i = 0 To UBound(buttestsimques)
                panelansoption.Controls.Remove(buttestsimques(i))
            Next
            cleartestsimansoption_controls()
        End If
        ' Review mode added explanation and, for drag types, ten pairs of review labels, which are
        ' removed here alongside the question controls.
        If gblnrevbutclk = True Then
            If strqtype = "S" Or strqtype = "M" Then
                panelques.Controls.Remove(lblexplnrev)
            ElseIf strqtype = "DT2" Or strqtype = "DT3" Then
                panelques.Controls.Remove(lblexplnrev)
                panelques.Controls.Remove(lblcoransrev)
                For i = 0 To 9
                    panelques.Controls.Remove(lbldragtype2qusrev(i))
                    panelques.Controls.Remove(lbldragtype2ansrev(i))
                Next
            End If
        End If
        ' With a result opened, the correct-answer labels are removed only when the answer check
        ' returns False, while the explanation label is always removed for these types.
        If gblnResOpen = True Then
            If strqtype = "DT2" Then
                If checkansfor_dragdroptype2ques() = False Then
                    panelques.Controls.Remove(lblcoransrev)
                    For i = 0 To 9
                        panelques.Controls.Remove(lbldragtype2qusrev(i))
                        panelques.Controls.Remove(lbldragtype2ansrev(i))
                    Next
                End If
                panelques.Controls.Remove(lblexplnrev)
            ElseIf strqtype = "DT3" Then
                If checkansfor_dragdroptype3ques() = False Then
                    panelques.Controls.Remove(lblcoransrev)
                    For i = 0 To 9
                        panelques.Controls.Remove(lbldragtype2qusrev(i))
                        panelques.Controls.Remove(lbldragtype2ansrev(i))
                    Next

                End If
                panelques.Controls.Remove(lblexplnrev)
            ElseIf strqtype = "S" Or strqtype = "M" Then
                panelques.Controls.Remove(lblexplnrev)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets per-question button state before navigating: a White show-answer button goes back to
    ''' the system control colour, and the notes image is cleared.
    ''' </summary>
    Private Sub setdefaultin_navmode()
        If butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        butnotes.Image = Nothing
    End Sub
    ''' <summary>
    ''' Shows an icon on the notes button when the question has a User_Notes entry other than the
    ''' "NA" placeholder.
    ''' </summary>
    Private Sub fetch_usernotes()
        Dim cmdnotes As OleDbCommand
        Dim drnotes As OleDbDataReader
        cmdnotes = New OleDbCommand("select notesfor_ques from User_Notes where Qid=" & gintqid, con)
        drnotes = cmdnotes.ExecuteReader()
        drnotes.Read()
        ' With no row the image is left as it was, so it depends on setdefaultin_navmode having
        ' cleared it first.
        If drnotes.HasRows Then
            If drnotes.Item(0) <> "NA" Then
                butnotes.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "correct.gif"))
                butnotes.ImageAlign = ContentAlignment.MiddleRight
            Else
                butnotes.Image = Nothing
            End If
        End If
        drnotes.Close()
    End Sub
    ''' <summary>
    ''' Looks the question up in BookMarkExam during an exam or in BookMark otherwise. Any match
    ''' sets QuestIds.Bookmarked to Yes, and this routine never sets it back to No.
    ''' </summary>
    Private Sub updatebookmarkflag()
        Dim cmdbk As OleDbCommand
        Dim drbk As OleDbDataReader
        Dim cmdupbk As OleDbCommand
        If gblnExamMode = True Then
            cmdbk = New OleDbCommand("select count(*) from BookMarkExam where Qid=" & gintqid, con)
            drbk = cmdbk.ExecuteReader
            drbk.Read()
            If drbk.Item(0) <> 0 Then
                cmdupbk = New OleDbCommand("update QuestIds set Bookmarked=Yes where Qid=" & gintqid, con)
                cmdupbk.ExecuteNonQuery()
            End If
        Else
            cmdbk = New OleDbCommand("select count(*) from BookMark where Qid=" & gintqid, con)
            drbk = cmdbk.ExecuteReader()
            drbk.Read()
            If drbk.Item(0) <> 0 Then
                cmdupbk = New OleDbCommand("update QuestIds set Bookmarked=Yes where Qid=" & gintqid, con)
                cmdupbk.ExecuteNonQuery()
            End If
        End If
        ' Both branches assign drbk, so this one Close covers whichever reader was opened.
        drbk.Close()
    End Sub
    ''' <summary>
    ''' Sends saving to the routine for the question type. "SIM2" and any type not listed, such as
    ''' "SIM", "SML" or "DT1", save nothing here.
    ''' </summary>
    Private Sub insertupdatetables(ByVal strqtype As String)
        Select Case strqtype
            Case "S"
                save_singletypeans()
            Case "M"
                save_multiplechoiceans()
            Case "TL"
                save_Testlettypequesans()
            Case "DT2"
                save_dragtype2ans()
            Case "DT3"
                save_dragtype3ans()
            Case "SIM2"
        End Select
    End Sub
    Private Sub save_singletypeans()
        Dim i, ansselno As Integer
        Dim cmdins As OleDbCommand
        Dim cmddel As OleDbCommand
        ' The old rows are deleted first so a question holds at most one saved choice. If no radio
        ' button is checked, it ends up with none.
        cmddel = New OleDbCommand("DELETE * from AnsSelected where QId = " & gintqid, con)
        cmddel.ExecuteNonQuery()
        For i = 0 To intansopt - 1
            ' The saved value is the radio button's Tag, not its position, and Exit For stops at
            ' the first checked option. rdomcsa must hold at least intansopt entries.
            If rdomcsa(i).Checked = True Then
                ansselno = rdomcsa(i).Tag
                cmdins = New OleDbCommand("INSERT INTO AnsSelected (QId,Answer) VALUES (" & gintqid & "," & ansselno & ")", con)
                cmdins.ExecuteNonQuery()
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Marks the current question as attempted in QuestIds whatever answer was saved.
    ''' </summary>
    Private Sub update_attemptedflag()
        Dim cmdupbk As OleDbCommand
        cmdupbk = New OleDbCommand("update QuestIds set Attempted = Yes where Qid=" & gintqid, con)
        cmdupbk.ExecuteNonQuery()
    End Sub

End Class
