' Holds the exam form's help-menu commands, the grading of one wireless-simulation question from a
' saved result file, and the switches between light and dark colors and between full and normal
' screen. readfromfile_simulator2ques reads the expected answer and the result-file name from
' simulator1qus for gintqid, runs four section extractors over that file, and writes 'yes' or 'NA'
' into userans. The toggle handlers keep their state in each PictureBox's Tag, which holds the
' full path of the image now shown, and the Tag's value decides which way a click switches. The
' two color routines branch on strQuestType and, while gblnrevbutclk or gblnResOpen is set, call
' the answer-check and show routines after the base colors are set.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Imports gCursor

Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the about box modally, so the exam form is blocked until it closes.
    ''' </summary>
    Private Sub mnuabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabout.Click
        Dim fabout As New frmabout
        fabout.ShowDialog()
    End Sub

    Private Sub mnucont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucont.Click
        ' The help file is looked up beside the running executable, so Examsim.chm must be
        ' deployed in the application directory.
        Help.ShowHelp(ParentForm, My.Application.Info.DirectoryPath & "\Examsim.chm", HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnudiscl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudiscl.Click
        ' Opens the same help file directly at the license topic rather than at the contents page.
        Help.ShowHelp(ParentForm, My.Application.Info.DirectoryPath & "\Examsim.chm", HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    ''' <summary>
    ''' Modal dialog, like the about box.
    ''' </summary>
    Private Sub mnureg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnureg.Click
        Dim fhelpregister As New frmhelpregister
        fhelpregister.ShowDialog()
    End Sub


    ''' <summary>
    ''' Grades the current simulator question: the answer is judged correct when any one of four
    ''' sections pulled from the result file equals the stored answer exactly. The outcome is
    ''' written back to userans for the row whose qid is gintqid.
    ''' </summary>
    Private Sub readfromfile_simulator2ques()
        Dim rs As OleDbDataReader
        Dim strresultfile As String = ""
        Dim strfunans As String
        Dim strtmpans As String = ""
        Dim strcon As String

        ' Columns are read by position below (index 3 is the expected answer, index 6 the
        ' result-file name), so the column order of simulator1qus must not change.
        strcon = "select * from simulator1qus where qid=?"
        Dim cmd As New OleDbCommand(strcon, con)
        ' OleDb binds ? placeholders by position, so the parameter name does not matter; only the
        ' order of AddWithValue calls does.
        cmd.Parameters.AddWithValue("@qid", CInt(gintqid))
        rs = cmd.ExecuteReader

        ' Only the first matching row is read; with no row, both strtmpans and strresultfile stay
        ' empty strings.
        If rs.HasRows = True Then
            rs.Read()
            strtmpans = rs(3)
            strresultfile = rs(6)

        End If
        ' The reader is closed before the update commands below reuse the same connection.
        rs.Close()
        ' A stored file name of "NA" means there is no result file to check, and the question is
        ' marked 'NA' without reading any file.
        If strresultfile <> "NA" Then
            ' Stored names are relative; they are resolved under the results folder of App_path().
            strresultfile = App_path() & "\results\" & strresultfile
            ' All four extractions run before any comparison, and each one reopens and rescans the
            ' whole file independently.
            strfunans = accpointwirelessfromfile(strresultfile, strtmpans)
            Dim strfunans1 As String
            strfunans1 = pcipv4wirelesspropfromfile(strresultfile, strtmpans)
            Dim strfunans2 As String
            strfunans2 = dhcpserverparametersfromfile(strresultfile, strtmpans)
            Dim strfunans3 As String
            strfunans3 = accpointautoconfdhcpfromfile(strresultfile, strtmpans)
            ' The four branches run the same update; the ElseIf chain only means the first section
            ' that equals the answer decides, and the rest are not consulted.
            If strfunans = strtmpans Then
                cmd = New OleDbCommand("update simulator1qus set userans='yes' where qid=?", con)
                cmd.Parameters.AddWithValue("@qid", CInt(gintqid))
                cmd.ExecuteNonQuery()
            ElseIf strfunans1 = strtmpans Then
                cmd = New OleDbCommand("update simulator1qus set userans='yes' where qid=?", con)
                cmd.Parameters.AddWithValue("@qid", CInt(gintqid))
                cmd.ExecuteNonQuery()
            ElseIf strfunans2 = strtmpans Then
                cmd = New OleDbCommand("update simulator1qus set userans='yes' where qid=?", con)
                cmd.Parameters.AddWithValue("@qid", CInt(gintqid))
                cmd.ExecuteNonQuery()
            ElseIf strfunans3 = strtmpans Then
                cmd = New OleDbCommand("update simulator1qus set userans='yes' where qid=?", con)
                cmd.Parameters.AddWithValue("@qid", CInt(gintqid))
                cmd.ExecuteNonQuery()
            Else
                ' 'NA' is written both for a wrong answer and for a missing result file, so the
                ' two cases cannot be told apart from userans.
                cmd = New OleDbCommand("update simulator1qus set userans='NA' where qid=?", con)
                cmd.Parameters.AddWithValue("@qid", CInt(gintqid))
                cmd.ExecuteNonQuery()
            End If
        Else
            cmd = New OleDbCommand("update simulator1qus set userans='NA' where qid=?", con)
            cmd.Parameters.AddWithValue("@qid", CInt(gintqid))
            cmd.ExecuteNonQuery()

        End If

    End Sub

    Private Function accpointwirelessfromfile(ByVal fname As String, ByVal strtmpans As String) As String
        Dim strbuf As String
        Dim strbuf1 As String = ""

        If File.Exists(fname) Then
            Dim fis As New FileStream(fname, FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fis)
            ' Peek returns -1 at end of stream, so each loop stops cleanly on a short file.
            Do While sr.Peek() <> -1
                strbuf = sr.ReadLine()
                strbuf = Trim(strbuf)

                ' The marker must fill the whole trimmed line; a line that merely contains it does
                ' not match.
                If strbuf = "accpointwireless" Then Exit Do
            Loop

            Do While sr.Peek() <> -1
                strbuf = sr.ReadLine()
                strbuf = Trim(strbuf)

                If strbuf = "dhcpserverparameters" Then Exit Do
                ' Line breaks are lost here, so the caller's stored answer must be written as one
                ' concatenated string.
                strbuf1 = strbuf1 & strbuf
            Loop
            ' Closing the StreamReader also closes the FileStream it wraps.
            sr.Close()
        End If
        strbuf1 = Trim(strbuf1)
        accpointwirelessfromfile = strbuf1

    End Function

    ''' <summary>
    ''' Collects the section from "dhcpserverparameters" up to "dhcpuserlogin" in the same trimmed,
    ''' joined way, then cuts it off just after the last occurrence of "Server". Example:
    ''' "ABCServerXYZ" gives InStrRev 4, plus 5 is 9, and Mid keeps "ABCServer", the last six
    ''' letters being the word itself.
    ''' </summary>
    Private Function dhcpserverparametersfromfile(ByVal fname As String, ByVal strtmpans As String) As String
        Dim strbuf As String
        Dim strbuf1 As String = ""
        Dim intpos As Integer

        If File.Exists(fname) Then
            Dim fis As New FileStream(fname, FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fis)
            Do While sr.Peek() <> -1
                strbuf = sr.ReadLine()
                strbuf = Trim(strbuf)

                If strbuf = "dhcpserverparameters" Then Exit Do
            Loop
            Do While sr.Peek() <> -1
                strbuf = sr.ReadLine()
                strbuf = Trim(strbuf)

                If strbuf = "dhcpuserlogin" Then Exit Do

                strbuf1 = strbuf1 & strbuf
            Loop
            sr.Close()
        End If
        strbuf1 = Trim(strbuf1)

        ' The search is case-sensitive, so "server" is not matched. When "Server" is absent,
        ' InStrRev gives 0, the length becomes 5, and only the first five characters survive, e.g.
        ' "abcdefgh" becomes "abcde".
        intpos = InStrRev(strbuf1, "Server", , CompareMethod.Binary)
        intpos = intpos + 5
        strbuf1 = Mid(strbuf1, 1, intpos)

        dhcpserverparametersfromfile = strbuf1
    End Function

    ''' <summary>
    ''' Collects the section from "accpointautoconfdhcp" up to "accpointstaticip", trimmed and
    ''' joined, then keeps at most its first 24 characters.
    ''' </summary>
    Private Function accpointautoconfdhcpfromfile(ByVal fname As String, ByVal strtmpans As String) As String
        Dim strbuf As String
        Dim strbuf1 As String = ""

        If File.Exists(fname) Then
            Dim fis As New FileStream(fname, FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fis)
            Do While sr.Peek() <> -1
                strbuf = sr.ReadLine()
                strbuf = Trim(strbuf)

                If strbuf = "accpointautoconfdhcp" Then Exit Do
            Loop
            Do While sr.Peek() <> -1
                strbuf = sr.ReadLine()
                strbuf = Trim(strbuf)

                If strbuf = "accpointstaticip" Then Exit Do

                strbuf1 = strbuf1 & strbuf
            Loop
            sr.Close()
        End If
        strbuf1 = Trim(strbuf1)
        ' Left returns the whole string when it is shorter than 24, so a short section is kept
        ' unchanged.
        strbuf1 = Microsoft.VisualBasic.Left(strbuf1, 24)
        accpointautoconfdhcpfromfile = strbuf1
    End Function

    ''' <summary>
    ''' Collects the section from "pcipv4wirelessprop" up to "accpointautoconfdhcp", trimmed and
    ''' joined. Since each extractor scans from the top, sections may appear in any order as long as
    ''' each end marker comes after its own start marker.
    ''' </summary>
    Private Function pcipv4wirelesspropfromfile(ByVal fname As String, ByVal strtmpans As String) As String
        Dim strbuf As String
        Dim strbuf1 As String = ""

        If File.Exists(fname) Then
            Dim fis As New FileStream(fname, FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fis)
            Do While sr.Peek() <> -1
                strbuf = sr.ReadLine()
                strbuf = Trim(strbuf)

                If strbuf = "pcipv4wirelessprop" Then Exit Do
            Loop

            Do While sr.Peek() <> -1
                strbuf = sr.ReadLine()
                strbuf = Trim(strbuf)

                If strbuf = "accpointautoconfdhcp" Then Exit Do
                strbuf1 = strbuf1 & strbuf
            Loop
            sr.Close()
        End If
        strbuf1 = Trim(strbuf1)
        pcipv4wirelesspropfromfile = strbuf1

    End Function

    ''' <summary>
    ''' Same logic as pictogglecolor_Click; the two handlers must be kept in step. Tag is compared
    ''' as a string with the exact path built the same way, so if Tag holds any other value neither
    ''' branch runs and nothing changes.
    ''' </summary>
    Private Sub mnutogglescreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnutogglescreen.Click
        ' Showing togglewhite.jpg pairs with the dark scheme, so this branch moves to the Snow
        ' scheme and swaps the image to toggleblack.jpg.
        If pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "togglewhite.jpg") Then
            pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg")
            pictogglecolor.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg"))
            Call changefrom_blacktowhite()
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
        ElseIf pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg") Then
            pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "togglewhite.jpg")
            pictogglecolor.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "togglewhite.jpg"))
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            Call changefrom_whitetoblack()
        End If
    End Sub

    ''' <summary>
    ''' Unlike picfullscreen_Click, the menu entry always enters full mode and never toggles back,
    ''' whatever the current Tag.
    ''' </summary>
    Private Sub mnufullscreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufullscreen.Click
        picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "normalscreen.jpg")
        picfullscreen.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "normalscreen.jpg"))
        ' The caption is copied into simsubqtyp before proctosetscreenforfullmode runs, so it
        ' holds the caption as it was on entry.
        simsubqtyp = Me.Text
        Call proctosetscreenforfullmode()
        ' gstrscreenmode is updated only after the layout procedure returns, so that procedure
        ' still sees the previous mode value.
        gstrscreenmode = "fullscreen"
        ToolTip1.SetToolTip(picfullscreen, "Normal Screen Mode")

    End Sub

    ''' <summary>
    ''' Reacts to a click on the color icon itself; Tag and the loaded image are updated together so
    ''' the next click reads the new state.
    ''' </summary>
    Private Sub pictogglecolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictogglecolor.Click
        If pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "togglewhite.jpg") Then
            pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg")
            pictogglecolor.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg"))
            Call changefrom_blacktowhite()
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
        ElseIf pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "toggleblack.jpg") Then
            pictogglecolor.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "togglewhite.jpg")
            pictogglecolor.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "togglewhite.jpg"))
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            Call changefrom_whitetoblack()
        End If

    End Sub

    ''' <summary>
    ''' A Tag of normalscreen.jpg means the form is now in full mode, so this click restores the
    ''' normal layout via proctosetdefvalues and shows fullscreen.jpg.
    ''' </summary>
    Private Sub picfullscreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picfullscreen.Click
        If picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "normalscreen.jpg") Then
            picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg")
            picfullscreen.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg"))
            Call proctosetdefvalues()

            gstrscreenmode = "normalscreen"
            ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
        ElseIf picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "fullscreen.jpg") Then
            picfullscreen.Tag = IO.Path.Combine(My.Application.Info.DirectoryPath, "normalscreen.jpg")
            picfullscreen.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "normalscreen.jpg"))
            simsubqtyp = Me.Text
            Call proctosetscreenforfullmode()
            gstrscreenmode = "fullscreen"
            ToolTip1.SetToolTip(picfullscreen, "Normal Screen Mode")
        End If
    End Sub

    ''' <summary>
    ''' Applies the light scheme: Snow backgrounds with black text on the panels, then on the
    ''' controls used by the current question type. gstrfontcolor records "snow" for code that reads
    ''' the current scheme.
    ''' </summary>
    Private Sub changefrom_blacktowhite()
        panelques.BackColor = System.Drawing.Color.Snow
        panelansoption.BackColor = System.Drawing.Color.Snow
        gstrfontcolor = "snow"
        Dim i As Integer
        ' Types not listed here get only the two panel colors.
        Select Case strQuestType
            Case "TL"
                lblselquesnum.BackColor = System.Drawing.Color.Snow
                lblselquesnum.ForeColor = System.Drawing.Color.Black
                lbltestletquesdes.ForeColor = System.Drawing.Color.Black
                lbltestletquesdes.BackColor = System.Drawing.Color.Snow
                lbltestletques.ForeColor = System.Drawing.Color.Black
                lbltestletques.BackColor = System.Drawing.Color.Snow
                lbltestsimsubques.ForeColor = System.Drawing.Color.Black
                lbltestsimsubques.BackColor = System.Drawing.Color.Snow
                ' subqtype chooses between the radio and the checkbox arrays for testlet
                ' sub-questions; any other value recolors neither. UBound needs the chosen array
                ' to exist.
                If subqtype = "S" Then
                    For i = 0 To UBound(rdotestsim)
                        rdotestsim(i).ForeColor = System.Drawing.Color.Black
                        rdotestsim(i).BackColor = System.Drawing.Color.Snow
                    Next
                ElseIf subqtype = "M" Then
                    For i = 0 To UBound(chktestsim)
                        chktestsim(i).ForeColor = System.Drawing.Color.Black
                        chktestsim(i).BackColor = System.Drawing.Color.Snow
                    Next
                End If
                ' In review or result mode the check and show routines run after the base colors
                ' are set, so anything they set is applied last.
                If gblnrevbutclk = True Or gblnResOpen = True Then
                    If subqtype = "S" Then
                        Call checkfor_testletansforsingletypeques_colorchange()
                    ElseIf subqtype = "M" Then
                        Call checkfor_testletansformultipletypeques_colorchange()
                    End If
                    Call show_testlettypequesans()
                End If


            Case "S"
                lblmcsaques.ForeColor = System.Drawing.Color.Black
                For i = 0 To UBound(rdomcsa)
                    rdomcsa(i).ForeColor = System.Drawing.Color.Black
                    rdomcsa(i).BackColor = System.Drawing.Color.Snow
                    ' lblmcsaans is indexed with the radio-button counter, so it needs at least as
                    ' many elements as rdomcsa.
                    lblmcsaans(i).BackColor = System.Drawing.Color.Snow
                    lblmcsaans(i).ForeColor = System.Drawing.Color.Black

                Next

                If gblnrevbutclk Or gblnResOpen Then
                    Call checkfor_singleandmultipletypeans_forcolorchange()
                    Call show_singletypeans()
                End If

            Case "M"
                lblmcsaques.ForeColor = System.Drawing.Color.Black
                For i = 0 To UBound(chkmcma)
                    chkmcma(i).ForeColor = System.Drawing.Color.Black
                    chkmcma(i).BackColor = System.Drawing.Color.Snow
                    lblmcsaans(i).BackColor = System.Drawing.Color.Snow
                    lblmcsaans(i).ForeColor = System.Drawing.Color.Black

                Next

                If gblnrevbutclk Or gblnResOpen Then
                    Call checkfor_singleandmultipletypeans_forcolorchange()
                    Call show_multipletypeans()
                End If


            Case "DT1"
                lblmcsaques.ForeColor = System.Drawing.Color.Black
                lblmcsaques.BackColor = System.Drawing.Color.Snow

            Case "DT2"
                lblmcsaques.ForeColor = System.Drawing.Color.Black
                lblmcsaques.BackColor = System.Drawing.Color.Snow
                If gblnrevbutclk = True Or gblnResOpen = True Then

                    ' lblcoransrev is recolored only when the check returns False.
                    If checkansfor_dragdroptype2ques() = False Then


                        lblcoransrev.ForeColor = System.Drawing.Color.Black
                        lblcoransrev.BackColor = System.Drawing.Color.Snow
                    End If
                End If

            Case "DT3"
                lblmcsaques.ForeColor = System.Drawing.Color.Black
                lblmcsaques.BackColor = System.Drawing.Color.Snow
                If gblnrevbutclk = True Or gblnResOpen = True Then
                    If checkansfor_dragdroptype3ques() = False Then
                        lblcoransrev.ForeColor = System.Drawing.Color.Black
                        lblcoransrev.BackColor = System.Drawing.Color.Snow
                    End If
                End If

            ' The simulation types show only the main question label, so that is all they recolor.
            Case "SIM"
                lblmcsaques.ForeColor = System.Drawing.Color.Black
                lblmcsaques.BackColor = System.Drawing.Color.Snow
            Case "SML"
                lblmcsaques.ForeColor = System.Drawing.Color.Black
                lblmcsaques.BackColor = System.Drawing.Color.Snow
            Case "SIM1"
                lblmcsaques.ForeColor = System.Drawing.Color.Black
                lblmcsaques.BackColor = System.Drawing.Color.Snow
            Case "SIM2"
                lblmcsaques.ForeColor = System.Drawing.Color.Black
                lblmcsaques.BackColor = System.Drawing.Color.Snow
        End Select
    End Sub

    ''' <summary>
    ''' Applies the dark scheme: black backgrounds with white text, the mirror of
    ''' changefrom_blacktowhite, and records "black" in gstrfontcolor.
    ''' </summary>
    Private Sub changefrom_whitetoblack()
        panelques.BackColor = System.Drawing.Color.Black
        panelansoption.BackColor = System.Drawing.Color.Black
        gstrfontcolor = "black"
        Dim i As Integer
        Select Case strQuestType
            Case "TL"
                lblselquesnum.BackColor = System.Drawing.Color.Black
                lblselquesnum.ForeColor = System.Drawing.Color.White
                lbltestletquesdes.BackColor = System.Drawing.Color.Black
                lbltestletquesdes.ForeColor = System.Drawing.Color.White
                lbltestletques.BackColor = System.Drawing.Color.Black
                lbltestletques.ForeColor = System.Drawing.Color.White
                lbltestsimsubques.BackColor = System.Drawing.Color.Black
                lbltestsimsubques.ForeColor = System.Drawing.Color.White

                If subqtype = "S" Then
                    For i = 0 To UBound(rdotestsim)
                        rdotestsim(i).ForeColor = System.Drawing.Color.White
                        rdotestsim(i).BackColor = System.Drawing.Color.Black
                    Next
                ElseIf subqtype = "M" Then
                    For i = 0 To UBound(chktestsim)
                        chktestsim(i).ForeColor = System.Drawing.Color.White
                        chktestsim(i).BackColor = System.Drawing.Color.Black
                    Next
                End If
                ' In review mode the testlet options are first given a DimGray background, unlike
                ' the light scheme, which keeps Snow, before the check routines run.
                If (gblnResOpen = True Or gblnrevbutclk = True) Then
                    If subqtype = "S" Then
                        For i = 0 To UBound(rdotestsim)
                            rdotestsim(i).ForeColor = System.Drawing.Color.White
                            rdotestsim(i).BackColor = System.Drawing.Color.DimGray
                        Next
                        Call checkfor_testletansforsingletypeques_colorchange()
                    ElseIf subqtype = "M" Then
                        For i = 0 To UBound(chktestsim)
                            chktestsim(i).ForeColor = System.Drawing.Color.White
                            chktestsim(i).BackColor = System.Drawing.Color.DimGray
                        Next
                        Call checkfor_testletansformultipletypeques_colorchange()
                    End If
                    Call show_testlettypequesans()
                End If

            Case "S"
                lblmcsaques.ForeColor = System.Drawing.Color.White
                For i = 0 To UBound(rdomcsa)
                    rdomcsa(i).ForeColor = System.Drawing.Color.White
                    rdomcsa(i).BackColor = System.Drawing.Color.Black
                    lblmcsaans(i).BackColor = System.Drawing.Color.Black
                    lblmcsaans(i).ForeColor = System.Drawing.Color.White
                Next
                ' In the S case the check routine runs whether or not review mode is on, unlike
                ' the M case and the light scheme; only the show call depends on the review flags.
                Call checkfor_singleandmultipletypeans_forcolorchange()
                If gblnrevbutclk Or gblnResOpen Then
                    Call show_singletypeans()
                End If

            Case "M"
                lblmcsaques.ForeColor = System.Drawing.Color.White
                For i = 0 To UBound(chkmcma)
                    chkmcma(i).ForeColor = System.Drawing.Color.White
                    chkmcma(i).BackColor = System.Drawing.Color.Black
                    lblmcsaans(i).BackColor = System.Drawing.Color.Black
                    lblmcsaans(i).ForeColor = System.Drawing.Color.White
                Next
                If gblnrevbutclk Or gblnResOpen Then
                    Call checkfor_singleandmultipletypeans_forcolorchange()
                    Call show_multipletypeans()
                End If

            ' DT1 has no review handling in either scheme; only its label colors change.
            Case "DT1"
                lblmcsaques.ForeColor = System.Drawing.Color.White
                lblmcsaques.BackColor = System.Drawing.Color.Black
            Case "DT2"
                lblmcsaques.ForeColor = System.Drawing.Color.White
                lblmcsaques.BackColor = System.Drawing.Color.Black
                If (gblnResOpen = True Or gblnrevbutclk = True) Then
                    ' As in the light scheme, the correct-answer label is recolored only when the
                    ' check returns False.
                    If checkansfor_dragdroptype2ques() = False Then
                        lblcoransrev.ForeColor = System.Drawing.Color.White
                        lblcoransrev.BackColor = System.Drawing.Color.Black
                    End If
                End If
            Case "DT3"
                lblmcsaques.ForeColor = System.Drawing.Color.White
                lblmcsaques.BackColor = System.Drawing.Color.Black
                If (gblnResOpen = True Or gblnrevbutclk = True) Then
                    If checkansfor_dragdroptype3ques() = False Then
                        lblcoransrev.ForeColor = System.Drawing.Color.White
                        lblcoransrev.BackColor = System.Drawing.Color.Black
                    End If
                End If
            Case "SIM"
                lblmcsaques.ForeColor = System.Drawing.Color.White
                lblmcsaques.BackColor = System.Drawing.Color.Black
            Case "SML"
                lblmcsaques.ForeColor = System.Drawing.Color.White
                lblmcsaques.BackColor = System.Drawing.Color.Black
            Case "SIM1"
                lblmcsaques.ForeColor = System.Drawing.Color.White
                lblmcsaques.BackColor = System.Drawing.Color.Black
            Case "SIM2"
                lblmcsaques.ForeColor = System.Drawing.Color.White
                lblmcsaques.BackColor = System.Drawing.Color.Black
        End Select
    End Sub
End Class
