' Prepares the exam form when it opens and lays out its drag-and-drop labels, working through the
' shared OleDb connection `con` and module-level state. Load reads the font size and the
' AdminConfig switches, takes the lowest-Index question, then follows one of three paths: result
' view (gblnResOpen), review of incorrect questions (gblnrevbutclk), or a fresh exam. A fresh exam
' wipes the stored answers and the simulator result files before anything is shown. The colour and
' screen-mode routines keep the icon file path in each PictureBox's Tag, and the Escape handler
' compares that path to tell which mode is active. The font routines switch between the value 12
' and the saved prevstrsize for whichever control set strQuestType selects.
Imports System.IO
Imports System.Data.OleDb
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stacks the drag-type-2 question labels down the panel under lblmcsaques, with a 20 pixel gap
    ''' before the first and 10 between the rest. The answer column starts level with the first
    ''' question. For example, lblmcsaques at Top 10 with Height 40 puts question 0 at 70, and if
    ''' question 0 is 30 high, question 1 goes to 110. In review or result mode the "rev" labels are
    ''' then stacked below the last visible question.
    ''' </summary>
    Private Sub setscreenfor_dragtype2quesinrestoremode()
        Dim intCnt, i, intrevcnt As Integer
        ' Scrolling back to the top first means the Top values assigned below are measured from
        ' the panel's unscrolled origin.
        intrevcnt = 0 : intCnt = 0 : panelques.VerticalScroll.Value = 0
        ' A zero maximum height leaves the height unbounded, while the width cap keeps the label
        ' 50 pixels narrower than the panel.
        lblmcsaques.MaximumSize = New System.Drawing.Size(panelques.Width - 50, 0)
        ' Sizes have to be set before stacking, because each Top below is computed from the
        ' previous label's Height.
        assignwidthandheight_todragtype2ctls()
        For i = 0 To 9
            If lbldragtype2qus(i).Visible = True Then
                If i = 0 Then
                    lbldragtype2qus(i).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                Else
                    ' The offset comes from index i - 1 even when that label is hidden, so the
                    ' spacing assumes the visible labels come first in the array.
                    lbldragtype2qus(i).Top = lbldragtype2qus(i - 1).Top + lbldragtype2qus(i - 1).Height + 10
                End If
                ' intCnt - 1 is used later as the index of the last visible question, which holds
                ' only when the visible labels fill indices 0 to intCnt - 1. With none visible it
                ' would be -1, which falls outside the array.
                intCnt = intCnt + 1
            End If
        Next
        For i = 0 To 9
            If lbldragtype2ans(i).Visible = True Then
                If i = 0 Then
                    ' Starting at the first question's Top lines the answer column up beside the
                    ' question column.
                    lbldragtype2ans(i).Top = lbldragtype2qus(0).Top
                Else
                    lbldragtype2ans(i).Top = lbldragtype2ans(i - 1).Top + lbldragtype2ans(i - 1).Height + 10
                End If
            End If
        Next
        ' In review mode the correct-answer heading and the rev labels are always laid out below
        ' the questions.
        If gblnrevbutclk = True Then
            lblcoransrev.MaximumSize = New System.Drawing.Size(panelques.Width - 50, 0)
            ' The heading goes 10 pixels below the bottom of the last counted question label.
            lblcoransrev.Top = lbldragtype2qus(intCnt - 1).Top + lbldragtype2qus(intCnt - 1).Height + 10
            For i = 0 To 9
                If lbldragtype2qusrev(i).Visible = True Then
                    If i = 0 Then
                        lbldragtype2qusrev(i).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                    Else
                        lbldragtype2qusrev(i).Top = lbldragtype2qusrev(i - 1).Top + lbldragtype2qusrev(i - 1).Height + 10
                    End If
                    intrevcnt = intrevcnt + 1
                End If
            Next
            ' Unlike the question loop, this one positions all ten rev answer labels whether they
            ' are visible or not.
            For i = 0 To 9
                If i = 0 Then
                    lbldragtype2ansrev(i).Top = lbldragtype2qusrev(0).Top
                Else
                    lbldragtype2ansrev(i).Top = lbldragtype2ansrev(i - 1).Top + lbldragtype2ansrev(i - 1).Height + 10
                End If
            Next
        Else
            ' In result view, the correct-answer block is arranged only when the stored answer
            ' checks as wrong (False), using the check that matches DT2 or DT3. Other question
            ' types get no block.
            If gblnResOpen = True Then
                If strQuestType = "DT2" Then
                    If checkansfor_dragdroptype2ques() = False Then
                        arrange_dragtypectlsinresmode(intCnt)
                    End If
                ElseIf strQuestType = "DT3" Then
                    If checkansfor_dragdroptype3ques() = False Then
                        arrange_dragtypectlsinresmode(intCnt)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Repeats the review-mode layout of the rev labels for result view. k is the count of visible
    ''' question labels, and k - 1 locates the last one, so k must be at least 1.
    ''' </summary>
    Private Sub arrange_dragtypectlsinresmode(ByVal k As Integer)
        Dim intCnt, i As Integer
        intCnt = 0 : i = 0
        lblcoransrev.MaximumSize = New System.Drawing.Size(panelques.Width - 50, 0)
        lblcoransrev.Top = lbldragtype2qus(k - 1).Top + lbldragtype2qus(k - 1).Height + 10
        i = 0
        While i <= 9
            If lbldragtype2qusrev(i).Visible = True Then
                If i = 0 Then
                    lbldragtype2qusrev(i).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                Else
                    lbldragtype2qusrev(i).Top = lbldragtype2qusrev(i - 1).Top + lbldragtype2qusrev(i - 1).Height + 10
                End If
                intCnt = intCnt + 1
            End If
            i = i + 1
        End While
        i = 0
        While i <= 9
            If i = 0 Then
                lbldragtype2ansrev(i).Top = lbldragtype2qusrev(0).Top
            Else
                lbldragtype2ansrev(i).Top = lbldragtype2ansrev(i - 1).Top + lbldragtype2ansrev(i - 1).Height + 10
            End If
            i = i + 1
        End While
    End Sub
    Private Sub getconn()
    End Sub
    ''' <summary>
    ''' On any drop onto the form, each visible answer label is recoloured from its Tag: a Tag equal
    ''' to 0 gets LightGray and any other value gets AliceBlue. Hidden labels keep their colour.
    ''' </summary>
    Private Sub frmexam_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        Dim intCnt As Integer
        intCnt = 0
        While intCnt <= 9
            If lbldragtype2ans(intCnt).Visible = True Then
                If lbldragtype2ans(intCnt).Tag = 0 Then
                    lbldragtype2ans(intCnt).BackColor = Color.LightGray
                Else
                    lbldragtype2ans(intCnt).BackColor = Color.AliceBlue
                End If
            End If
            intCnt = intCnt + 1
        End While
    End Sub
    ''' <summary>
    ''' F1 opens the compiled help file from the Help folder under the application directory. Escape
    ''' acts only in full screen, which is detected by picfullscreen.Tag holding the
    ''' normalscreen.jpg path.
    ''' </summary>
    Private Sub frmexam_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\Help\Examsim.chm")
        End If
        If e.KeyCode = Keys.Escape Then
            If picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "normalscreen.jpg") Then
                ' The Tag is switched together with the image because later checks read the mode
                ' from the Tag path, not from the picture.
                picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg")
                picfullscreen.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg"))
                proctosetdefvalues()
                gstrscreenmode = "normalscreen"
                ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The order matters here: fetch_font_size sets strsize and prevstrsize before any question is
    ''' displayed. The Previous button is disabled first, then the AdminConfig read may disable
    ''' other buttons, and fetchcurqidandindex supplies the id of the question to show. Only the
    ''' fresh-exam path clears stored answers, so result and review views still see the data from
    ''' the previous sitting.
    ''' </summary>
    Private Sub frmexam_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strdate As String = ""
        Dim intCurqid As Short
        blnprevdisabled = False
        load_time()
        fetch_font_size()
        butprev.Enabled = False
        butreview.Enabled = True
        TextBox1.SelectionStart = 0
        ' The format gives the full weekday, full month name, two-digit day and four-digit year.
        ' Ten spaces then separate it from the exam name in the title.
        strdate = DateTime.Now.ToString("dddd, MMMM dd, yyyy")
        lblexamtitle.Text = strdate & Space(10) & gstrExamName
        enabledisablenavigationbutt_onformload()
        intCurqid = fetchcurqidandindex()
        simsubqtyp = Me.Text
        ' Result view stops and hides the timer, then uses disp_screencoloranddisplaymode to
        ' restore the saved colour and screen mode.
        If gblnResOpen = True Then
            tmrexamtime.Enabled = False
            lbltime.Visible = False
            butpausetime.Visible = False
            procto_dispquesandansoption(intCurqid)
            disp_screencoloranddisplaymode()
        ElseIf gblnrevbutclk = True Then
            tmrexamtime.Enabled = False
            lbltime.Enabled = False
            butpausetime.Enabled = False
            review_incorrectquesonly()
        Else
            ' The previous sitting's answers and result files are cleared before the first
            ' question is shown, so nothing carries over into the new exam.
            delete_table_entry()
            procto_dispquesandansoption(intCurqid)
            proctoset_screencoloranddisplaymode()
            disp_bookmarkedques()
            ' The three review filters are reset so the new exam starts with none of them active.
            gblnrevbookmarkques = False : gblnrevincorrectques = False : gblnrevunans = False
        End If
    End Sub
    ''' <summary>
    ''' Sets up the colour-toggle and screen-mode icons from the saved globals. Each icon shows the
    ''' option the user can switch to: togglewhite when the text is black, and normalscreen while in
    ''' full screen. An empty value is treated like "snow" or "normalscreen", and any other value
    ''' changes nothing. The file path is stored in Tag so the other handlers can compare it later.
    ''' </summary>
    Private Sub disp_screencoloranddisplaymode()
        If gstrfontcolor = "black" Then
            pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "togglewhite.jpg")
            pictogglecolor.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "togglewhite.jpg"))
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_whitetoblack()

        ElseIf gstrfontcolor = "snow" Then
            pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg")
            pictogglecolor.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg"))
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_blacktowhite()
        ElseIf gstrfontcolor = "" Then
            pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg")
            pictogglecolor.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg"))
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_blacktowhite()
        End If
        If gstrscreenmode = "fullscreen" Then
            picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "normalscreen.jpg")
            picfullscreen.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "normalscreen.jpg"))
            ToolTip1.SetToolTip(picfullscreen, "Normal Screen Mode")
            simsubqtyp = Me.Text
            proctosetscreenforfullmode()
        ElseIf gstrscreenmode = "normalscreen" Then
            picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg")
            picfullscreen.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg"))
            ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
            proctosetdefvalues()
        ElseIf gstrscreenmode = "" Then
            picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg")
            picfullscreen.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg"))
            ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
            proctosetdefvalues()
        End If
    End Sub
    ''' <summary>
    ''' Gives the same results as disp_screencoloranddisplaymode and is used on the fresh-exam path.
    ''' Its colour checks run in a different order, but the branches exclude each other, so the
    ''' outcome is the same.
    ''' </summary>
    Private Sub proctoset_screencoloranddisplaymode()
        If gstrfontcolor = "snow" Then
            pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg")
            pictogglecolor.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg"))
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_blacktowhite()
        ElseIf gstrfontcolor = "black" Then
            pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "togglewhite.jpg")
            pictogglecolor.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "togglewhite.jpg"))
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_whitetoblack()
        ElseIf gstrfontcolor = "" Then
            pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg")
            pictogglecolor.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg"))
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_blacktowhite()
        End If
        If gstrscreenmode = "fullscreen" Then
            picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "normalscreen.jpg")
            picfullscreen.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "normalscreen.jpg"))
            ToolTip1.SetToolTip(picfullscreen, "Normal Screen Mode")
            simsubqtyp = Me.Text
            proctosetscreenforfullmode()
        ElseIf gstrscreenmode = "normalscreen" Then
            picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg")
            picfullscreen.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg"))
            ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
            proctosetdefvalues()
        ElseIf gstrscreenmode = "" Then
            picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg")
            picfullscreen.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg"))
            ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
            proctosetdefvalues()
        End If
    End Sub
    ''' <summary>
    ''' Takes the first column of the first row of user_font. If the table is empty, strsize keeps
    ''' whatever value it already had. The same value seeds prevstrsize, which the restore path
    ''' falls back to, and gintfontsize.
    ''' </summary>
    Private Sub fetch_font_size()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cmd = New OleDbCommand("select * from user_font", con)
        dr = cmd.ExecuteReader
        If dr.HasRows = True Then
            dr.Read()
            strsize = dr(0)
        End If
        prevstrsize = strsize : gintfontsize = strsize
        ' The reader must be closed before the next command runs on the shared connection, since
        ' an OleDb connection allows only one open reader at a time.
        dr.Close()
    End Sub
    ''' <summary>
    ''' Reads the single AdminConfig row with Index 1. A zero in Previous, Review, BookmarkDef or
    ''' Pausetimerdef disables the Previous button, the Review button, the bookmark checkbox or the
    ''' pause button in turn. The result of Read is not checked, so this assumes the row exists.
    ''' </summary>
    Private Sub enabledisablenavigationbutt_onformload()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cmd = New OleDbCommand("SELECT Previous,Review,BookmarkDef,Pausetimerdef FROM AdminConfig where [Index] = 1 ", con)
        dr = cmd.ExecuteReader
        dr.Read()
        If dr(0) = 0 Then
            butprev.Enabled = False
            ' Records the admin setting separately from butprev.Enabled, which Load sets to False
            ' anyway for the first question.
            blnprevdisabled = True
        End If
        If dr(1) = 0 Then
            butreview.Enabled = False
        End If
        ' gblndisreview disables Review whatever the configuration says.
        If gblndisreview = True Then
            butreview.Enabled = False
        End If
        If dr(2) = 0 Then
            chkbookmarkques.Enabled = False
        End If
        If dr(3) = 0 Then
            butpausetime.Enabled = False
        End If
        dr.Close()
    End Sub
    ''' <summary>
    ''' Returns the QId of the row with the lowest Index and stores that Index in mintCurQuesInd.
    ''' The QId is converted to Short, so ids beyond the Short range cannot be returned.
    ''' </summary>
    Private Function fetchcurqidandindex() As Short
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim intCurqid As Short
        cmd = New OleDbCommand("SELECT QId,Index FROM QuestIds ORDER BY Index ", con)
        dr = cmd.ExecuteReader()
        dr.Read()
        intCurqid = dr(0)
        mintCurQuesInd = dr(1) : dr.Close()
        Return intCurqid
    End Function
    ''' <summary>
    ''' Raises the font to 12 only when the current size is exactly 10. Any other size leaves
    ''' everything unchanged, so a second call does nothing. Only the controls for the current
    ''' strQuestType are rebuilt, and for a testlet the sub-question type subqtype picks radio
    ''' buttons or checkboxes.
    ''' </summary>
    Private Sub setfontin_maximizemode()
        Dim intCnt As Integer
        If strsize = 10 Then
            strsize = 12
            Select Case strQuestType
                Case "S", "M", "TL", "SIM", "SML", "SIM1", "SIM2"
                    If strQuestType = "S" Then
                        lblmcsaques.Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        For intCnt = 0 To UBound(rdomcsa)
                            rdomcsa(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        Next
                        For intCnt = 0 To UBound(lblmcsaans)
                            lblmcsaans(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        Next
                    ElseIf strQuestType = "M" Then
                        lblmcsaques.Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        For intCnt = 0 To UBound(chkmcma)
                            chkmcma(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        Next
                        For intCnt = 0 To UBound(lblmcsaans)
                            lblmcsaans(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        Next
                    ElseIf strQuestType = "TL" Then
                        lbltestletques.Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        lbltestletquesdes.Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        lbltestsimsubques.Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        ' The upper bound is UBound - 1, so the last element of buttestsimques
                        ' keeps its existing font.
                        For intCnt = 0 To UBound(buttestsimques) - 1
                            buttestsimques(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        Next
                        If subqtype = "S" Then
                            For intCnt = 0 To UBound(rdotestsim)
                                rdotestsim(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                            Next
                        ElseIf subqtype = "M" Then
                            For intCnt = 0 To UBound(chktestsim)
                                chktestsim(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                            Next
                        End If
                    ElseIf strQuestType = "SIM" Or strQuestType = "SIM1" Or strQuestType = "SIM2" Or strQuestType = "SML" Then
                        lblmcsaques.Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sets strsize back to prevstrsize and reapplies that size to the same control sets as the
    ''' maximize path. Unlike maximize, it runs whatever the current size is, so it also rewrites
    ''' fonts that were never enlarged.
    ''' </summary>
    Private Sub setfontin_restoremode()
        Dim intCnt As Integer
        strsize = prevstrsize
        Select Case strQuestType
            Case "S", "M", "TL", "SIM", "SML", "SIM1", "SIM2"
                If strQuestType = "S" Then
                    lblmcsaques.Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                    For intCnt = 0 To UBound(rdomcsa)
                        rdomcsa(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                    Next
                    For intCnt = 0 To UBound(lblmcsaans)
                        lblmcsaans(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                    Next
                ElseIf strQuestType = "M" Then
                    lblmcsaques.Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                    For intCnt = 0 To UBound(chkmcma)
                        chkmcma(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                    Next
                    For intCnt = 0 To UBound(lblmcsaans)
                        lblmcsaans(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                    Next
                ElseIf strQuestType = "TL" Then
                    lbltestletques.Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                    lbltestletquesdes.Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                    lbltestsimsubques.Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                    ' As in the maximize path, the last buttestsimques element is left out of the
                    ' loop.
                    For intCnt = 0 To UBound(buttestsimques) - 1
                        buttestsimques(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                    Next
                    If subqtype = "S" Then
                        For intCnt = 0 To UBound(rdotestsim)
                            rdotestsim(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                        Next
                    ElseIf subqtype = "M" Then
                        For intCnt = 0 To UBound(chktestsim)
                            chktestsim(intCnt).Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                        Next
                    End If
                ElseIf strQuestType = "SIM" Or strQuestType = "SIM1" Or strQuestType = "SIM2" Or strQuestType = "SML" Then
                    lblmcsaques.Font = New Drawing.Font("Microsoft Sans Serif", prevstrsize, FontStyle.Regular)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Resets stored exam state for a new sitting. It deletes all selected answers and user notes,
    ''' zeroes selections, random flags and scores in the testlet, simlet and drag-drop tables, and
    ''' sets CmdTyped to No. DragNDrop1 selections become Null and simulator answers become 'NA'.
    ''' Result files are then removed through DeleteSimufile.
    ''' </summary>
    Private Sub delete_table_entry()
        Dim con1 As OleDbCommand
        con1 = New OleDbCommand("DELETE * from AnsSelected", con)
        con1.ExecuteNonQuery()
        con1 = New OleDbCommand("delete * from User_Notes", con)
        con1.ExecuteNonQuery()
        con1 = New OleDbCommand("update Testlet_ScAns set AnsSel=0", con)
        con1.ExecuteNonQuery()
        con1 = New OleDbCommand("update Testlet_ScsubQus set score=0", con)
        con1.ExecuteNonQuery()
        con1 = New OleDbCommand("UPDATE Simulator_commands SET CmdTyped  = No", con)
        con1.ExecuteNonQuery()
        con1 = New OleDbCommand("update Simlet_Ans set AnsSel=0", con)
        con1.ExecuteNonQuery()
        con1 = New OleDbCommand("update Simlet_SubQus set score=0", con)
        con1.ExecuteNonQuery()
        con1 = New OleDbCommand("UPDATE DragNDrop SET AnsRand  = 0,AnsSel = 0", con)
        con1.ExecuteNonQuery()
        con1 = New OleDbCommand("update DragDropType1 set AnsRnd=0,AnsSel=0", con)
        con1.ExecuteNonQuery()
        con1 = New OleDbCommand("update DragNDrop1 set AnsSel=Null", con)
        con1.ExecuteNonQuery()
        con1 = New OleDbCommand("update simulator1qus set userans='NA'", con)
        con1.ExecuteNonQuery()
        DeleteSimufile()
    End Sub
    ''' <summary>
    ''' Deletes simulator result files in two passes: names from Simulator_Confpath go under Simures
    ''' with ".txt" added, and names from simulator1qus go under results exactly as stored. After
    ''' each pass every name is set back to 'NA', which the queries treat as "no file", so a repeat
    ''' call finds nothing to delete.
    ''' </summary>
    Public Sub DeleteSimufile()
        Dim cmd As OleDbCommand
        Dim Filepath1 As String
        Dim sResDirPath As String
        Dim dr As OleDbDataReader
        cmd = New OleDbCommand("select Simuresfilename from Simulator_Confpath where Simuresfilename<>'NA'", con)
        dr = cmd.ExecuteReader
        While dr.Read()

            Filepath1 = dr(0)
            sResDirPath = App_path() & "\Simures\" & Filepath1 & ".txt"

            ' Checking File.Exists first lets rows whose file is already gone be skipped instead
            ' of failing.
            If File.Exists(sResDirPath) Then
                File.Delete(sResDirPath)
            End If
        End While
        dr.Close()
        ' This update runs only after the reader is closed, because it uses the same connection.
        Dim cmd1 As New OleDbCommand("update Simulator_Confpath set Simuresfilename = 'NA'", con)
        cmd1.ExecuteNonQuery()

        cmd = New OleDbCommand("select resfilename from simulator1qus where resfilename<>'NA'", con)
        dr = cmd.ExecuteReader
        While dr.Read()

            Filepath1 = dr(0)
            ' No extension is added here, so the stored resfilename must already include one if
            ' the file has one.
            sResDirPath = App_path() & "\results\" & Filepath1

            If File.Exists(sResDirPath) Then
                File.Delete(sResDirPath)
            End If
        End While
        dr.Close()
        cmd1 = New OleDbCommand("update simulator1qus set resfilename = 'NA'", con)
        cmd1.ExecuteNonQuery()
    End Sub
End Class
