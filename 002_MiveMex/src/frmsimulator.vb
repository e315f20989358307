' Runs one router-simulation question. It loads the question text and the stored result file for
' question gintqid, records which expected commands appear in that file, and builds the list of
' correct commands for review. Load fills the labels first because disptextfilecontent fills
' strrevtmp, and show_simuquesans later puts that text in front of the answer in revision and
' report modes. Saving deletes the old result file, writes Sim_<qid>.txt, then checkforcmdtyped
' sets CmdTyped in Simulator_commands for every command found in the file. Reset clears those
' marks and recomputes the Attempted flag. All queries run on the shared connection con.
Imports System.IO
Imports System.Data.OleDb
Public Class frmsimulator
    ''' <summary>
    ''' Holds the Top of the instruction label as it was at load, in element 0. The scroll handler
    ''' offsets from this value, not from the current Top.
    ''' </summary>
    Dim intlblinsttops() As Integer 'instructions label
    ''' <summary>
    ''' Same role for the question label. If the question has no Simulator_Confpath row, element 0
    ''' stays 0.
    ''' </summary>
    Dim intlblsimqustops() As Integer
    ''' <summary>
    ''' Set only when the stored value is not "NA"; otherwise it keeps whatever value it had before.
    ''' </summary>
    Dim expconf As String            ' experimental configuration path
    ''' <summary>
    ''' Holds the Simuresfilename value, a bare name that disptextfilecontent turns into
    ''' Simures\&lt;name&gt;.txt. A null column is stored as "NA".
    ''' </summary>
    Dim exp_file As String             'experiemntal file content

    ''' <summary>
    ''' Reused by checkforcmdtyped and show_simuquesans, first for a "&lt;" split and then for a
    ''' space split. Its contents are meaningful only right after the Split that filled it.
    ''' </summary>
    Dim strCmdSplit() As String       ' given command split on spaces
    ''' <summary>
    ''' Holds the pieces of a typed line: first the parts around the device prompt, then the words
    ''' after the prompt.
    ''' </summary>
    Dim strCmdTypedSplit() As String  ' answer command split on spaces

    ''' <summary>
    ''' Filled by disptextfilecontent only in revision or report mode and cleared on each load, so
    ''' no file text from a previous question is carried over.
    ''' </summary>
    Dim strrevtmp As String ' used to store the revision content and fed to the revision checkbox
    ''' <summary>
    ''' WM_SIZE is message 5. Its WParam gives the kind of resize: 0 for restore, 1 for minimized, 2
    ''' for maximized. These are the values WndProc compares.
    ''' </summary>
    Const SC_RESTORE As Integer = 0
    Const WM_SIZE As Integer = 5
    Const SIZE_MINIMIZED As Integer = 1
    Const SIZE_MAXIMIZED As Integer = 2

    ''' <summary>
    ''' Catches resize messages so the labels re-wrap to the new panel widths after a maximize or
    ''' restore; minimizing is ignored. The message is always passed on to the base handler, so
    ''' normal sizing still happens.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_SIZE Then
            If Not m.WParam.ToInt64 = SIZE_MINIMIZED Then
                If m.WParam.ToInt64 = SIZE_MAXIMIZED Then
                    setformcontrolsfor_windowstatechange()
                ElseIf m.WParam.ToInt64 = SC_RESTORE Then
                    setformcontrolsfor_windowstatechange()
                End If
            End If
        End If
        MyBase.WndProc(m)
    End Sub
    ''' <summary>
    ''' Scrolls both panels back to the top and limits each label's width to its panel width minus
    ''' 50 or 20 pixels, so a 600-pixel question panel gives 550. A maximum height of 0 means no
    ''' height limit, so long text wraps and grows downward instead of being cut off.
    ''' </summary>
    Private Sub setformcontrolsfor_windowstatechange()
        panelsimuques.VerticalScroll.Value = 0
        panelsimdes.VerticalScroll.Value = 0
        lblsimuques.MaximumSize = New System.Drawing.Size(panelsimuques.Width - 50, 0)
        lblsimuinstr.MaximumSize = New System.Drawing.Size(panelsimdes.Width - 20, 0)
    End Sub

    Private Sub getconn()
    End Sub
    Private Sub frmsimulator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        getconn()
        panelsimuques.VerticalScroll.Value = 0
        panelsimdes.VerticalScroll.Value = 0
        ' Cleared before populate_simuques, which may refill it through disptextfilecontent.
        strrevtmp = "" ' initialize to blank

        ' Must run before either mode branch below, because show_simuquesans reads the strrevtmp
        ' value filled during populate_simuques.
        populate_simuinstruction()
        populate_simuques()

        ' Report mode locks all inputs. The answer text is built only when
        ' checkansfor_simulatortypeques finds a command that has not been typed. When neither flag
        ' is set, the form stays editable.
        If gblnResOpen Then ' gblnResOpen is true when the result is opened from report menu
            panelsimuques.Enabled = False
            panelqid.Enabled = False

            butsave.Enabled = False
            butexhibit.Enabled = False
            lbltime.Visible = False
            butreset.Visible = False
            butshowans.Visible = False
            checkansfor_simulatortypeques(gintqid)

        ElseIf gblnrevbutclk Then   ' gblnrevbutclk is true when the checked checkbox is clicked for revision

            ' Revision mode locks the form the same way, but builds the correct commands every
            ' time.
            panelsimuques.Enabled = False
            panelqid.Enabled = False

            butsave.Enabled = False
            butexhibit.Enabled = False
            butreset.Visible = False
            lbltime.Visible = False
            butshowans.Visible = False
            show_simuquesans()

        End If


    End Sub
    ''' <summary>
    ''' Counts the expected commands (Command not 'NA') and those already marked typed, and builds
    ''' the answer only when the two counts differ. With 3 expected and 2 typed it shows the answer;
    ''' 3 and 3, or 0 and 0 for a question without commands, shows nothing.
    ''' </summary>
    Private Sub checkansfor_simulatortypeques(ByVal shqid As Short)
        'checks whether answer commands are present or not
        Dim cmdcount As New OleDbCommand("SELECT count(*) FROM Simulator_commands where QId = ? and Command<>'NA'", con)
        cmdcount.Parameters.AddWithValue("?", shqid)
        Dim drowC As OleDbDataReader = cmdcount.ExecuteReader
        Dim icmdceount As Integer
        ' count(*) always returns one row, so the Read result is not checked.
        drowC.Read()
        icmdceount = drowC(0) ' no of commands
        drowC.Close()

        Dim cmdanscount As New OleDbCommand("SELECT count(*) FROM Simulator_commands where QId = ? and CmdTyped = yes and Command<>'NA'", con)
        cmdanscount.Parameters.AddWithValue("?", shqid)
        Dim dA As OleDbDataReader = cmdanscount.ExecuteReader
        Dim ianscmdcount As Integer
        dA.Read()
        ianscmdcount = dA(0) 'no of answer commands
        dA.Close()

        If icmdceount <> ianscmdcount Then
            show_simuquesans()
        End If

    End Sub
    Private Sub populate_simuinstruction()

        ' Starts with one element, stores the Top in element 0, then grows the array to two. Only
        ' element 0 is ever read back.
        ReDim intlblinsttops(0)

        ' code for static text
        lblsimuinstr.Text = "The task involves router simulations.The functionality of this simulation may" & _
                             " not match the functionality of theactual routers, but you will be able to" & _
                             " complete all the tasks with availablecommands. All necessary commands are " & _
                             "available from privileged mode." & _
                             " Click the configuration button to open the" & _
                             "configuration of the particular question. At the top of the window is the" & _
                             " problemstatement.The problem statement gives you task to perform and informatio" & _
                             "n you need to solve the problem.A vertical scrolbar is to the right of the problem " & _
                             "statement window. The problem statement window visble at all times."



        lblsimuinstr.MaximumSize = New System.Drawing.Size(panelsimdes.Width - 20, 0)

        ' to store the original tops to scroll text
        intlblinsttops(UBound(intlblinsttops)) = lblsimuinstr.Top
        ReDim Preserve intlblinsttops(UBound(intlblinsttops) + 1)
    End Sub
    Private Sub populate_simuques()

        ReDim intlblsimqustops(0)
        lblsimqid.Text = gintqid
        ' to populate question
        Dim cmdcommand As New OleDbCommand("select * from Simulator_Confpath where Qid=?", con)
        cmdcommand.Parameters.AddWithValue("?", gintqid)
        Dim drsimutex As OleDbDataReader = cmdcommand.ExecuteReader

        ' With no matching row, the question label keeps its designer text and exp_file keeps its
        ' earlier value. Only the width limit below still applies.
        If drsimutex.HasRows Then

            drsimutex.Read()
            ' "NA" means there is no configuration path; in that case expconf is left unchanged.
            If drsimutex("Exp_Conf") <> "NA" Then
                expconf = drsimutex("Exp_Conf")
            End If

            ' A null name becomes "NA", so the check below skips loading a file. IIf evaluates
            ' both arguments, which is harmless here because reading the column again just returns
            ' DBNull.
            exp_file = IIf(IsDBNull(drsimutex("Simuresfilename")), "NA", drsimutex("Simuresfilename"))

            lblsimuques.Text = drsimutex("Simuqname") ' giving filename simulator

            ' to store the original tops to scroll text
            intlblsimqustops(UBound(intlblsimqustops)) = lblsimuques.Top
            ReDim Preserve intlblsimqustops(UBound(intlblsimqustops) + 1)
        End If


        ' Only a real file name is loaded; disptextfilecontent shows a message box if the file
        ' does not exist.
        If exp_file <> "" And exp_file <> "NA" Then
            Call disptextfilecontent(exp_file)
        End If


        lblsimuques.MaximumSize = New System.Drawing.Size(panelsimuques.Width - 50, 0)
        ' The reader stays open until here. disptextfilecontent reads only the text file and runs
        ' no query.
        drsimutex.Close()


    End Sub
    ''' <summary>
    ''' Puts the label at its loaded Top minus the scroll value: Top 10 with NewValue 30 gives -20.
    ''' The caption is then kept 20 pixels above the label. BoundsSpecified.Location changes only
    ''' the position, so the zero width and height are ignored.
    ''' </summary>
    Private Sub vscrsimdes_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        'moves content of instruction while clcking scroll down
        lblsimuinstr.SetBounds(lblsimuinstr.Left, intlblinsttops(0) - e.NewValue, 0, 0, BoundsSpecified.Location)
        lblroutsim.Top = lblsimuinstr.Top - 20
    End Sub
    ''' <summary>
    ''' Keeps the caption aligned when the value changes without a Scroll event.
    ''' </summary>
    Private Sub vscrsimdes_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'moves content of instruction while clcking scroll down
        lblroutsim.Top = lblsimuinstr.Top - 20

    End Sub
    ''' <summary>
    ''' Same offset rule as the instruction label, using element 0 of intlblsimqustops; there is no
    ''' caption to move.
    ''' </summary>
    Private Sub vscrsimques_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

        'moves content of question while clcking scroll down
        lblsimuques.SetBounds(lblsimuques.Left, intlblsimqustops(0) - e.NewValue, 0, 0, BoundsSpecified.Location)

    End Sub
    Private Sub vscrsimques_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Replaces the current question's result file with Sim_&lt;qid&gt;.txt in the Simures folder
    ''' under App_path and stores that name in Simulator_Confpath. Both branches write the same file
    ''' and store the same name; only the first deletes a previously named file first.
    ''' </summary>
    Private Sub saverestofile()
        Dim content As String = ""
        Dim ofilename As String = ""
        Dim nfilename As String = ""

        Dim cmpf2getofile As New OleDbCommand("select Simuresfilename from Simulator_Confpath where Qid=? and Simuresfilename<>'NA'", con)
        cmpf2getofile.Parameters.AddWithValue("?", gintqid)
        Dim drf2getofile As OleDbDataReader = cmpf2getofile.ExecuteReader

        If drf2getofile.HasRows Then  ' if the given question has already written to Simulator_conf table
            drf2getofile.Read()
            ofilename = drf2getofile(0)


            'simulator result file path and name
            Dim ofilepath As String = App_path() & "\Simures\" & ofilename & ".txt"
            If (File.Exists(ofilepath)) Then
                File.Delete(ofilepath)
            End If

            'code to delete file path and name of result file (sim.mdb) as it has been deleted from the folder
            Dim cmfdel As New OleDbCommand("update Simulator_Confpath set Simuresfilename = 'NA'", con)
            cmfdel.ExecuteNonQuery()

            'code to create new file added to Simulator_Confpath table
            nfilename = "Sim_" & gintqid
            'simulator result file path and name
            Dim sfilepath As String = App_path() & "\Simures\" & nfilename & ".txt"

            Dim sw9 As StreamWriter
            ' StreamWriter overwrites any existing file at this path, and WriteLine adds a line
            ' break after content.
            sw9 = New StreamWriter(sfilepath)
            sw9.WriteLine(content)
            sw9.Close()

            'code to insert the file path and name in file path(sim.mdb)
            Dim cmfup As New OleDbCommand("update Simulator_Confpath set Simuresfilename=? where Qid=?", con)
            cmfup.Parameters.AddWithValue("?", nfilename)
            cmfup.Parameters.AddWithValue("?", gintqid)
            cmfup.ExecuteNonQuery()
        Else ' if it is the first time the question has been entered in the Simulator_Confpath and hence a new file name
            nfilename = "Sim_" & gintqid
            'simulator result file path and name
            Dim sfilepath As String = App_path() & "\Simures\" & nfilename & ".txt"

            Dim sw9 As StreamWriter
            sw9 = New StreamWriter(sfilepath)
            sw9.WriteLine(content)
            sw9.Close()

            'code to insert the file path and name in file path(sim.mdb)
            Dim cmfup As New OleDbCommand("update Simulator_Confpath set Simuresfilename=? where Qid=?", con)
            cmfup.Parameters.AddWithValue("?", nfilename)
            cmfup.Parameters.AddWithValue("?", gintqid)
            cmfup.ExecuteNonQuery()

        End If

        drf2getofile.Close()


        ' Runs last so that it reads back the file and the name just written.
        checkforcmdtyped()


    End Sub
    ''' <summary>
    ''' Returns one digit character. Rnd is in [0,1); the product Mod 10 keeps the last integer
    ''' digit plus the fraction, and Int drops the fraction. A product of 106389317.4 gives 7.4,
    ''' then 7, then Chr(55), which is "7".
    ''' </summary>
    Public Function zerotoNine() As String
        Dim functionReturnValue As String
        functionReturnValue = Chr(48 + CInt(Int(Rnd() * 862150000 Mod 10)))
        Return functionReturnValue
    End Function
    ''' <summary>
    ''' Randomize reseeds from the system timer. The loop from 0 to 1 calls zerotoNine twice, giving
    ''' a two-character text such as "07"; a leading zero is kept because the result is text.
    ''' </summary>
    Public Function CreateRandNum() As String
        Dim functionReturnValue As String
        Dim IDNo As String = ""
        Dim i As Integer
        Randomize()
        For i = 0 To 1
            IDNo = IDNo & zerotoNine()
        Next
        functionReturnValue = IDNo
        Return functionReturnValue
    End Function
    ''' <summary>
    ''' Checks the result file for each expected command of the question and sets CmdTyped true for
    ''' any command found on a line after its device prompt. Marks are only set here.
    ''' procto_unchecksimulatorans is what clears them.
    ''' </summary>
    Private Sub checkforcmdtyped()

        'check whether answer for simulator questype is given
        Dim strcont As String = ""
        Dim sim_confpath As New OleDbCommand("select Simuresfilename from Simulator_Confpath where Qid=?", con)
        sim_confpath.Parameters.AddWithValue("?", gintqid)
        Dim drsimconfuti As OleDbDataReader = sim_confpath.ExecuteReader

        ' Without a row, strcont stays blank and the path below becomes Simures\.txt, which is
        ' read only if such a file exists.
        If drsimconfuti.HasRows Then
            drsimconfuti.Read()
            strcont = drsimconfuti("Simuresfilename")
        End If
        drsimconfuti.Close()


        ' Rows whose Command is 'NA' are not expected commands, the same filter
        ' checkansfor_simulatortypeques uses for its first count.
        Dim cmpifanscmd As New OleDbCommand("SELECT [Index],Command,CmdPmt,DevName,Response,ResPmt FROM Simulator_commands WHERE QId = ? and Command<>'NA'", con)
        cmpifanscmd.Parameters.AddWithValue("?", gintqid)
        Dim drsimu As OleDbDataReader = cmpifanscmd.ExecuteReader

        While drsimu.Read

            ' Reset for each expected command. A match leaves the file loop at once, so blnchk is
            ' False at the start of every line read.
            Dim blnchk As Boolean = False

            Dim cvalstr1 As String = ""
            Dim cvalstr2 As String = ""
            Dim cvalstr3 As String = ""
            Dim cvalstr4 As String = ""
            Dim drcmdval As OleDbDataReader

            Dim ino As Integer = drsimu("Index")
            Dim scmd As String = drsimu("Command")
            ' A "<" marks a placeholder. Everything from the first "<" onward is replaced by the
            ' stored CmdVal values.
            strCmdSplit = Split(scmd, "<")
            If UBound(strCmdSplit) > 0 Then ' command contains < i.e. s variable
                Dim cmpfcmdvar As New OleDbCommand("select CmdVal1,CmdVal2,CmdVal3,CmdVal4 from Simulator_commands where Qid=? and [Index]=?", con)
                cmpfcmdvar.Parameters.AddWithValue("?", gintqid)
                cmpfcmdvar.Parameters.AddWithValue("?", ino)
                drcmdval = cmpfcmdvar.ExecuteReader

                If drcmdval.HasRows Then
                    drcmdval.Read()
                    If drcmdval("CmdVal1") <> "NA" Then
                        cvalstr1 = drcmdval("CmdVal1")
                    End If
                    If drcmdval("CmdVal2") <> "NA" Then
                        cvalstr2 = drcmdval("CmdVal2")
                    End If
                    If drcmdval("CmdVal3") <> "NA" Then
                        cvalstr3 = drcmdval("CmdVal3")
                    End If
                    If drcmdval("CmdVal4") <> "NA" Then
                        cvalstr4 = drcmdval("CmdVal4")
                    End If
                End If
                drcmdval.Close()
                scmd = strCmdSplit(0) & cvalstr1 & " " & cvalstr2 & " " & cvalstr3 & " " & cvalstr4

            End If

            Dim sCmdPmt As String = drsimu("CmdPmt")
            ' The prompt text to look for: DevName "R1" and CmdPmt "#" give "R1#".
            Dim sDevName As String = drsimu("DevName") & sCmdPmt


            Dim sfilepath As String = App_path() & "\Simures\" & strcont & ".txt"
            Dim strhistr As String
            If (File.Exists(sfilepath)) Then

                Dim objReader01 As New FileStream(sfilepath, FileMode.Open, FileAccess.Read)
                Dim objReader As New StreamReader(objReader01)

                ' "Peek = -1 = False" is read as (Peek = -1) = False, so the loop runs until the
                ' reader reaches the end of the file.
                While objReader.Peek = -1 = False

                    strhistr = objReader.ReadLine

                    If strhistr <> "" Then
                        ' Interface lines are rewritten to the spaced form before matching; see
                        ' functoret_interfacecombination.
                        strhistr = functoret_interfacecombination(strhistr)

                        ' Element 1 holds the text typed after the first prompt. A line without
                        ' the prompt gives a single element and is ignored.
                        strCmdTypedSplit = Split(strhistr, sDevName)

                        If UBound(strCmdTypedSplit) > 0 Then

                            strCmdSplit = Split(Trim(scmd), " ")

                            If Trim(strCmdTypedSplit(1)) <> "" Then
                                strCmdTypedSplit = Split(Trim(strCmdTypedSplit(1)), " ")

                                For i As Integer = 0 To UBound(strCmdSplit)
                                    ' The word counts must be equal. If they differ, the loop
                                    ' exits on its first pass and blnchk stays False.
                                    If UBound(strCmdTypedSplit) <> UBound(strCmdSplit) Then
                                        Exit For
                                    Else
                                        ' This is a substring test, not an equality test: each
                                        ' typed word only has to occur inside the matching
                                        ' expected word, ignoring case. So "R1#conf t" matches
                                        ' "configure terminal".
                                        If InStr(UCase(strCmdSplit(i)), Trim(UCase(strCmdTypedSplit(i)))) > 0 Then
                                            blnchk = True
                                        Else
                                            blnchk = False
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If

                        End If
                    End If

                    ' The first matching line marks the command and stops reading. The file is
                    ' opened again for the next expected command.
                    If blnchk Then
                        Dim cmdsetcmdtyped As New OleDbCommand("update Simulator_commands set CmdTyped =true where [Index]=? and Qid =?", con)
                        cmdsetcmdtyped.Parameters.AddWithValue("?", ino)
                        cmdsetcmdtyped.Parameters.AddWithValue("?", gintqid)
                        cmdsetcmdtyped.ExecuteNonQuery()

                        Exit While
                    End If


                End While
                objReader.Close()
            End If
        End While

        drsimu.Close()

    End Sub
    ''' <summary>
    ''' Reads Simures\&lt;name&gt;.txt line by line and puts a CRLF before each line, so lines "a"
    ''' and "b" give CRLF a CRLF b, starting with a line break. A missing file shows a message and
    ''' returns, leaving strrevtmp unchanged.
    ''' </summary>
    Private Sub disptextfilecontent(ByVal sfile As String)
        'opening file and filling the textbox
        'simulator result file path and name
        Dim FilePath As String = App_path() & "\Simures\" & sfile & ".txt"
        Dim RStreamReader As StreamReader
        Dim strfilecontent As String
        If (File.Exists(FilePath)) Then

            Dim objReader01 As New FileStream(FilePath, FileMode.Open, FileAccess.Read)
            RStreamReader = New StreamReader(objReader01)


            strfilecontent = ""

            While RStreamReader.Peek = -1 = False
                strfilecontent = strfilecontent & vbCrLf & RStreamReader.ReadLine

            End While

        Else
            MsgBox("File not found")
            Exit Sub

        End If
        RStreamReader.Close()
        ' The file text is kept only in revision or report mode; in normal mode strrevtmp is
        ' cleared.
        If gblnrevbutclk Or gblnResOpen Then 'gblnrevbutclk = True when questions is clicked from revision dialog )
            strrevtmp = strfilecontent
        Else
            strrevtmp = ""
        End If

    End Sub
    Private Sub show_simuquesans()

        'shows answer of simulator question
        Dim stranscmd As Object
        Dim strcvalstr1, strcvalstr2, strcvalstr3, strcvalstr4, strwcmdj As String
        Dim intstrcmdsplit As Integer
        Dim drcmdsval As OleDbDataReader


        ' The heading depends on the mode: review and report modes get the longer sentence, normal
        ' mode gets "Commands".
        stranscmd = If(gblnrevbutclk = True Or gblnResOpen = True, "Correct command for this question is as follows", "Commands")

        Dim cmd00 As New OleDbCommand("SELECT Index,Command,CmdPmt,DevName,Response FROM Simulator_commands WHERE QId = ? and Command<>'NA' ORDER BY Index  ", con)
        cmd00.Parameters.AddWithValue("?", gintqid)
        Dim drsivans As OleDbDataReader = cmd00.ExecuteReader

        While drsivans.Read
            Dim stringcmd As String = ""

            stranscmd = stranscmd & vbCrLf & drsivans("DevName") & drsivans("cmdpmt")

            strwcmdj = drsivans("Command")
            strCmdSplit = Split(strwcmdj, " ")
            For intstrcmdsplit = 0 To UBound(strCmdSplit)
                ' Only a word that starts with "<" counts as a placeholder. Each such word runs
                ' the same query, so the stored values are appended once after the plain words,
                ' wherever the placeholders stood.
                If InStr(strCmdSplit(intstrcmdsplit), "<") = 1 Then
                    strcvalstr1 = ""
                    strcvalstr2 = ""
                    strcvalstr3 = ""
                    strcvalstr4 = ""
                    Dim cfrcv As New OleDbCommand("SELECT CmdVal1,CmdVal2,CmdVal3,CmdVal4 FROM Simulator_commands WHERE Index = ? and Qid=?", con)
                    cfrcv.Parameters.AddWithValue("?", drsivans("Index"))
                    cfrcv.Parameters.AddWithValue("?", gintqid)
                    drcmdsval = cfrcv.ExecuteReader

                    ' Read is not checked because the row being iterated is looked up again by its
                    ' own Index and Qid.
                    drcmdsval.Read()

                    If drcmdsval("CmdVal1") <> "NA" Then
                        strcvalstr1 = drcmdsval("CmdVal1")
                    End If
                    If drcmdsval("CmdVal2") <> "NA" Then
                        strcvalstr2 = drcmdsval("CmdVal2")
                    End If
                    If drcmdsval("CmdVal3") <> "NA" Then
                        strcvalstr3 = drcmdsval("CmdVal3")
                    End If
                    If drcmdsval("CmdVal4") <> "NA" Then
                        strcvalstr4 = drcmdsval("CmdVal4")
                    End If

                    stringcmd = strcvalstr1 & " " & strcvalstr2 & " " & strcvalstr3 & " " & strcvalstr4
                    drcmdsval.Close()

                Else
                    stranscmd = stranscmd & strCmdSplit(intstrcmdsplit) & " "
                End If

            Next

            If stringcmd <> "" Then
                stranscmd = stranscmd & stringcmd
            End If


            If drsivans("Response") <> "NA" Then
                stranscmd = stranscmd & vbCrLf & drsivans("Response")
            End If

        End While

        drsivans.Close()


        ' if revision mode is enabled then the answer is prefixed with revision content
        If gblnrevbutclk Or gblnResOpen Then
            ' In revision or report mode, the result file text read at load comes first.
            stranscmd = strrevtmp & vbCrLf & stranscmd
        End If

    End Sub
    ''' <summary>
    ''' Sets QuestIds.Attempted from the count of typed commands: 0 gives No, 1 or more gives Yes.
    ''' Unlike the other counts, this one does not exclude rows whose Command is 'NA'.
    ''' </summary>
    Private Sub update_attemptedflag()

        'check whether answer for simulator questype is given and iF so update attemptes flag of Questids table corressponding to the qid
        Dim cmpifanscmd As New OleDbCommand("SELECT count(*) FROM Simulator_commands where QId = ? and CmdTyped = yes ", con)
        cmpifanscmd.Parameters.AddWithValue("?", gintqid)
        Dim drifans As OleDbDataReader = cmpifanscmd.ExecuteReader
        drifans.Read()
        If drifans(0) = 0 Then 'if answer is not given by the candidate
            Dim updatecmd As New OleDbCommand("update QuestIds set Attempted = No where Qid=?", con)
            updatecmd.Parameters.AddWithValue("?", gintqid)
            updatecmd.ExecuteNonQuery()
        Else ' if answer is given by candidate
            Dim updatecmd As New OleDbCommand("update QuestIds set Attempted = Yes where Qid=?", con)
            updatecmd.Parameters.AddWithValue("?", gintqid)
            updatecmd.ExecuteNonQuery()
        End If
        drifans.Close()

    End Sub
    ''' <summary>
    ''' Clears every CmdTyped mark of the question. The count in update_attemptedflag is then 0, so
    ''' Attempted is always set to No.
    ''' </summary>
    Private Sub procto_unchecksimulatorans()
        'if reset answer button is clicked then set cmdtyped to false

        Dim cmddelfrmmdb As New OleDbCommand("update Simulator_commands set CmdTyped = no where Qid=?", con)
        cmddelfrmmdb.Parameters.AddWithValue("?", gintqid)
        cmddelfrmmdb.ExecuteNonQuery()

        update_attemptedflag()
    End Sub
    ''' <summary>
    ''' Mouse-wheel input goes to the focused control, so focusing the panel on hover lets its
    ''' MouseWheel handler receive it.
    ''' </summary>
    Private Sub panelsimuques_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelsimuques.MouseEnter
        ' useful for mouse scroll up and down. Focus control to be set to the panal.
        panelsimuques.Focus()
    End Sub
    ''' <summary>
    ''' Moves the scroll value 2 units per wheel event, up for a positive Delta and down otherwise,
    ''' clamped to Minimum and Maximum. At Value 1, an upward turn would give -1, so the value is
    ''' set to Minimum instead.
    ''' </summary>
    Private Sub panelsimuques_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelsimuques.MouseWheel
        If e.Delta > 0 Then
            If panelsimuques.VerticalScroll.Value - 2 >= panelsimuques.VerticalScroll.Minimum Then
                panelsimuques.VerticalScroll.Value -= 2
            Else
                panelsimuques.VerticalScroll.Value = panelsimuques.VerticalScroll.Minimum
            End If
        Else
            If panelsimuques.VerticalScroll.Value + 2 <= panelsimuques.VerticalScroll.Maximum Then
                panelsimuques.VerticalScroll.Value += 2
            Else
                panelsimuques.VerticalScroll.Value = panelsimuques.VerticalScroll.Maximum
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same focusing rule for the instruction panel.
    ''' </summary>
    Private Sub panelsimdes_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelsimdes.MouseEnter
        ' useful for mouse scroll up and down. Focus control to be set to the panal.
        panelsimdes.Focus()
    End Sub
    ''' <summary>
    ''' Same 2-unit clamped scrolling as the question panel.
    ''' </summary>
    Private Sub panelsimdes_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelsimdes.MouseWheel
        If e.Delta > 0 Then
            If panelsimdes.VerticalScroll.Value - 2 >= panelsimdes.VerticalScroll.Minimum Then
                panelsimdes.VerticalScroll.Value -= 2
            Else
                panelsimdes.VerticalScroll.Value = panelsimdes.VerticalScroll.Minimum
            End If
        Else
            If panelsimdes.VerticalScroll.Value + 2 <= panelsimdes.VerticalScroll.Maximum Then
                panelsimdes.VerticalScroll.Value += 2
            Else
                panelsimdes.VerticalScroll.Value = panelsimdes.VerticalScroll.Maximum
            End If
        End If


    End Sub
    ''' <summary>
    ''' Closes without changing any file or table, unlike butsave.
    ''' </summary>
    Public Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click

        If gblnResOpen Then
            Me.Close()
        Else
            Me.Close()
        End If
    End Sub
    Private Sub butshowans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butshowans.Click

        show_simuquesans()

    End Sub
    ''' <summary>
    ''' Only a Yes answer goes on to clear the typed marks and reset the Attempted flag.
    ''' </summary>
    Private Sub butreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreset.Click

        If MsgBox("Do you want to reset the answer?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        procto_unchecksimulatorans()

    End Sub
    Private Sub butexhibit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexhibit.Click

    End Sub
    Private Sub butsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsave.Click
        DeleteSimufile()
        ' DeleteSimufile has just set this question's Simuresfilename to 'NA', so the lookup in
        ' saverestofile finds no row and always takes its Else branch, writing Sim_<qid>.txt.
        saverestofile()
        ' The form closes only after saverestofile has finished, including its checkforcmdtyped
        ' call.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Deletes every result file named for this question in Simulator_Confpath (any name other than
    ''' 'NA'), skipping names whose file does not exist. It then sets this question's
    ''' Simuresfilename to 'NA'. The reader is closed before the update runs on the same connection.
    ''' </summary>
    Public Sub DeleteSimufile()
        Dim strfilname As String
        Dim cmpf2getofile As New OleDbCommand("select Simuresfilename from Simulator_Confpath where Qid=? and Simuresfilename<>'NA'", con)
        cmpf2getofile.Parameters.AddWithValue("?", gintqid)
        Dim drf2getofile As OleDbDataReader = cmpf2getofile.ExecuteReader
        While drf2getofile.Read
            strfilname = drf2getofile(0)
            Dim ofilepath As String = App_path() & "\Simures\" & strfilname & ".txt"
            If (File.Exists(ofilepath)) Then
                ' Removes the result file of the current question before its name is set to 'NA'.
                File.Delete(ofilepath)
            End If
        End While

        drf2getofile.Close()
        'code to delete file path and name of result file (sim.mdb) as it has been deleted from the folder
        Dim cmfdel As New OleDbCommand("update Simulator_Confpath set Simuresfilename = 'NA' where Qid=?", con)
        cmfdel.Parameters.AddWithValue("?", gintqid)
        cmfdel.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Normalizes one line of the result file before matching. When the text after the first "#" is
    ''' exactly two words and the first is "interface", a space is put before the interface number,
    ''' so "R1#interface f0/0" becomes "R1#interface f 0/0". Other lines are returned unchanged
    ''' unless they fall into the branch for lines with two "#".
    ''' </summary>
    Private Function functoret_interfacecombination(ByVal qrec As String) As String

        ' convert qrec like interface f0/0 to qrec f0/0
        ' if conf has show interfaces, then it ends with trunk so return qrec

        Dim strcor, strright, strleft As String
        Dim inameend, iportend As Integer

        ' A line without "#" has a single part and is returned as it is.
        Dim str() As String = Split(qrec, "#")
        If UBound(str) > 0 Then
            Dim strwords() As String = Split(str(1), " ")
            ' UBound 1 means exactly two words. "interface f0/0" qualifies, while "interface f
            ' 0/0" has three words and stays unchanged.
            If UBound(strwords) = 1 Then
                If strwords(0) = "interface" Then
                    strcor = qrec

                    ' InStr counts from 1 across the whole line, prompt included, and returns 0
                    ' when the character is not found.
                    inameend = InStr(strcor, "/")
                    iportend = InStr(strcor, ".")

                    If inameend > 0 Then
                        ' Starting one character before the "/" keeps that character with the
                        ' number. In "R1#interface f0/0" the "/" is at position 16, so strright is
                        ' "0/0" and strleft is "R1#interface f".
                        strright = Mid(strcor, inameend - 1)
                        strleft = Strings.Left(strcor, Len(strcor) - Len(strright))
                    ElseIf iportend > 0 Then
                        strright = Mid(strcor, iportend - 1)
                        strleft = Strings.Left(strcor, Len(strcor) - Len(strright))
                    Else
                        ' With no "/" or ".", only the last character is split off: "vlan1"
                        ' becomes "vlan 1", but "vlan10" becomes "vlan1 0".
                        strleft = Strings.Left(strcor, Len(strcor) - 1)
                        strright = Strings.Right(strcor, 1)
                    End If
                    strleft = strleft & " " & strright


                Else
                    strleft = qrec
                End If
            ElseIf UBound(str) = 2 Then
                If str(0) = "interface" And str(2) = "point-to-point" Then
                        strcor = qrec

                        inameend = InStr(strcor, "/")
                        iportend = InStr(strcor, ".")

                        If inameend > 0 Then
                            strright = Mid(strcor, inameend - 1)
                            strleft = Strings.Left(strcor, Len(strcor) - Len(strright))
                        ElseIf iportend > 0 Then
                            strright = Mid(strcor, iportend - 1)
                            strleft = Strings.Left(strcor, Len(strcor) - Len(strright))
                        Else
                            strleft = Strings.Left(strcor, Len(strcor) - 1)
                            strright = Strings.Right(strcor, 1)
                        End If
                        strleft = strleft & " " & strright

                ElseIf (str(0) = "show") And (str(1) = "interfaces") And (str(2) <> "trunk") And UBound(str) = 2 Then
                    strcor = qrec

                    inameend = InStr(strcor, "/")
                    iportend = InStr(strcor, ".")

                    If inameend > 0 Then
                        strright = Mid(strcor, inameend - 1)
                        strleft = Strings.Left(strcor, Len(strcor) - Len(strright))
                    ElseIf iportend > 0 Then
                        strright = Mid(strcor, iportend - 1)
                        strleft = Strings.Left(strcor, Len(strcor) - Len(strright))
                    Else
                        strleft = Strings.Left(strcor, Len(strcor) - 1)
                        strright = Strings.Right(strcor, 1)
                    End If
                    strleft = strleft & " " & strright

                Else
                    strleft = qrec
                End If

            Else
                strleft = qrec

            End If


        Else
            strleft = qrec
        End If

        functoret_interfacecombination = strleft
    End Function
End Class
