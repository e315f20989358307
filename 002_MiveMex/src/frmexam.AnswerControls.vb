Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places the explanation label under the lowest visible drag label. Taking the count of
    ''' visible labels minus one as the last label assumes they are contiguous from slot 0, and at
    ''' least one must be visible.
    ''' </summary>
    Private Sub arrangedragtype3ctlsinresmode()
        Dim intqctlcount As Integer = 0
        Dim intansctlcount As Integer = 0
        Dim intindex As Integer

        If checkansfor_dragdroptype3ques() = False Then
            For intindex = 0 To UBound(lbldragtype2qusrev) - 1
                If lbldragtype2qusrev(intindex).Visible = True Then
                    intqctlcount = intqctlcount + 1
                End If
            Next

            ' The explanation sits 10 px below the last visible review caption.
            lblexplnrev.Top = lbldragtype2qusrev(intqctlcount - 1).Top + lbldragtype2qusrev(intqctlcount - 1).Height + 10
            lblexplnrev.Left = lbldragtype2qusrev(intqctlcount - 1).Left
        Else
            For intindex = 0 To UBound(lbldragtype2qus) - 1
                If lbldragtype2qus(intindex).Visible = True Then
                    intqctlcount = intqctlcount + 1
                End If
            Next
            For intindex = 0 To UBound(lbldragtype2ans) - 1
                If lbldragtype2ans(intindex).Visible = True Then
                    intansctlcount = intansctlcount + 1
                End If
            Next
            lblexplnrev.Left = lbldragtype2qus(intqctlcount - 1).Left
            ' The explanation goes under whichever column has more visible labels; on a tie it
            ' goes under the question column.
            If intansctlcount > intqctlcount Then
                lblexplnrev.Top = lbldragtype2ans(intansctlcount - 1).Top + lbldragtype2ans(intansctlcount - 1).Height
            Else
                lblexplnrev.Top = lbldragtype2qus(intqctlcount - 1).Top + lbldragtype2qus(intqctlcount - 1).Height
            End If
        End If
    End Sub

    ' Function to populate the question label control created earlier
    Private Sub populateSandMques()
        Dim odrselcmd As OleDb.OleDbCommand ' to select id and question from tbles
        Dim odrselrecord As OleDb.OleDbDataReader ' to read values fetched from the table
        Dim shlen1 As Int16 'length of string

        'Make field name in the Tabpage for the exhibit and question visible
        panelques.Visible = True

        'Set vertical scroll bar to zero
        panelques.VerticalScroll.Value = 0

        'Write the command to select id and question from questtbl table
        odrselcmd = New OleDb.OleDbCommand("SELECT Categories.CatName, Questions.QName FROM Categories INNER JOIN Questions ON Categories.Index = Questions.CatInd where Questions.QId = ?", con)
        ' Only the first row is read, so the question id must exist in Questions with a matching
        ' category.
        odrselcmd.Parameters.AddWithValue("?", gintqid)
        'Create datareader using opcreatetest object
        odrselrecord = odrselcmd.ExecuteReader

        'First read
        odrselrecord.Read()

        'Find out the length of question 
        shlen1 = Len(CStr(odrselrecord(1)))

        'Create label for showing the question
        lblmcsaques = New wraplabel
        'label will be placed 14 pixel to the right of question name caption in the left pane
        lblmcsaques.Location = New Point(17, 19)

        'Set the size of the label control created based on length of the question
        lblmcsaques.Size = New Size(shlen1, shlen1)
        ' With AutoSize on, the label takes its size from its text. The MaximumSize set after the
        ' text limits the width to the panel width minus 50, with height 0 meaning unlimited, so
        ' long questions wrap.
        lblmcsaques.AutoSize = True
        'Set the font for the label control the question will be displayed in
        lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)

        'Make the display in the label control created clear
        lblmcsaques.Text = ""

        'Assigning value of the questtext field of the currently read records to the label control created
        lblmcsaques.Text = odrselrecord(1)

        'Place the label control created on the panel control 
        panelques.Controls.Add(lblmcsaques)

        'close the data reader object 
        odrselrecord.Close()
        'give the maximum width value for the label control
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)

        'Set the tablelayoutpanel table size properties
        proctoset_tablepanellayoutdef()
        fetchexhibitforsandmques()
    End Sub

    Private Sub proctoset_tablepanellayoutdef()
        'Set the tablelayoutpanel table size properties to size the question and exhibit controls on tabpage  dynamically
        'Change table style so that width is automatically adjusted with width of the radio button and check box controls 
        Me.TableLayoutPanel2.RowStyles(0).SizeType = SizeType.Percent
        ' All of the height goes to row 0, and row 1 gets none.
        Me.TableLayoutPanel2.RowStyles(0).Height = 100
        'Change table style so that height is automatically adjusted with the height of the answer options
        Me.TableLayoutPanel2.RowStyles(1).SizeType = SizeType.Percent
        Me.TableLayoutPanel2.RowStyles(1).Height = 0
    End Sub
    ''' <summary>
    ''' Adds one answer option with its check box. intansopt must be 0 before the first option of a
    ''' question, because that value decides whether the option goes under the question or under the
    ''' previous option.
    ''' </summary>
    Private Sub create_checkboxctls(ByVal shansind As Int16, ByVal shqqid As Int16)
        Dim odrselcmdop As New OleDb.OleDbCommand
        Dim odrselopt As OleDb.OleDbCommand ' to select answer and index from table answers
        Dim odrselrecordopt As OleDb.OleDbDataReader
        Dim verifyanscheckedinsymformat As OleDb.OleDbCommand
        Dim odrvfyanscheckedinsymformat As OleDb.OleDbDataReader

        'write the commond to get values from database
        odrselopt = New OleDb.OleDbCommand("SELECT Answer,Index FROM Answers WHERE Index = ? and Qid = ?", con)
        ' OleDb matches ? placeholders by position, so the parameters must be added in the order
        ' Index, then Qid.
        odrselopt.Parameters.AddWithValue("?", shansind)
        odrselopt.Parameters.AddWithValue("?", shqqid)
        'Create datargreader object to read data
        odrselrecordopt = odrselopt.ExecuteReader

        'Read the data
        odrselrecordopt.Read()
        'Increase the size of the array of controls based on the answer options retrieved from the answers table 
        ReDim Preserve chkmcma(intansopt)
        ReDim Preserve lblmcsaans(intansopt)

        'Create new instance of all the check box and label controls
        chkmcma(intansopt) = New CheckBox
        lblmcsaans(intansopt) = New wraplabel

        'Make the check box control of the size which can accomarade the boxes fully  
        chkmcma(intansopt).Size = New System.Drawing.Size(16 - 1, 14)
        chkmcma(intansopt).AutoSize = True
        lblmcsaans(intansopt).AutoSize = True
        lblmcsaans(intansopt).Size = New System.Drawing.Size(39, 13)

        'Set the font for the checkbox and answer options label to be created in the tabpagetype1
        chkmcma(intansopt).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
        lblmcsaans(intansopt).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
        'Set the backcolor for the check box control created
        chkmcma(intansopt).BackColor = Color.Snow
        ' as not display order set then answer options are bound to be in the order in which the records are stored in the answers table 

        'To show the first answer option 10 points to the side of the matching question(dynamically created)
        ' and below the matching question(dynamically created)
        ' or below the current exhibit selected 
        If intansopt = 0 Then 'If this is the first answer option
            ' The left edge is the same either way; only the vertical start moves below the
            ' exhibit when it is shown.
            If pictestletques.Visible = True Then  ' If exhibit question and answer are made visible
                'Then see that the first ansoption is below the exhibit selected 
                chkmcma(intansopt).Left = lblmcsaques.Left + 10
                lblmcsaans(intansopt).Top = pictestletques.Top + pictestletques.Height + 10
            Else 'If exhibit of question and answers are not visible 
                'Then see answer option control is below the question label control 
                chkmcma(intansopt).Left = lblmcsaques.Left + 10
                lblmcsaans(intansopt).Top = lblmcsaques.Top + lblmcsaques.Height + 10
            End If
            ' The box top sits 5 px below its label's top for font sizes 12 and 14, and 2 px for
            ' any other size. For example, a label at top 120 with size 12 puts the box at 125.
            If strsize = 12 Or strsize = 14 Then
                chkmcma(intansopt).Top = lblmcsaans(intansopt).Top + 5
            Else
                chkmcma(intansopt).Top = lblmcsaans(intansopt).Top + 2
            End If
            ' Starting the label 20 px right of the box's left edge leaves room for the box before
            ' the text.
            lblmcsaans(intansopt).Left = chkmcma(intansopt).Left + 20
        Else 'Else if not the first answer option being made visible, then
            'Align the option with the just previous option (outside of points following)
            chkmcma(intansopt).Left = chkmcma(intansopt - 1).Left
            ' Each option starts 5 px below the bottom of the previous answer label, so a wrapped
            ' answer pushes the following ones down.
            lblmcsaans(intansopt).Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 5
            If strsize = 12 Or strsize = 14 Then
                chkmcma(intansopt).Top = lblmcsaans(intansopt).Top + 5
            Else
                chkmcma(intansopt).Top = lblmcsaans(intansopt).Top + 2
            End If
            lblmcsaans(intansopt).Left = chkmcma(intansopt).Left + 20
        End If

        'Make the label control's text equal to the answer text of current record
        lblmcsaans(intansopt).Text = odrselrecordopt(0)
        'Give maximum width for the animation control  
        lblmcsaans(intansopt).MaximumSize = New Size(panelques.Width - 80, 0)

        'Assign the answer index (unique field of the answers table) to the tag field of the label so that in future access could be done by just looking at thie property
        chkmcma(intansopt).Tag = odrselrecordopt(1)
        chkmcma(intansopt).Name = "chkmcma" & intansopt

        'Put the check box and label as control of the tab panel table 
        panelques.Controls.Add(chkmcma(intansopt))
        panelques.Controls.Add(lblmcsaans(intansopt))

        'Command object to retrieve the records from the AnsSelected table 
        verifyanscheckedinsymformat = New OleDb.OleDbCommand("select count(*) from AnsSelected WHERE QId = ? and Answer = ?", con)
        ' The saved-answer lookup uses gintqid rather than shqqid, so both must name the same
        ' question.
        verifyanscheckedinsymformat.Parameters.AddWithValue("?", gintqid)
        verifyanscheckedinsymformat.Parameters.AddWithValue("?", odrselrecordopt(1))
        'DataReader object to execute the command 
        odrvfyanscheckedinsymformat = verifyanscheckedinsymformat.ExecuteReader
        odrvfyanscheckedinsymformat.Read()

        'Set selected value to the check box if found in the answerselected table 
        If odrvfyanscheckedinsymformat(0) <> 0 Then
            chkmcma(intansopt).CheckState = CheckState.Checked
            'Check if the answer selected is correct and display appropriate message 
            If gblnResOpen = True Then
                If checksingtypeansin_resmode(odrselrecordopt(1)) = False Then
                    lblmcsaans(intansopt).BackColor = Color.FromArgb(255, 106, 106)
                Else
                    lblmcsaans(intansopt).BackColor = Color.PaleGreen
                End If
            End If
            ' Runs after the results colouring, so in review mode every chosen answer ends up red,
            ' even a correct one.
            If gblnrevbutclk = True Then
                lblmcsaans(intansopt).BackColor = Color.FromArgb(255, 106, 106)
            End If
        End If
        'Increment answer index by 1 so as to get the next answer index in the answers table
        intansopt = intansopt + 1
        'Close the command and datareader object related to answerselected table
        odrvfyanscheckedinsymformat.Close()
        'Colse the command and datareader object related to answers table 
        odrselrecordopt.Close()
    End Sub
    ''' <summary>
    ''' Uses the same placement, font offsets and saved-answer rules as create_checkboxctls, but
    ''' with a radio button.
    ''' </summary>
    Private Sub create_radiobutton(ByVal shansind As Int16, ByVal shqqid As Int16)
        Dim odrselcmdop As New OleDb.OleDbCommand
        Dim odrselopt As OleDb.OleDbCommand ' to select answer and index from table answers
        Dim odrselrecordopt As OleDb.OleDbDataReader
        Dim verifyanscheckedinsymformat As OleDb.OleDbCommand
        Dim odrvfyanscheckedinsymformat As OleDb.OleDbDataReader

        'write the commond to get values from database
        odrselopt = New OleDb.OleDbCommand("SELECT Answer,Index FROM Answers WHERE Index = ? and Qid = ?", con)
        ' Parameters are positional: Index first, then Qid.
        odrselopt.Parameters.AddWithValue("?", shansind)
        odrselopt.Parameters.AddWithValue("?", shqqid)
        'Create datargreader object to read data
        odrselrecordopt = odrselopt.ExecuteReader

        'Read the data
        odrselrecordopt.Read()
        'Increase the size of the array of controls based on the answer options retrieved from the answers table 
        ReDim Preserve rdomcsa(intansopt)
        ReDim Preserve lblmcsaans(intansopt)

        'Create new instance of all the radio button and label controls
        rdomcsa(intansopt) = New RadioButton
        lblmcsaans(intansopt) = New wraplabel

        'Make the radio button control of the size which can accomarade the boxes fully  
        rdomcsa(intansopt).AutoSize = True
        rdomcsa(intansopt).BackColor = Color.Snow
        lblmcsaans(intansopt).AutoSize = True
        lblmcsaans(intansopt).Size = New System.Drawing.Size(39, 13)
        rdomcsa(intansopt).Size = New System.Drawing.Size(14, 13)

        'Set the font for the radio button and answer options label to be created in the tabpagetype1
        rdomcsa(intansopt).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
        lblmcsaans(intansopt).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)

        ' as not display order set then answer options are bound to be in the order in which the records are stored in the answers table 

        'To show the first answer option 10 points to the side of the matching question(dynamically created)
        ' and below the matching question(dynamically created)
        ' or below the current exhibit selected 
        If intansopt = 0 Then 'If this is the first answer option
            If pictestletques.Visible = True Then  ' If exhibit question and answer are made visible
                'Then see that the first ansoption is below the exhibit selected 
                rdomcsa(intansopt).Left = lblmcsaques.Left + 10
                lblmcsaans(intansopt).Top = pictestletques.Top + pictestletques.Height + 10
            Else 'If exhibit of question and answers are not visible 
                'Then see answer option control is below the question label control 
                rdomcsa(intansopt).Left = lblmcsaques.Left + 10
                lblmcsaans(intansopt).Top = lblmcsaques.Top + lblmcsaques.Height + 10
            End If
            If strsize = 12 Or strsize = 14 Then
                rdomcsa(intansopt).Top = lblmcsaans(intansopt).Top + 5
            Else
                rdomcsa(intansopt).Top = lblmcsaans(intansopt).Top + 2
            End If
            lblmcsaans(intansopt).Left = rdomcsa(intansopt).Left + 20

        Else 'Else if not the first answer option being made visible, then
            'Align the option with the just previous option (outside of points following)
            rdomcsa(intansopt).Left = rdomcsa(intansopt - 1).Left
            lblmcsaans(intansopt).Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 5
            If strsize = 12 Or strsize = 14 Then
                rdomcsa(intansopt).Top = lblmcsaans(intansopt).Top + 5
            Else
                rdomcsa(intansopt).Top = lblmcsaans(intansopt).Top + 2
            End If
            lblmcsaans(intansopt).Left = rdomcsa(intansopt).Left + 20
        End If

        'Make the text of the radio button empty 
        rdomcsa(intansopt).Text = ""
        'Make the label control's text equal to the answer text of current record
        lblmcsaans(intansopt).Text = odrselrecordopt(0)
        'Give maximum width for the animation control  
        lblmcsaans(intansopt).MaximumSize = New Size(panelques.Width - 80, 0)

        'Assign the answer index (unique field of the answers table) to the tag field of the label so that in future access could be done by just looking at thie property
        rdomcsa(intansopt).Tag = odrselrecordopt(1)
        Dim shindex As Integer
        shindex = odrselrecordopt(1)
        rdomcsa(intansopt).Name = "rdomcsa" & intansopt

        'Put the radio button and label as control of the tab panel table 
        panelques.Controls.Add(rdomcsa(intansopt))
        panelques.Controls.Add(lblmcsaans(intansopt))

        'Command object to retrieve the records from the AnsSelected table 
        verifyanscheckedinsymformat = New OleDb.OleDbCommand("select count(*) from AnsSelected WHERE QId = ? and Answer = ?", con)
        verifyanscheckedinsymformat.Parameters.AddWithValue("?", gintqid)
        verifyanscheckedinsymformat.Parameters.AddWithValue("?", odrselrecordopt(1))
        'DataReader object to execute the command 
        odrvfyanscheckedinsymformat = verifyanscheckedinsymformat.ExecuteReader
        'Read the values
        odrvfyanscheckedinsymformat.Read()

        'Set selected value to the radio button if found in the answerselected table 
        If odrvfyanscheckedinsymformat(0) <> 0 Then
            ' Checking this button clears any other radio button already checked in the panel.
            rdomcsa(intansopt).Checked = True
            'Check if the answer selected is correct and display appropriate message 
            If gblnResOpen = True Then
                If checksingtypeansin_resmode(odrselrecordopt(1)) = False Then
                    lblmcsaans(intansopt).BackColor = Color.FromArgb(255, 106, 106)
                Else
                    lblmcsaans(intansopt).BackColor = Color.PaleGreen
                End If
            End If
            ' Runs after the results colouring, so review mode always leaves a chosen answer red.
            If gblnrevbutclk = True Then
                lblmcsaans(intansopt).BackColor = Color.FromArgb(255, 106, 106)
            End If
        End If

        'Increment answer index by 1 so as to get the next answer index in the answers table
        intansopt = intansopt + 1
        'Close the command and datareader object related to answerselected table
        odrvfyanscheckedinsymformat.Close()
        'Colse the command and datareader object related to answers table 
        odrselrecordopt.Close()
    End Sub
    'Procedure for popuating the question with selected answer 
    Private Sub populatedragndropquesans()
        Dim odrselcmd As OleDb.OleDbCommand ' to select id and question from tbles
        Dim odrselrecord As OleDb.OleDbDataReader ' to read values fetched from the table
        Dim shlen1 As Int16 'length of string

        'Make the field name in the tabpage for exhibit and question is visible 
        panelques.Visible = True

        'Command to read questtext of the question selected
        odrselcmd = New OleDb.OleDbCommand("SELECT Categories.CatName, Questions.QName FROM Categories INNER JOIN Questions ON Categories.Index = Questions.CatInd where Questions.QId = ?", con)
        odrselcmd.Parameters.AddWithValue("?", gintqid)
        'Data reader object to execute command object
        odrselrecord = odrselcmd.ExecuteReader
        'Read the data from the data reader object 
        odrselrecord.Read()

        'Get length of the questtext retrieved
        shlen1 = Len(CStr(odrselrecord(1)))

        'Create the new instance of label control created
        lblmcsaques = New wraplabel
        'The label will be placed 14 pixel to the right of question name caption in the left pane
        lblmcsaques.Location = New Point(15, 19)
        'set the size of the label control created based on length of the question
        lblmcsaques.Size = New Size(shlen1, shlen1)
        lblmcsaques.AutoSize = True
        'Set the font to be used for display of the question
        lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)

        'Make display  on the label control empty 
        lblmcsaques.Text = ""
        'make the text displayed by the control label created equal to the questtext of the record 
        lblmcsaques.Text = odrselrecord(1)
        'Place the label control created on the panel control 
        panelques.Controls.Add(lblmcsaques)
        'close the data reader object 
        odrselrecord.Close()
        'give maximum width for the label control
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)
        'create the dragdrop control
        randomizedragtype2_questionoptions()
        ' Answer labels must exist before dispdragtype2ansselected writes saved drops into them by
        ' serial.
        create_ctlfordragtype2ansoption()

        dispdragtype2ansselected()

        assignwidthandheight_todragtype2ctls()
        proctoset_tablepanellayoutdef()
        ' Runs after the saved drops are painted AliceBlue, since the tooltip chosen depends on
        ' that colour.
        settooltipfordragtypeanswers()
    End Sub

    Private Sub settooltipfordragtypeanswers()
        Dim intindex As Integer
        ' Covers every answer slot, 0 to 11.
        For intindex = 0 To UBound(lbldragtype2ans) - 1
            If lbldragtype2ans(intindex).Visible = True Then
                If lbldragtype2ans(intindex).BackColor = Color.AliceBlue Then
                    ToolTip1.SetToolTip(lbldragtype2ans(intindex), "Please click and hold the mouse left button" & vbCrLf & "to view original content after drag-n-drop")
                Else
                    ' Clearing the tooltip stops a label that no longer holds a drop from showing
                    ' the hint.
                    ToolTip1.SetToolTip(lbldragtype2ans(intindex), "")
                End If
            End If
        Next
    End Sub
    'Procedure to randomize the answer options 
    Private Sub randomizedragtype2_questionoptions()
        Dim shmax As Int16
        Dim shmin As Int16
        Dim shrand As Int16
        Dim sharandind(12) As Int16
        Dim shindex As Int16
        Dim shindex1 As Int16
        'Command object to read the records 
        Dim odrselcmd As OleDb.OleDbCommand
        'DataReader object to execute reading from the command object
        Dim odrselrec As OleDb.OleDbDataReader

        'Get the caption associated with the dragndrop question
        'command object to read the caption information form the dragndrop table  
        odrselcmd = New OleDb.OleDbCommand("select min(AnsSrno),max(AnsSrno) from DragNDrop where QID = ? and Quesctlvisible=yes", con)
        odrselcmd.Parameters.AddWithValue("?", gintqid)
        'DataReader to execute the command object
        odrselrec = odrselcmd.ExecuteReader
        'read the records and assign the value to local variables
        odrselrec.Read()
        shmin = odrselrec(0)
        shmax = odrselrec(1)
        odrselrec.Close()

        odrselcmd = New OleDb.OleDbCommand("select * from DragNDrop where QID = ? and Quesctlvisible=yes", con)
        odrselcmd.Parameters.AddWithValue("?", gintqid)
        odrselrec = odrselcmd.ExecuteReader
        'Check if the records are being read 
        If odrselrec.HasRows = True Then
            odrselrec.Read()
            ' A null or zero AnsRand on the first visible row means no order is stored yet. Once
            ' the order is saved, the same shuffled order is reused every time this question is
            ' shown.
            If IIf(IsDBNull(odrselrec("AnsRand")) = True, 0, odrselrec("AnsRand")) = 0 Then
                'Generate a random order for every answer option
                For shindex1 = shmin - 1 To shmax - 1
pointerofgeneratingrandnum22:
                    'Initialise the random number generator
                    Randomize()
                    'generate random number between shmin value & shmax omerated earlier
                    shrand = Int(((shmax - shmin) + 1) * Rnd() + shmin)
                    'Find out if the number has already been generated
                    For shindex = 0 To shmax - 1
                        If shrand = sharandind(shindex) Then
                            GoTo pointerofgeneratingrandnum22
                        End If
                    Next
                    'Assign the random value to the array item 
                    sharandind(shindex1) = shrand
                    Try
                        'Update the Ans rand values 
                        Dim odrendcmd As New OleDb.OleDbCommand("Update DragNDrop set AnsRand = ? where QID = ? and AnsSrno = ? and Quesctlvisible=yes", con)
                        odrendcmd.Parameters.AddWithValue("?", sharandind(shindex1))
                        odrendcmd.Parameters.AddWithValue("?", gintqid)
                        ' The row with serial n receives sharandind(n - 1), so serial 3 gets the
                        ' third value drawn.
                        odrendcmd.Parameters.AddWithValue("?", shindex1 + 1)
                        odrendcmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error in opening the recorset objct")
                    End Try
                Next
            End If
        End If
        'Close the dataReader object 
        odrselrec.Close()
        'Create question controls for displaying dragtype2 questions
        create_labelctlfor_dragtype2ques()
    End Sub

    'Procedure to create the controls for answers
    Private Sub create_labelctlfor_dragtype2ques()
        'Command object for reading from the dragndrop table
        Dim odrselcmd As OleDb.OleDbCommand
        Dim odrselrec As OleDb.OleDbDataReader
        'Command object for reading from the dragndrop table
        Dim odrselordernomax As OleDb.OleDbCommand
        Dim odrselordernomaxrec As OleDb.OleDbDataReader
        Dim shval1 As Int16
        Dim strcaption As String = ""
        Dim shcount As Int16

        'Create label control for the dragndrop question
        create_labeltodispques()

        shcount = 0
        'Command object to read from the dragndrop table based on the question id
        odrselcmd = New OleDb.OleDbCommand("select * from DragNDrop where Qid = ? and Quesctlvisible=yes", con)
        odrselcmd.Parameters.AddWithValue("?", gintqid)
        'Set the datareader object to execute command object
        odrselrec = odrselcmd.ExecuteReader
        'Loop till the end of records of the table 
        While odrselrec.Read()
            'index value of the answer of the record currently being read
            shval1 = odrselrec("AnsRand")

            'Command object to read the ansserial number based on the index value of answer 
            odrselordernomax = New OleDb.OleDbCommand("select AnsSrno,Question from DragNDrop where AnsSrno = ? and QID = ? and Quesctlvisible=yes", con)
            odrselordernomax.Parameters.AddWithValue("?", shval1)
            odrselordernomax.Parameters.AddWithValue("?", gintqid)
            'Dataradar object to execute the command
            odrselordernomaxrec = odrselordernomax.ExecuteReader
            'Read the data 
            odrselordernomaxrec.Read()
            'Save the question title of the record retrieved in the variable 
            strcaption = odrselordernomaxrec(1)
            'Trim the value and store it in the  variable which contains the question title
            strcaption = Trim(strcaption)
            ' The slot index only advances for a caption not shown yet, so the visible caption
            ' labels always fill slots from 0 upward without gaps.
            If checkforcaption(strcaption) = False Then
                'Make the control associated with the question visible
                lbldragtype2qus(shcount).Visible = True
                'Put the question in the current record being read(answer option serial of the current record being read into ansrand field) in the label control 
                lbldragtype2qus(shcount).Text = odrselordernomaxrec("Question")
                'Assign ansOPTION serial number in the tag property of the label control created
                lbldragtype2qus(shcount).Tag = odrselordernomaxrec("AnsSrno")
                shcount = shcount + 1
            Else
                'Hide the question control
                lbldragtype2qus(shcount).Visible = False
            End If
            'Close the Dataradar object 
            odrselordernomaxrec.Close()
        End While
        'Close the dataradar object of the dragndrop table
        odrselrec.Close()
    End Sub

    Private Function checkforcaption(ByRef strcaption As String) As Boolean
        Dim shcntindex As Int16
        Dim strquestiontitle As String
        Dim blncheck As Boolean

        ' Repeated captions are detected only for question type DT2; for any other type every
        ' caption is shown.
        If strQuestType = "DT2" Then
            'get the question title from the first caption control 
            strquestiontitle = lbldragtype2qus(0).Text
            blncheck = False
            'loop till number of fixed question caption
            For shcntindex = 0 To UBound(lbldragtype2qus) - 1
                'if the two option matches then 
                If Trim(lbldragtype2qus(shcntindex).Text) = strcaption Then
                    'return a value true
                    blncheck = True
                    'exit the function
                    Exit For
                End If
            Next
        End If
        checkforcaption = blncheck
    End Function

    'Procedure to create labels for questions
    Private Sub create_labeltodispques()
        Dim shindex As Integer
        'Declare array to contain 13 elements
        ReDim lbldragtype2qus(12)
        'Loop 12 times to create 12 controls at runtine
        For shindex = 0 To 11
            ' Slot 12 stays empty, and the loops over these arrays stop at UBound - 1.
            lbldragtype2qus(shindex) = New Label
            lbldragtype2qus(shindex).Name = "lbldragtype2qus" & shindex + 1
            'Make the label invisible
            lbldragtype2qus(shindex).Visible = False
            lbldragtype2qus(shindex).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2qus(shindex).AutoSize = True
            'Set the font for the label to be created
            lbldragtype2qus(shindex).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
            'Set the back colour for the status label control
            lbldragtype2qus(shindex).BackColor = Color.LightGray
            'Put the label on the questext table panel 
            panelques.Controls.Add(lbldragtype2qus(shindex))
            AddHandler lbldragtype2qus(shindex).MouseDown, AddressOf lbldragtype2qus_mousedown
            AddHandler lbldragtype2qus(shindex).GiveFeedback, AddressOf lbldragtype2qus_givefeedback
        Next
    End Sub

    Private Sub create_ctlfordragtype2ansoption()
        Dim shindex As Integer
        Dim strans As String
        'Command object for reading from the dragndrop table
        Dim odrselcmd As OleDb.OleDbCommand
        Dim odrselrec As OleDb.OleDbDataReader

        'Declare array to contain 13 elements
        ReDim lbldragtype2ans(12)
        'Loop 12 times to create 12 controls at runtine
        For shindex = 0 To 11
            lbldragtype2ans(shindex) = New Label
            lbldragtype2ans(shindex).Name = "lbldragtype2ans" & shindex + 1
            'Make the label invisible
            lbldragtype2ans(shindex).Visible = False
            lbldragtype2ans(shindex).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2ans(shindex).AutoSize = True
            'Set the font for the label to be created
            lbldragtype2ans(shindex).Font = New System.Drawing.Font("Microsoft Sans Serif", strsize, System.Drawing.FontStyle.Regular)
            'Set the back colour for the status label control
            lbldragtype2ans(shindex).BackColor = Color.LightGray
            ' Answer labels are the drop targets, while caption labels only start drags.
            lbldragtype2ans(shindex).AllowDrop = True
            'Put the label on the questext table panel 
            panelques.Controls.Add(lbldragtype2ans(shindex))

            AddHandler lbldragtype2ans(shindex).DragDrop, AddressOf lbldragtype2ans_dragdrop
            AddHandler lbldragtype2ans(shindex).DragEnter, AddressOf lbldragtype2ans_dragenter
            AddHandler lbldragtype2ans(shindex).DragOver, AddressOf lbldragtype2ans_dragover
            AddHandler lbldragtype2ans(shindex).DragLeave, AddressOf lbldragtype2ans_dragleave

            AddHandler lbldragtype2ans(shindex).MouseDown, AddressOf lbldragtype2ans_mousedown
            AddHandler lbldragtype2ans(shindex).MouseUp, AddressOf lbldragtype2ans_mouseup

        Next

        ' Ordered by AnsSrno so that slot i shows serial i + 1; dispdragtype2ansselected relies on
        ' this when it writes to slot AnsSrNo - 1.
        odrselcmd = New OleDb.OleDbCommand("select * from DragNDrop where Qid = ? and Ansctlvisible=yes order by AnsSrno", con)
        odrselcmd.Parameters.AddWithValue("?", gintqid)
        odrselrec = odrselcmd.ExecuteReader
        shindex = 0
        While odrselrec.Read
            'Assign the answer option to a variable 
            strans = odrselrec("Answer")

            'Make the answer control visible 
            lbldragtype2ans(shindex).Visible = True
            lbldragtype2ans(shindex).Text = strans

            ' Keeps each slot's original answer text and label name side by side. Both arrays must
            ' already hold at least one element before this runs, and each row grows them by one
            ' so the next slot exists.
            dragarray(shindex) = strans
            dragarrayname(shindex) = lbldragtype2ans(shindex).Name

            ReDim Preserve dragarray(UBound(dragarray) + 1)
            ReDim Preserve dragarrayname(UBound(dragarrayname) + 1)

            shindex = shindex + 1
        End While
        'Close the command object
        odrselrec.Close()
    End Sub

    Private Sub dispdragtype2ansselected()
        'Command object to read from dragndrop table
        Dim odrdragdrselcmd As OleDb.OleDbCommand
        'Command object to read from dragndrop table
        Dim odrdragdrselcmdrec As OleDb.OleDbDataReader
        Dim odrdragdrselcmdrec1 As OleDb.OleDbDataReader
        Dim odrdragdrselcmd1 As OleDb.OleDbCommand

        'Read all the records from table based on current question id and answer selected field not being eq=0
        odrdragdrselcmd = New OleDb.OleDbCommand("select AnsSrNo,Question,AnsSel from DragNDrop where QID = ? and AnsSel<>0 order by AnsSrNo", con)
        odrdragdrselcmd.Parameters.AddWithValue("?", gintqid)
        'Execute the data reader object
        odrdragdrselcmdrec = odrdragdrselcmd.ExecuteReader
        'Read the data from the datareader object
        While odrdragdrselcmdrec.Read()
            'Create command object to get the question in case
            odrdragdrselcmd1 = New OleDb.OleDbCommand("select Question from DragNDrop where QID = ? and AnsSrNo = ?", con)
            odrdragdrselcmd1.Parameters.AddWithValue("?", gintqid)
            odrdragdrselcmd1.Parameters.AddWithValue("?", odrdragdrselcmdrec(2))
            'Create data reader object 
            odrdragdrselcmdrec1 = odrdragdrselcmd1.ExecuteReader
            'Check if the reader object has records 
            If odrdragdrselcmdrec1.HasRows = True Then
                'Read
                odrdragdrselcmdrec1.Read()
                'Display the ques instance stored in the dragndrop table in the Selected optionctrls based on the index stored in the question table
                lbldragtype2ans(odrdragdrselcmdrec(0) - 1).Text = odrdragdrselcmdrec1("Question")
                'put the question instance select serial number in the tag field of the control
                lbldragtype2ans(odrdragdrselcmdrec(0) - 1).Tag = odrdragdrselcmdrec(2)
                'paint the backcolor of the control of question selected
                lbldragtype2ans(odrdragdrselcmdrec(0) - 1).BackColor = Color.AliceBlue
            End If
            odrdragdrselcmdrec1.Close()
        End While
        'Close datareader object
        odrdragdrselcmdrec.Close()
        ' Review or result marking is applied on top of the restored drops.
        If gblnrevbutclk = True Or gblnResOpen = True Then
            dispdragtype2ansselected_inrevmode()
        End If
    End Sub
End Class
