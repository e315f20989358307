' Shows a drag-and-drop question for the global question id gintqid, reading everything through
' the shared OLE DB connection con. The question text and picture come from Type1ImagePath, drop
' targets are laid over the picture at positions from Coordinates, and draggable answer labels
' from DragDropType1 are placed in a grid in panelanswer. Load calls setdefval and then
' disp_question, which chains through the build steps in a fixed order; in review or result mode
' the chain goes on to draw a second, correct-answer copy of the picture. Dropping an answer
' copies its text, Tag and colour onto a target, and Save writes each target's choice back as
' AnsSel. The flags gblnExamMode, gblnResOpen and gblnrevbutclk decide which buttons work and
' whether targets are coloured green or red.
Imports System.Data.OleDb
Public Class frmDragandDropImage
    ''' <summary>
    ''' Drop targets over the question picture. ReDim gives 13 slots but only indices 0 to 11 get
    ''' labels; target i stands for AnsSrNo i+1 in DragDropType1 when loading and saving.
    ''' </summary>
    Private lbldragans() As Label

    ''' <summary>
    ''' Tops of the question label and picture, added in display order; setdefval resets it to a
    ''' single slot before disp_question writes into it.
    ''' </summary>
    Private intctltops() As Integer
    ''' <summary>
    ''' Path read from Type1ImagePath.conf_filepath; the text "NA" means none, which leaves the
    ''' exhibit button disabled.
    ''' </summary>
    Private conf_file As String
    ''' <summary>
    ''' Draggable answer labels in panelanswer, filled in shuffled AnsRnd order with visible ones
    ''' packed from index 0.
    ''' </summary>
    Private lbldragtype1ansoption() As Label
    ''' <summary>
    ''' Tops of the correct-answer controls; the last slot is always the next free one, and the
    ''' array grows by one after each write.
    ''' </summary>
    Private intlblcoranstops() As Integer
    ''' <summary>
    ''' Correct-answer labels over picboxcorans, grown by one per Coordinates row in
    ''' createlabeltodispansin_revresmode.
    ''' </summary>
    Private lblcorans() As Label
    Private intlblansopttops() As Integer
    Private intlblansoptleft() As Integer
    Private strhtmlpath As String
    ''' <summary>
    ''' Compared against the WM_SIZE wParam, where 0 means the window was restored.
    ''' </summary>
    Const SC_RESTORE As Integer = 0
    Const WM_SIZE As Integer = &H5
    Const SIZE_MINIMIZED As Int32 = &H1
    Const SIZE_MAXIMIZED As Int32 = &H2

    ''' <summary>
    ''' When the window is maximized or restored, the question label's wrap width is reset to the
    ''' panel width minus 30 and the picture is moved 25 px below the label, because a new wrap
    ''' width changes the label's height. Minimizing changes nothing, and the base handler always
    ''' runs.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' CAPTURE WINDOW MAXIMIZE MESSAGE AND ALSO RESTORE DOWN
        If m.Msg = WM_SIZE Then
            Select Case m.WParam.ToInt64
                Case SIZE_MINIMIZED
                Case SIZE_MAXIMIZED
                    Me.lblQuestion.MaximumSize = New Size(Me.panelquestion.Width - 30, 0)
                    Me.PicboxQuestion.Top = lblQuestion.Top + lblQuestion.Height + 25
                Case SC_RESTORE
                    Me.lblQuestion.MaximumSize = New Size(Me.panelquestion.Width - 30, 0)
                    Me.PicboxQuestion.Top = lblQuestion.Top + lblQuestion.Height + 25
            End Select

        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Order matters: setdefval sizes the tops arrays before disp_question writes to them,
    ''' endisctls needs the labels that disp_question creates, and the colour routines run last
    ''' because they only recolour lblrevcorans once it has been made visible.
    ''' </summary>
    Private Sub frmDragandDropImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblQuesIdValue.Text = gintqid
        setdefval()
        disp_question()
        strhtmlpath = ""
        proctocheckforexplanation()
        endisctls()
        If gstrfontcolor = "black" Then
            proctochange_controlcolortoblack()
        ElseIf gstrfontcolor = "snow" Then
            proctochange_controlcolortosnow()
        End If

    End Sub

    Private Sub proctochange_controlcolortosnow()

        Me.panelquestion.BackColor = Color.Snow
        Me.panelanswer.BackColor = Color.Snow
        Me.lblQuestion.BackColor = Color.Snow
        Me.lblQuestion.ForeColor = Color.Black
        If lblrevcorans.Visible = True Then
            lblrevcorans.BackColor = Color.Snow
            lblrevcorans.ForeColor = Color.Black
        End If

    End Sub

    Private Sub proctochange_controlcolortoblack()
        Me.panelquestion.BackColor = Color.Black
        Me.panelanswer.BackColor = Color.Black
        Me.lblQuestion.BackColor = Color.Black
        Me.lblQuestion.ForeColor = Color.White
        If lblrevcorans.Visible = True Then
            lblrevcorans.BackColor = Color.Black
            lblrevcorans.ForeColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Shows the explanation button unless Expln for this DT1 question is "NA". The second check
    ''' runs after the first, so in result or review mode it decides visibility even when exam mode
    ''' skipped the first.
    ''' </summary>
    Private Sub proctocheckforexplanation()
        Dim cmdexpln As New OleDbCommand("SELECT Expln FROM Questions where QId = " & gintqid & " and QType='DT1'", con)
        Dim drexpln As OleDbDataReader = cmdexpln.ExecuteReader
        drexpln.Read()
        Dim strexp As String = drexpln!Expln
        If gblnExamMode = False Then
            If strexp <> "NA" Then
                butexpln.Visible = True
            Else
                butexpln.Visible = False
            End If
        End If
        drexpln.Close()
        If (gblnrevbutclk = True Or gblnResOpen = True) Then
            If strexp <> "NA" Then
                butexpln.Visible = True
            Else
                butexpln.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the second column of the first tblhtmlfilepath row for the id; with no row, strpath
    ''' is never assigned and Nothing is returned.
    ''' </summary>
    Private Function checkforhtmlexpln(ByVal intqqid As Integer) As String
        Dim strpath As String
        Dim cmd As New OleDbCommand("select * from tblhtmlfilepath where Qid=" & intqqid, con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            strpath = dr(1)
        End If
        dr.Close()
        Return strpath
    End Function

    ''' <summary>
    ''' Exam mode disables showing answers and explanations, and result or review mode locks all
    ''' editing. Each tops array is reset to one zero slot so the write-at-UBound-then-grow pattern
    ''' starts at index 0.
    ''' </summary>
    Private Sub setdefval()
        butexhibit.Enabled = False

        If gblnExamMode = True Then
            cmdShowAns.Enabled = False
            butexpln.Enabled = False
        End If
        If gblnResOpen = True Or gblnrevbutclk = True Then
            butexpln.Text = "Explanation"
            butexpln.Enabled = True
            cmdSave.Enabled = False
            cmdClose.Text = "Close"
            cmdShowAns.Enabled = False
            cmdReset.Enabled = False
            lblTime.Visible = False
            butexhibit.Enabled = False
        End If
        ReDim intctltops(0)
        ReDim intlblansoptleft(0)
        ReDim intlblcoranstops(0)
        ReDim intlblansopttops(0)
    End Sub
    ''' <summary>
    ''' In result or review mode, disables every visible target and answer label so nothing can be
    ''' dragged or dropped; the 0 to 11 range matches the twelve labels created.
    ''' </summary>
    Private Sub endisctls()
        If gblnResOpen = True Or gblnrevbutclk = True Then
            Dim i As Integer
            For i = 0 To 11
                If lbldragans(i).Visible = True Then
                    lbldragans(i).Enabled = False
                End If
                If lbldragtype1ansoption(i).Visible = True Then
                    lbldragtype1ansoption(i).Enabled = False
                End If

            Next

        End If
    End Sub
    ''' <summary>
    ''' Reads the question text, picture path and configuration path, then builds targets and answer
    ''' options in that order, because later steps fill the labels the earlier steps create.
    ''' </summary>
    Private Sub disp_question()
        Dim cmdcon As New OleDbCommand("select * from Type1ImagePath where Qid=" & gintqid, con)
        Dim dr As OleDbDataReader = cmdcon.ExecuteReader
        dr.Read()
        If dr.HasRows Then
            lblQuestion.Text = dr!QName
            lblQuestion.Font = New Font("Microsoft Sans Serif", gintfontsize, FontStyle.Regular)

            ' A maximum height of 0 leaves the height unbounded, so the label wraps at the panel
            ' width minus 30.
            lblQuestion.MaximumSize = New Size(Me.panelquestion.Width - 30, 0)

            ' Stores the value in the last slot and then adds a fresh slot, keeping the last slot
            ' free for the next write.
            intctltops(UBound(intctltops)) = lblQuestion.Top

            ReDim Preserve intctltops(UBound(intctltops) + 1)
            ' The stored image path is relative to the application folder.
            PicboxQuestion.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, dr!ImgPathType1))
            PicboxQuestion.SizeMode = PictureBoxSizeMode.AutoSize
            PicboxQuestion.Top = lblQuestion.Top + lblQuestion.Height + 25
            intctltops(UBound(intctltops)) = PicboxQuestion.Top
            conf_file = dr!conf_filepath
            If conf_file <> "NA" Then
                panelusercontrol.Enabled = True
                butexhibit.Enabled = True
            End If
        End If
        ' Runs after the configuration check so review and result modes keep the exhibit button
        ' off even when a configuration file exists.
        If gblnResOpen = True Or gblnrevbutclk = True Then
            butexhibit.Enabled = False
        End If
        dr.Close()
        create_labelforans()
        dispdragtypeansoption()
    End Sub
    ''' <summary>
    ''' Sizes the question picture from the first visible PictureBox row in Coordinates, if one
    ''' exists.
    ''' </summary>
    Private Sub proctosetpicboxwidthandheight()

        Dim cmdcon As New OleDbCommand("select * from Coordinates where QID=" & gintqid & " and Ctltype='PictureBox' and Ctlvisible=Yes", con)
        Dim dr As OleDbDataReader = cmdcon.ExecuteReader
        dr.Read()
        If dr.HasRows Then
            PicboxQuestion.Width = dr!CtlWidth
            PicboxQuestion.Height = dr!CtlHeight
        End If

    End Sub
    ''' <summary>
    ''' Creates twelve hidden pink targets as children of PicboxQuestion, so their Top and Left are
    ''' relative to the picture, and then positions them.
    ''' </summary>
    Private Sub create_labelforans()
        ReDim lbldragans(12)
        Dim i As Integer
        For i = 0 To 11
            lbldragans(i) = New Label
            lbldragans(i).Name = "lbldrag" & i + 1
            lbldragans(i).AutoSize = True
            lbldragans(i).BorderStyle = BorderStyle.FixedSingle
            lbldragans(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            lbldragans(i).BackColor = Color.Pink
            lbldragans(i).Visible = False
            PicboxQuestion.Controls.Add(lbldragans(i))
        Next i
        dispansboxes()
    End Sub
    ''' <summary>
    ''' Each visible Label row in Coordinates reveals the next target in read order and gives it
    ''' that row's position and size; the code expects no more than twelve rows, one per created
    ''' label.
    ''' </summary>
    Private Sub dispansboxes()
        Dim i As Integer
        Dim cmdcon As New OleDbCommand("select * from coordinates where Qid=" & gintqid & "and Ctltype='Label' and CtlVisible= yes", con)
        Dim dr As OleDbDataReader = cmdcon.ExecuteReader
        While dr.Read()
            lbldragans(i).Visible = True
            lbldragans(i).Top = dr!CtlTop
            lbldragans(i).Left = dr!CtlLeft
            lbldragans(i).Width = dr!CtlWidth
            lbldragans(i).Height = dr!CtlHeight
            ' "Placeholder" marks an empty target; reset, deselectans and saveansselected test for
            ' this exact text.
            lbldragans(i).Text = "Placeholder"
            lbldragans(i).AllowDrop = True
            ' Only targets that are shown get drop handlers.
            AddHandler lbldragans(i).DragDrop, AddressOf Me.lbldragans_dragdrop
            AddHandler lbldragans(i).DragEnter, AddressOf Me.lbldragans_dragenter

            i = i + 1
        End While
        dr.Close()
    End Sub

    ''' <summary>
    ''' Accepts a drop only when the data carries a Label, which is what the answer labels'
    ''' MouseDown supplies, and grants only Copy.
    ''' </summary>
    Private Sub lbldragans_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim l As Label = CType(sender, Label)
        If e.Data.GetDataPresent(GetType(Label)) Then
            e.Effect = DragDropEffects.Copy
            l.BorderStyle = BorderStyle.FixedSingle
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Copies the dragged answer's text, Tag (its AnsSrNo) and Plum colour onto the target, while
    ''' the source label stays in place. saveansselected later reads the Tag as the chosen serial
    ''' number.
    ''' </summary>
    Private Sub lbldragans_dragdrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim newlabel As Label = CType(e.Data.GetData(GetType(Label)), Label)
        Dim stext As String = newlabel.Text
        Dim tmp As Label = CType(sender, Label)
        tmp.BorderStyle = BorderStyle.FixedSingle
        tmp.Text = stext
        tmp.Tag = newlabel.Tag
        tmp.BackColor = newlabel.BackColor
        tmp.AutoSize = True
    End Sub

    ''' <summary>
    ''' Shuffles answer order once per question. If the first visible row has no AnsRnd or has 0, a
    ''' permutation of AnsSrNo values from min to max is written into AnsRnd; a nonzero value keeps
    ''' the existing order across openings.
    ''' </summary>
    Private Sub dispdragtypeansoption()
        Dim cmdcon As OleDbCommand
        Dim rs As OleDbDataReader
        Dim intLower As New Short
        Dim intUpper As New Short
        Dim randarray(12) As Short
        Dim intRandomValue As Short
        Dim intCount2 As Short
        Dim intLoop As Short
        cmdcon = New OleDbCommand("select min(AnsSrNo),max(AnsSrNo) from DragDropType1 where QID=" & gintqid & " and AnsCtlVisible=yes", con)
        rs = cmdcon.ExecuteReader
        rs.Read()
        intLower = rs(0)
        intUpper = rs(1)
        rs.Close()
        cmdcon = New OleDbCommand("select * from DragDropType1 where QID=" & gintqid & " and AnsCtlVisible=yes", con)
        rs = cmdcon.ExecuteReader
        If rs.HasRows = True Then
            rs.Read()
            ' Only the first row is checked; a nonzero value there skips shuffling for all rows.
            If IIf(IsDBNull(rs!AnsRnd) = True, 0, rs!AnsRnd) = 0 Then

                ' Fills intUpper slots, pairing slot k with AnsSrNo k+1. Example: with min 1 and
                ' max 4, each draw is Int(4*Rnd()+1), giving 1 to 4, and any draw already stored
                ' is repeated.
                For intCount2 = 0 To intUpper - 1
Again:
                    Randomize()
                    intRandomValue = Int(((intUpper - intLower) + 1) * Rnd() + intLower)

                    ' randarray starts as zeros, so values of 1 or more only match numbers already
                    ' drawn.
                    For intLoop = 0 To intUpper - 1
                        If intRandomValue = randarray(intLoop) Then
                            GoTo Again  'If the new number is in the array then repeat the process to
                            ' generate a number.
                        End If
                    Next intLoop

                    randarray(intCount2) = intRandomValue   'Place the generated number in the array
                    Try
                        Dim abc As New OleDbCommand("Update DragDropType1 set AnsRnd =" & randarray(intCount2) & " where QID=" & gintqid & " and AnsSrNo=" & intCount2 + 1 & "and AnsCtlVisible=yes", con)
                        abc.ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed update shows a message and the loop moves on to the next slot.
                        MsgBox("Error in opening the recorset objct")
                    End Try

                Next intCount2
            End If
        End If
        rs.Close()
        create_lblansoptionctlfordragtypeques()
    End Sub
    ''' <summary>
    ''' For each visible row, takes its AnsRnd, looks up the answer whose AnsSrNo equals that number
    ''' and shows it on the next option label, so screen order follows the shuffle. The Tag holds
    ''' the AnsSrNo.
    ''' </summary>
    Private Sub create_lblansoptionctlfordragtypeques()
        create_labelforansoption()
        Dim i As Short = 0
        Dim cmdcon As New OleDbCommand("select * from DragDropType1 where Qid=" & gintqid & " and AnsCtlVisible=yes", con)
        Dim dr As OleDbDataReader = cmdcon.ExecuteReader
        Dim strcaption As String
        Dim ansreader As OleDbDataReader
        Dim ansrandno As Short
        While dr.Read()
            ansrandno = dr!AnsRnd
            Dim cmd1 As New OleDbCommand("select AnsSrNo,Answer from DragDropType1 where AnsSrNo=" & ansrandno & "and QID=" & gintqid & " and AnsCtlVisible=yes", con)
            ansreader = cmd1.ExecuteReader
            ansreader.Read()
            strcaption = ansreader(1)
            ' An answer whose text is already shown is skipped. Because i only advances on a shown
            ' label, the visible labels stay contiguous from index 0.
            If checkforcaption(strcaption) = False Then
                lbldragtype1ansoption(i).Visible = True
                lbldragtype1ansoption(i).Text = ansreader!Answer
                lbldragtype1ansoption(i).Tag = ansreader!AnsSrNo
                i = i + 1
            Else
                lbldragtype1ansoption(i).Visible = False
            End If
            ansreader.Close()
        End While
        dr.Close()
        ' Layout must come after the texts are set, because AutoSize widths decide each label's
        ' Left.
        setthelocation()
        dispdragtypeansselected()

    End Sub
    ''' <summary>
    ''' Builds twelve hidden Plum option labels in panelanswer with drag handlers; the thirteenth
    ''' slot from ReDim stays empty.
    ''' </summary>
    Private Sub create_labelforansoption()
        ReDim lbldragtype1ansoption(12)
        Dim i As Integer
        For i = 0 To 11
            lbldragtype1ansoption(i) = New Label
            lbldragtype1ansoption(i).Name = "lbldragtype1ansoption" & i + 1
            lbldragtype1ansoption(i).Visible = False
            lbldragtype1ansoption(i).AutoSize = True
            lbldragtype1ansoption(i).BorderStyle = BorderStyle.FixedSingle
            lbldragtype1ansoption(i).Font = New Font("Microsoft Sans Serif", gintfontsize, FontStyle.Regular)
            lbldragtype1ansoption(i).BackColor = Color.Plum
            panelanswer.Controls.Add(lbldragtype1ansoption(i))
            AddHandler lbldragtype1ansoption(i).MouseDown, AddressOf Me.lbldragtype1ansoption_mousedown
            AddHandler lbldragtype1ansoption(i).GiveFeedback, AddressOf Me.lbldragtype1ansoption_givefeedback
        Next i
    End Sub
    ''' <summary>
    ''' Starts a copy drag that carries the label object itself, which the targets' handlers read
    ''' back.
    ''' </summary>
    Private Sub lbldragtype1ansoption_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lblClicked As Label = CType(sender, Label)
        lblClicked.DoDragDrop(lblClicked, DragDropEffects.Copy)

    End Sub
    ''' <summary>
    ''' Replaces the drag cursor: the form icon for a Move effect, otherwise the hand. Targets only
    ''' grant Copy, so the hand is what normally shows.
    ''' </summary>
    Private Sub lbldragtype1ansoption_givefeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        e.UseDefaultCursors = False
        If (e.Effect And DragDropEffects.Move) = DragDropEffects.Move Then
            System.Windows.Forms.Cursor.Current = New Cursor(Me.Icon.Handle)
        Else
            System.Windows.Forms.Cursor.Current = Cursors.Hand
        End If
    End Sub
    ''' <summary>
    ''' True when any of the first twelve option labels, with its text trimmed, equals the caption;
    ''' the caption itself is not trimmed.
    ''' </summary>
    Private Function checkforcaption(ByRef strcaption As String) As Boolean
        Dim strtmp As String = lbldragtype1ansoption(0).Text
        Dim intloop As Short
        Dim blnret As Boolean = False
        For intloop = 0 To UBound(lbldragtype1ansoption) - 1
            If Trim(lbldragtype1ansoption(intloop).Text) = strcaption Then
                blnret = True
                Exit For
            End If
        Next
        Return blnret
    End Function
    ''' <summary>
    ''' Lays the options out three per row from (23, 12) with 10 px gaps. Example: label 1 Left is
    ''' label 0's Left plus its width plus 10, and label 3 starts a new row 10 px below label 0's
    ''' bottom. Hidden labels are placed too, but since visible ones come first they leave no gaps.
    ''' </summary>
    Private Sub setthelocation()
        Dim intleft As Integer
        Dim inttop As Integer
        Dim i As Integer
        intleft = 23
        inttop = 12
        For i = 0 To 11
            If i = 0 Then
                lbldragtype1ansoption(i).Left = intleft
                lbldragtype1ansoption(i).Top = inttop
            Else
                If i Mod 3 = 0 Then
                    inttop = lbldragtype1ansoption(i - 3).Top + lbldragtype1ansoption(i - 3).Height + 10

                    lbldragtype1ansoption(i).Left = intleft
                    lbldragtype1ansoption(i).Top = inttop
                Else
                    lbldragtype1ansoption(i).Left = lbldragtype1ansoption(i - 1).Left + lbldragtype1ansoption(i - 1).Width + 10

                    lbldragtype1ansoption(i).Top = inttop
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Restores saved choices. For each row with a nonzero Dispcoranssrno, ordered by AnsSrNo, it
    ''' finds the answer whose AnsSrNo equals AnsSel and puts it on target AnsSrNo-1. In review,
    ''' that target turns green when AnsSel equals Dispcoranssrno and red otherwise.
    ''' </summary>
    Private Sub dispdragtypeansselected()
        Dim cmdcon As New OleDbCommand("select AnsSrNo,Answer,AnsSel,Dispcoranssrno from DragDropType1 where QID=" & gintqid & " and Dispcoranssrno<>0 order by AnsSrNo", con)
        Dim cmdans As OleDbCommand
        Dim dr As OleDbDataReader = cmdcon.ExecuteReader

        Dim ansDr As OleDbDataReader

        While dr.Read()
            ' dr(2) is AnsSel, the third column of the outer select list.
            cmdans = New OleDbCommand("select Answer from DragDropType1 where QID=" & gintqid & "and AnsSrNo= " & dr(2), con)
            ansDr = cmdans.ExecuteReader
            If ansDr.HasRows = True Then
                ansDr.Read()

                lbldragans(dr!AnsSrNo - 1).Text = ansDr!Answer
                lbldragans(dr!AnsSrNo - 1).Tag = dr!AnsSel
                If gblnResOpen = True Or gblnrevbutclk = True Then
                    If dr!AnsSel = dr!Dispcoranssrno Then
                        lbldragans(dr!AnsSrNo - 1).BackColor = Color.PaleGreen
                    Else
                        lbldragans(dr!AnsSrNo - 1).BackColor = Color.FromArgb(255, 106, 106)

                    End If

                End If
            Else
                If gblnResOpen = True Or gblnrevbutclk = True Then
                    lbldragans(dr!AnsSrNo - 1).BackColor = Color.FromArgb(255, 106, 106)
                End If
            End If

            ansDr.Close()
        End While
        dr.Close()
        showcoransin_revresmode()
    End Sub
    ''' <summary>
    ''' Result mode shows the correct-answer section only when checkanscor finds a wrong choice;
    ''' review mode always shows it. The caption sits 25 px below the question picture.
    ''' </summary>
    Private Sub showcoransin_revresmode()
        If gblnResOpen = True Then
            If checkanscor() = False Then
                Me.lblrevcorans.Visible = True
                Me.lblrevcorans.Text = "Correct answer for this question is as follows"
                Me.lblrevcorans.Font = New Font("Microsoft Sans Serif", gintfontsize, FontStyle.Regular)
                lblrevcorans.Top = Me.PicboxQuestion.Top + PicboxQuestion.Height + 25
                intlblcoranstops(UBound(intlblcoranstops)) = lblrevcorans.Top
                ReDim Preserve intlblcoranstops(UBound(intlblcoranstops) + 1)
                displayimage()

            End If
        ElseIf gblnrevbutclk = True Then
            Me.lblrevcorans.Visible = True
            Me.lblrevcorans.Text = "Correct answer for this question is as follows"
            Me.lblrevcorans.Font = New Font("Microsoft Sans Serif", gintfontsize, FontStyle.Regular)
            lblrevcorans.Top = Me.PicboxQuestion.Top + PicboxQuestion.Height + 25
            intlblcoranstops(UBound(intlblcoranstops)) = lblrevcorans.Top
            ReDim Preserve intlblcoranstops(UBound(intlblcoranstops) + 1)
            displayimage()
        End If
    End Sub
    ''' <summary>
    ''' True only if every row with a nonzero Dispcoranssrno has AnsSel equal to it, and also true
    ''' when there are no such rows. Example: rows (2,2) and (3,1) give False at the second row.
    ''' </summary>
    Private Function checkanscor() As Boolean
        Dim blnretvar As Boolean = True
        Dim cmdcon As New OleDbCommand("SELECT dispcoranssrno,AnsSel FROM DragDropType1 where QId = " & gintqid & " and dispcoranssrno<>0", con)
        Dim dr As OleDbDataReader = cmdcon.ExecuteReader
        While dr.Read
            If dr!Dispcoranssrno <> dr!AnsSel Then
                blnretvar = False
                Exit While
            End If
        End While
        dr.Close()
        Return blnretvar
    End Function
    ''' <summary>
    ''' Loads the question picture again into picboxcorans below the caption so the correct answers
    ''' can be drawn over a copy.
    ''' </summary>
    Private Sub displayimage()
        Dim cmdcon As New OleDbCommand("select * from Type1ImagePath where Qid=" & gintqid, con)
        Dim dr As OleDbDataReader = cmdcon.ExecuteReader
        dr.Read()

        If dr.HasRows Then
            Me.picboxcorans.Visible = True
            picboxcorans.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, dr!ImgPathType1))
            picboxcorans.SizeMode = PictureBoxSizeMode.AutoSize
            picboxcorans.Top = lblrevcorans.Top + lblrevcorans.Height + 25
            intlblcoranstops(UBound(intlblcoranstops)) = picboxcorans.Top
            ReDim Preserve intlblcoranstops(UBound(intlblcoranstops) + 1)

        End If
        dr.Close()
        createlabeltodispansin_revresmode()
    End Sub
    ''' <summary>
    ''' Creates one label on picboxcorans per visible Label row in Coordinates, at the same
    ''' positions as the drop targets.
    ''' </summary>
    Private Sub createlabeltodispansin_revresmode()
        Dim cmdcoor As New OleDbCommand("select * from coordinates where Qid=" & gintqid & "and Ctltype='Label' and CtlVisible= yes", con)
        Dim intcount As Integer
        Dim dr As OleDbDataReader = cmdcoor.ExecuteReader

        While dr.Read
            ' intcount starts at 0, so the first pass makes a one-slot array and each later row
            ' adds one slot.
            ReDim Preserve lblcorans(intcount)
            lblcorans(intcount) = New Label
            lblcorans(intcount).Visible = True
            lblcorans(intcount).Top = dr!CtlTop
            lblcorans(intcount).Left = dr!CtlLeft
            lblcorans(intcount).Width = dr!CtlWidth
            lblcorans(intcount).Height = dr!CtlHeight
            lblcorans(intcount).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            picboxcorans.Controls.Add(lblcorans(intcount))
            intlblcoranstops(UBound(intlblcoranstops)) = lblcorans(intcount).Top
            ReDim Preserve intlblcoranstops(UBound(intlblcoranstops) + 1)
            intcount = intcount + 1

        End While
        dr.Close()
        displaycorans()
    End Sub

    ''' <summary>
    ''' Writes the correct answers in AnsSrNo order onto the labels in creation order, so the i-th
    ''' answer lines up with the i-th Coordinates row.
    ''' </summary>
    Private Sub displaycorans()
        Dim i As Integer = 0
        Dim cmd As New OleDbCommand("select Answer from DragDropType1 where Qid=" & gintqid & " and Dispcoranssrno <>0  order by AnsSrNo", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        While dr.Read()
            lblcorans(i).Text = dr!Answer
            lblcorans(i).AutoSize = True
            lblcorans(i).BackColor = Color.PaleGreen
            i = i + 1
        End While
        dr.Close()
    End Sub
    Private Sub butexpln_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexpln.Click
        Dim frmexp As New frmhtmlflashcard
        frmexp.ShowDialog()
        frmexp.Text = "Flash Card"
    End Sub
    ''' <summary>
    ''' Any reply other than No clears every visible target back to the pink placeholder and resets
    ''' the show-answer toggle to off. Tags are left as they are, but saving checks for
    ''' "Placeholder" first, so these targets save 0.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        Dim intans As MsgBoxResult
        intans = MsgBox("Do you want to reset the answer?", MsgBoxStyle.YesNo)
        If intans <> MsgBoxResult.No Then
            Dim intloop As Integer
            'This loop makes the selected values unchecked..Clearing the selected Answer
            For intloop = 0 To 11
                If lbldragans(intloop).Visible = True Then
                    lbldragans(intloop).Text = "Placeholder"
                    lbldragans(intloop).BackColor = Color.Pink
                End If
            Next
            cmdShowAns.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub
    Private Sub butexhibit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butexhibit.Click

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes focus so MouseWheel events go to this panel.
    ''' </summary>
    Private Sub panelquestion_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelquestion.MouseEnter
        panelquestion.Focus()
    End Sub

    ''' <summary>
    ''' Scrolls by 2 per wheel event, clamped to the scroll range. Example: at Value 1, scrolling up
    ''' gives -1, which is below a minimum of 0, so Value becomes 0.
    ''' </summary>
    Private Sub panelquestion_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelquestion.MouseWheel
        If e.Delta > 0 Then
            If panelquestion.VerticalScroll.Value - 2 >= panelquestion.VerticalScroll.Minimum Then
                panelquestion.VerticalScroll.Value -= 2
            Else
                panelquestion.VerticalScroll.Value = panelquestion.VerticalScroll.Minimum
            End If
        Else
            If panelquestion.VerticalScroll.Value + 2 <= panelquestion.VerticalScroll.Maximum Then
                panelquestion.VerticalScroll.Value += 2
            Else
                panelquestion.VerticalScroll.Value = panelquestion.VerticalScroll.Maximum
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes focus so MouseWheel events go to this panel.
    ''' </summary>
    Private Sub panelanswer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelanswer.MouseEnter
        panelanswer.Focus()
    End Sub

    ''' <summary>
    ''' Same clamped 2-step scrolling as the question panel.
    ''' </summary>
    Private Sub panelanswer_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelanswer.MouseWheel
        If e.Delta > 0 Then
            If panelanswer.VerticalScroll.Value - 2 >= panelanswer.VerticalScroll.Minimum Then
                panelanswer.VerticalScroll.Value -= 2
            Else
                panelanswer.VerticalScroll.Value = panelanswer.VerticalScroll.Minimum
            End If
        Else
            If panelanswer.VerticalScroll.Value + 2 <= panelanswer.VerticalScroll.Maximum Then
                panelanswer.VerticalScroll.Value += 2
            Else
                panelanswer.VerticalScroll.Value = panelanswer.VerticalScroll.Maximum
            End If
        End If
    End Sub
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        saveansselected()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Pairs the i-th visible row read with target i and writes AnsSel for AnsSrNo i+1. A
    ''' placeholder saves 0, text matching this row's answer saves the row's AnsSrNo, and any other
    ''' text saves the Tag (the dropped option's AnsSrNo), which Val turns into 0 when empty.
    ''' </summary>
    Private Sub saveansselected()
        Dim cmd As OleDbCommand
        Dim rs As OleDbDataReader
        Dim i As Short = 0
        Dim ansSel As Short
        Dim strans1, strans2 As String
        Dim intUpper As Integer = UBound(lbldragans)
        cmd = New OleDbCommand("Select AnsSrNo,Answer from DragDropType1 where QID=" & gintqid & " and AnsCtlVisible=yes", con)
        rs = cmd.ExecuteReader
        If rs.HasRows = True Then
            While rs.Read()
                ' intUpper is 12, so at most twelve rows are written.
                If i < intUpper Then
                    ansSel = Val(lbldragans(i).Tag)
                    strans1 = Trim(lbldragans(i).Text)
                    strans2 = rs!Answer
                    If lbldragans(i).Text = "Placeholder" Then
                        Dim cmd2 As New OleDbCommand("update DragDropType1 set AnsSel = 0 where QID=" & gintqid & " and AnsSrNo=" & i + 1, con)
                        cmd2.ExecuteNonQuery()
                    ElseIf strans1 = strans2 Then
                        Dim cmd1 As New OleDbCommand("update DragDropType1 set AnsSel=" & rs!AnsSrNo & " where QID=" & gintqid & " and AnsSrNo=" & i + 1, con)
                        cmd1.ExecuteNonQuery()
                    Else
                        If strans1 <> rs!Answer Then
                            Dim cmd1 As New OleDbCommand("update DragDropType1 set AnsSel=" & ansSel & " where QID=" & gintqid & " and AnsSrNo=" & i + 1, con)
                            cmd1.ExecuteNonQuery()
                        End If
                    End If
                    i = i + 1
                End If
            End While
        End If
        rs.Close()
    End Sub


    ''' <summary>
    ''' The button's BackColor holds the toggle state: Control means answers are hidden, White means
    ''' they are shown.
    ''' </summary>
    Private Sub cmdShowAns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowAns.Click
        If cmdShowAns.BackColor = Color.FromKnownColor(KnownColor.Control) Then
            cmdShowAns.BackColor = Color.White
            showdragtypeans()
        ElseIf cmdShowAns.BackColor = Color.White Then
            cmdShowAns.BackColor = Color.FromKnownColor(KnownColor.Control)
            deselectans()
        End If
    End Sub
    ''' <summary>
    ''' Fills targets in order with the correct answers, taking rows with a nonzero Dispcoranssrno
    ''' by AnsSrNo and colouring them green; Tags are not changed.
    ''' </summary>
    Private Sub showdragtypeans()
        Dim i As Integer = 0
        Dim cmd As New OleDbCommand("select Answer from DragDropType1 where Qid=" & gintqid & " and Dispcoranssrno <>0  order by AnsSrNo", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        While dr.Read()
            lbldragans(i).Text = dr!Answer
            lbldragans(i).BackColor = Color.PaleGreen
            i = i + 1
        End While
        dr.Close()
    End Sub
    ''' <summary>
    ''' UBound is 12, so this covers indices 0 to 11 and skips the empty thirteenth slot; visible
    ''' targets go back to the pink placeholder.
    ''' </summary>
    Private Sub deselectans()
        Dim intloopcount As Integer
        For intloopcount = 0 To UBound(lbldragans) - 1
            If lbldragans(intloopcount).Visible = True Then
                lbldragans(intloopcount).Text = "Placeholder"
                lbldragans(intloopcount).AutoSize = True
                lbldragans(intloopcount).BackColor = Color.Pink
            End If
        Next
    End Sub


End Class
