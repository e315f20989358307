' Grades a finished session and shows the result form, then offers saving, printing, review and
' navigation from it. On load, catwisescore_griddisplay walks every question in category order and
' hands each to the checker for its question type. Each checker adds to the shared counters
' CorAnswers and CatCorAns and updates the Incorrect and Attempted flags in QuestIds and the
' incorrect-questions table. After the walk, calculate_scoreobt reads those counters, fills the
' score labels in exam, practice or saved-result mode, and calls display_percentagescale to draw
' the bar. Saving writes a per-question answer file through the shared objwriter and then one
' summary row that references that file by name.
Imports System.Net
Imports System.Drawing.Printing
Imports System.IO
Public Class frmgrade
    ''' <summary>
    ''' Running total of correct answers across all categories. It is a Single so that testlet and
    ''' simlet questions can add fractional credit; for example, 3 of 4 sub-questions adds 0.75.
    ''' </summary>
    Dim CorAnswers As Single
    ''' <summary>
    ''' Correct-answer count for the category currently being walked; the grid loop resets it at
    ''' each category change. It is Int16, so fractional credit added here is rounded to a whole
    ''' number when stored (0.75 becomes 1), unlike CorAnswers.
    ''' </summary>
    Dim CatCorAns As Int16

    Private Sub getconn()

    End Sub
    ''' <summary>
    ''' Score shown in the score label and saved in the summary row. In exam mode it is scaled to
    ''' the configured MaxScore, in practice mode it is on a fixed 0–1000 scale, and in saved-result
    ''' mode it is read back from the saved summary row.
    ''' </summary>
    Public mintScoreObt As Integer
    ''' <summary>
    ''' PassPercentage from AdminConfig. Only display_percentagescale reads it, to place the pass
    ''' marker on the scale.
    ''' </summary>
    Private mintpasspercentage As Integer
    ''' <summary>
    ''' Set by calculate_scoreobt. These values are written to the text report and to the summary
    ''' row in ResultsBrief or Muser_ResultsBrief.
    ''' </summary>
    Public mintPerObt As Int16, mintMaxScore As Int16, mintPassScore As Int16
    ''' <summary>
    ''' Number of questions seen by the grid loop. It is the denominator of the practice-mode
    ''' percentage, so grading must run before scoring.
    ''' </summary>
    Dim TotalQues As Int16
    ''' <summary>
    ''' Holds "Pass" or "Fail" once calculate_scoreobt has run. It sets the bar colour and is saved
    ''' as the Result column.
    ''' </summary>
    Dim mstres As String
    ''' <summary>
    ''' Built by saveres_tofile. It names the answer file under the results folder and is also the
    ''' FileName key stored with the summary row.
    ''' </summary>
    Dim strfilename As String
    ''' <summary>
    ''' Writer shared with fetch_usernotes and the fetchansfor helpers. It is open only while
    ''' saveres_tofile writes one question block after another.
    ''' </summary>
    Dim objwriter As StreamWriter
    ''' <summary>
    ''' Grading and scoring run on every load, so the flag tables are rewritten each time this form
    ''' opens.
    ''' </summary>
    Private Sub frmgrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        catwisescore_griddisplay()
        ' When a saved result is being viewed, the save button is reused to go back to question
        ' review, and the review-incorrect button is hidden.
        If modcon.gblnResOpen = True Then
            butsaveres.Text = "&Review Questions"
            butrevincorques.Visible = False
        End If
        ' Cleared on every load. butrevincorques_Click sets it True again only when at least one
        ' question is flagged incorrect.
        modcon.gblnrevbutclk = False

    End Sub

    ''' <summary>
    ''' Leaves the result screen. A reopened saved result goes back to the saved-results list;
    ''' otherwise the exam and review forms are disposed if still alive and a new mode form is
    ''' shown.
    ''' </summary>
    Private Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        gblnExamMode = False
        ' The flag is cleared before returning. Exit Sub stops this path from also opening the
        ' mode form below.
        If modcon.gblnResOpen = True Then
            modcon.gblnResOpen = False
            frmsavedres.Show()
            Me.Dispose()
            Exit Sub
        End If
        ' The default form instances are checked first, so Dispose runs only on forms that are
        ' still alive.
        If frmexam.IsDisposed = False Then
            frmexam.Dispose()
        End If
        If frmreview.IsDisposed = False Then
            frmreview.Dispose()
        End If
        Dim modefrm As New frmmode
        modefrm.Show()
        Me.Dispose(False)

    End Sub


    ''' <summary>
    ''' Writes a plain-text summary of the current result to the Reports folder, reads it back, and
    ''' posts it with an HTTP form POST. The server's reply text is then shown in a message box.
    ''' </summary>
    Private Sub proctosend_report()
        Dim msg As New System.Net.Mail.MailMessage
        Dim objswrtier As StreamWriter
        ' The file name has no extension on disk. A ".txt" name is sent only as the filename field
        ' of the POST.
        Dim strfilenameexam As String = gstrmuser & "_" & "report"
        ' Removes any earlier report for the same user name before the new one is written.
        If File.Exists(App_path() & "\Reports\" & strfilenameexam) Then
            File.Delete(App_path() & "\Reports\" & strfilenameexam)
        End If

        Dim filename As String = App_path() & "\Reports\" & strfilenameexam
        objswrtier = New StreamWriter(filename)
        ' The candidate name always comes from gstrmuser, whichever user mode is active.
        objswrtier.WriteLine("Candidate Name : " & gstrmuser & "     " & "Date :" & gstrExamDate & "    " & "Time : " & gstrExamTime)
        objswrtier.WriteLine("Exam Details")
        objswrtier.WriteLine(" Exam Title :" & gstrExamName)
        objswrtier.WriteLine(" Exam Code :" & gstrexamcode)
        objswrtier.WriteLine(" Result :" & mstres)
        objswrtier.WriteLine("Score Details ")
        objswrtier.WriteLine(" Max Score :" & CStr(mintMaxScore))
        objswrtier.WriteLine(" Pass Score :" & CStr(mintPassScore))
        objswrtier.WriteLine(" Percentage :" & mintPerObt)
        objswrtier.WriteLine(" Score obtained :" & CStr(mintScoreObt))

        objswrtier.Close()
        ' The report is reopened after the writer is closed, so content holds exactly the lines
        ' written above.
        Dim content As String = ""
        Dim filepath As String = App_path() & "\Reports\" & strfilenameexam
        If File.Exists(filepath) Then
            Dim file As New FileStream(filepath, FileMode.Open, IO.FileAccess.Read)
            Dim s As New StreamReader(file)
            ' ReadToEnd consumes the whole stream, so this loop body runs at most once. An empty
            ' file leaves content as "".
            While s.Peek <> -1
                content = s.ReadToEnd
            End While

            Try

                ' Nothing is sent when no network interface is up; the user only gets the message
                ' in the Else branch.
                If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then

                    ' Create a new WebRequest object to the mentioned URL. 
                    Dim Payment As HttpWebRequest = DirectCast(WebRequest.Create(New Uri("http://www.report-host.example/write.php")), HttpWebRequest)
                    Dim myData As String = ""
                    myData = gstremailid
                    Dim file1 As String = ""
                    file1 = strfilenameexam & ".txt"

                    ' The request body is form-encoded with three fields: data (the report text),
                    ' filename and email.
                    Dim SendData As String = "data=" + content + "&filename=" + file1 + "&email=" + myData

                    Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(SendData)

                    Payment.Method = "POST"

                    Payment.ContentType = "application/x-www-form-urlencoded"
                    ' The request body is written as UTF-8 bytes before any response is requested.
                    Dim dataStream As Stream = Payment.GetRequestStream()
                    dataStream.Write(byteArray, 0, byteArray.Length)  '-- Write the data 
                    dataStream.Close()

                    ' Get the associated response for the above request. 
                    Dim response As WebResponse = Payment.GetResponse()
                    dataStream = response.GetResponseStream()
                    Dim reader As StreamReader = New StreamReader(dataStream)

                    ' Read the response content. 
                    Dim responseFromServer As String = reader.ReadToEnd()

                    reader.Close()
                    dataStream.Close()
                    MsgBox(responseFromServer)
                    response.Close()



                Else
                    MsgBox("You need internet to use this feature", MsgBoxStyle.Information, "No internet connection")

                End If
            Catch ex As Exception

                MsgBox("Unable to send report,please check internet connection", MsgBoxStyle.Information, "No internet connection")

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Builds one grid row per category and grades every question along the way. The first query
    ''' only seeds the starting category and its name from the first row. The second query walks all
    ''' questions, and a row is flushed whenever CatInd changes. For example, with categories 1,1,2
    ''' and one of the first two answered correctly, the third question writes row 1 for category 1
    ''' at 50, and category 2 is written after the loop.
    ''' </summary>
    Private Sub catwisescore_griddisplay()
        Dim CatInd As Int16
        Dim TotalQuesPerCat As Int16
        Dim QTyp As String
        Dim QIndex As Integer
        Dim Catname As String

        ' Same join and ordering as the main loop below, so its first row carries the same
        ' category the loop starts with.
        Dim cmdgetcurcatind As New OleDb.OleDbCommand("SELECT [Questions].[QType],[Questions].[CatInd],[QuestIds].[QId] FROM QuestIds INNER JOIN Questions ON [QuestIds].[QId]=[Questions].[QId] ORDER BY [Questions].[CatInd] ", con)
        Dim objcurind As OleDb.OleDbDataReader = cmdgetcurcatind.ExecuteReader
        ' An empty join leaves no current row, so reading column 1 below throws.
        objcurind.Read()
        CatInd = objcurind(1)
        objcurind.Close()
        ' The category index is inserted directly into the SQL text.
        Dim cmdgetcatname As New OleDb.OleDbCommand("SELECT CatName FROM Categories where Index = " & CatInd & " ", con)
        Dim objgetcatname As OleDb.OleDbDataReader = cmdgetcatname.ExecuteReader
        objgetcatname.Read()
        Catname = objgetcatname(0)
        ' QIndex starts at 0, so the first category row is numbered 1.
        QIndex += 1
        objgetcatname.Close()
        Dim cmdgetques As New OleDb.OleDbCommand("SELECT [Questions].[QType],[Questions].[CatInd],[QuestIds].[QId] FROM QuestIds INNER JOIN Questions ON [QuestIds].[QId]=[Questions].[QId] ORDER BY [Questions].[CatInd] ", con)
        Dim objgetques As OleDb.OleDbDataReader = cmdgetques.ExecuteReader
        Dim i As Integer
        Dim intCat As Short
        Dim Perc As Int16
        ' Rows arrive ordered by CatInd, so each category's questions come together and get
        ' exactly one grid row.
        While objgetques.Read
            TotalQues = TotalQues + 1
            intCat = objgetques("CatInd")
            QTyp = objgetques("QType")
            ' A new category has started: the finished one is written to the grid with its own
            ' totals before the counters are reset.
            If CatInd <> intCat Then
                ' The result is rounded when stored as Int16; for example, 2 correct out of 3
                ' gives 66.67, stored as 67.
                Perc = CatCorAns / TotalQuesPerCat * 100
                CatCorAns = 0
                TotalQuesPerCat = 0
                dgcatwisescore.Rows.Add()
                dgcatwisescore.Rows(i).Cells(0).Value = QIndex
                dgcatwisescore.Rows(i).Cells(1).Value = Catname
                dgcatwisescore.Rows(i).Cells(2).Value = Perc
                i = i + 1
                ' Looks up the name of the new category so that the next flush labels its row
                ' correctly.
                Dim cmdgetcatname1 As New OleDb.OleDbCommand("SELECT CatName FROM Categories where Index = " & intCat & " ", con)
                Dim objgetcatname1 As OleDb.OleDbDataReader = cmdgetcatname1.ExecuteReader
                objgetcatname1.Read()

                Catname = objgetcatname1(0)
                QIndex += 1
                objgetcatname1.Close()
                CatInd = intCat
            End If
            ' Counted after the boundary check, so the current question belongs to the category
            ' just started.
            TotalQuesPerCat = TotalQuesPerCat + 1
            ' Each checker adds to CorAnswers and CatCorAns and sets the question's flags. A QType
            ' not listed here is still counted in the totals but is never graded or flagged.
            Select Case QTyp
                Case "S"
                    checkansfor_singletypeques(objgetques("QID"))
                Case "M"
                    checkansfor_multipletypeques(objgetques("QID"))
                Case "TL"
                    checkansfor_testlettypeques(objgetques("QID"))
                Case "SIM"
                    checkansfor_simulatortypeques(objgetques("QID"))
                Case "SML"
                    checkansfor_simlettypeques(objgetques("QID"))
                Case "DT2"
                    checkansfor_dragdroptype2ques(objgetques("QID"))
                Case "DT1"
                    checkansfor_dragdroptype1ques(objgetques("QID"))
                Case "DT3"

                    checkansfor_dragdroptype3ques(objgetques("QID"))
                Case "SIM1"
                    checkansfor_waptypeques(objgetques("QID"))
                Case "SIM2"
                    checkansfor_simulator2typeques(objgetques("QID"))

            End Select
        End While


        ' Flushes the last category, since the loop writes a row only when the category changes.
        Perc = CatCorAns / TotalQuesPerCat * 100
        dgcatwisescore.Rows.Add()
        dgcatwisescore.Rows(i).Cells(0).Value = QIndex
        dgcatwisescore.Rows(i).Cells(1).Value = Catname
        dgcatwisescore.Rows(i).Cells(2).Value = Perc

        objgetques.Close()


        ' Must follow the loop, because scoring reads CorAnswers and TotalQues as accumulated
        ' above.
        calculate_scoreobt()
    End Sub
    ''' <summary>
    ''' Grades a SIM2 question from one simulator1qus row. Column 6 equal to "NA" marks it
    ''' unanswered, and column 4 must be "yes" for credit. If the row is missing, both strings stay
    ''' "", so the question is graded incorrect but still flagged attempted, because "" differs from
    ''' "NA".
    ''' </summary>
    Private Sub checkansfor_simulator2typeques(ByVal shqid As Short)
        Dim cmdcheckstr As OleDb.OleDbCommand
        Dim objcheckval As OleDb.OleDbDataReader
        Dim Instr1 As String = ""
        Dim Instr2 As String = ""
        cmdcheckstr = New OleDb.OleDbCommand("select * from simulator1qus where qid=" & shqid, con)
        objcheckval = cmdcheckstr.ExecuteReader
        ' When no row exists, Instr1 and Instr2 keep their "" defaults.
        If objcheckval.HasRows = True Then
            objcheckval.Read()
            Instr1 = objcheckval(6)
            Instr2 = objcheckval(4)
        End If
        objcheckval.Close()
        ' Credit needs both conditions: the question was answered (column 6 is not "NA") and
        ' column 4 reads "yes".
        If Instr1 <> "NA" And Instr2 = "yes" Then
            CatCorAns = CatCorAns + 1
            CorAnswers = CorAnswers + 1
            Dim cmdsetinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=No where Qid=" & shqid, con)
            cmdsetinc.ExecuteNonQuery()

            update_incorrectquestbl(shqid, "d")
        Else
            Dim cmdsetinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=Yes where Qid=" & shqid, con)
            cmdsetinc.ExecuteNonQuery()

            update_incorrectquestbl(shqid, "i")
        End If

        ' The attempted flag depends only on column 6, whether or not the answer was right.
        If Instr1 <> "NA" Then
            update_attemptedflag(shqid)
        End If
    End Sub

    ''' <summary>
    ''' Sets score, pass score, max score and percentage in one of three modes, then decides Pass or
    ''' Fail. Exam example: MaxScore 1000, gintDerMaxScore 50, 40 correct gives score 800, pass
    ''' score 700 at 70%, and 80%. Practice example: 30 of 40 correct gives 75%, score 750 and pass
    ''' score 700. A saved result reads its stored values instead.
    ''' </summary>
    Private Sub calculate_scoreobt()
        Dim objfetchresults As OleDb.OleDbDataReader
        ' This reader stays open to the end of the method, because PassPercentage is read again
        ' for the Pass/Fail decision.
        Dim cmdfetchresults As New OleDb.OleDbCommand("SELECT MaxScore,PassPercentage FROM AdminConfig where Index = 1", con)
        objfetchresults = cmdfetchresults.ExecuteReader
        objfetchresults.Read()
        mintpasspercentage = objfetchresults("PassPercentage")
        ' The comparison binds tighter than And, so this branch means exam mode while no saved
        ' result is open.
        If gblnExamMode And gblnResOpen = False Then
            ' Correct answers are capped at gintDerMaxScore so the scaled score never exceeds
            ' MaxScore.
            gintScoreObt = CorAnswers
            If gintScoreObt > gintDerMaxScore Then
                gintScoreObt = gintDerMaxScore
            End If
            Dim mp As Integer = objfetchresults(0)
            ' The correct-answer count is scaled from the gintDerMaxScore range up to the
            ' configured MaxScore.
            mintScoreObt = (objfetchresults("MaxScore") / gintDerMaxScore) * gintScoreObt
            ' The value is appended to the label's existing text, which acts as its caption.
            ' Running this a second time on the same form would append again.
            lblscoreobt.Text = lblscoreobt.Text & mintScoreObt
            ' The pass score is the configured percentage of MaxScore; for example, 70/100 × 1000
            ' = 700.
            mintPassScore = (objfetchresults("PassPercentage") / 100) * objfetchresults("MaxScore")
            lblpassscore.Text = lblpassscore.Text & mintPassScore
            mintMaxScore = objfetchresults("MaxScore")
            lblmaxscore.Text = lblmaxscore.Text & mintMaxScore
            ' The division is floating point, and the result is rounded when stored in the Int16.
            mintPerObt = gintScoreObt / gintDerMaxScore * 100
        ElseIf gblnResOpen = False Then
            ' Practice mode grades against every question walked, so the percentage is CorAnswers
            ' over TotalQues.
            mintPerObt = CorAnswers / TotalQues * 100
            ' Practice scores use a fixed 1000-point scale: 10 points per percent.
            mintScoreObt = mintPerObt * 10
            lblscoreobt.Text = lblscoreobt.Text & mintScoreObt
            ' The pass score uses the same ×10 scale, so PassPercentage 70 gives 700.
            mintPassScore = objfetchresults("PassPercentage") * 10
            lblpassscore.Text = lblpassscore.Text & mintPassScore
            mintMaxScore = 1000
            lblmaxscore.Text = lblmaxscore.Text & mintMaxScore
        ElseIf gblnResOpen = True Then
            Dim cmdgetresults As OleDb.OleDbCommand

            If gblnmuser Then
                cmdgetresults = New OleDb.OleDbCommand("SELECT Score,PassScore,MaxScore,Percentage,Result,FileName FROM Muser_ResultsBrief where FileName=?", con)
            Else
                cmdgetresults = New OleDb.OleDbCommand("SELECT Score,PassScore,MaxScore,Percentage,Result,FileName FROM ResultsBrief where FileName=?", con)

            End If
            ' A Nothing savedfile is sent as "", which matches no row. All values then stay 0 and
            ' show as 0.
            cmdgetresults.Parameters.AddWithValue("@FileName", If(savedfile, ""))

            Dim objgetresults As OleDb.OleDbDataReader
            objgetresults = cmdgetresults.ExecuteReader
            ' If no row matches, the labels still get the zero values appended below.
            If objgetresults.HasRows Then
                objgetresults.Read()

                mintMaxScore = objgetresults("MaxScore")
                mintPassScore = objgetresults("PassScore")
                mintScoreObt = objgetresults("Score")

                mintPerObt = objgetresults("Percentage")
                Dim dd As Integer = objgetresults("Percentage")

                ' This text is overwritten by the Pass/Fail decision that follows.
                lblresult.Text = objgetresults("Result")
            End If
            objgetresults.Close()
            lblscoreobt.Text = lblscoreobt.Text & mintScoreObt
            lblpassscore.Text = lblpassscore.Text & mintPassScore
            lblmaxscore.Text = lblmaxscore.Text & mintMaxScore

        End If
        ' The Pass/Fail decision in every mode compares mintPerObt with the current
        ' PassPercentage; a percentage equal to it passes, so 70 against 70 passes.
        If mintPerObt < objfetchresults("PassPercentage") Then
            lblresult.Text = "Fail"
            mstres = "Fail"
            lblresult.ForeColor = Color.FromArgb(255, 106, 106)
        Else
            lblresult.Text = "Pass"
            mstres = "Pass"
            lblresult.ForeColor = Color.Green
        End If

        ' Closed only here, after its last read of PassPercentage.
        objfetchresults.Close()
        ' Both calls need mstres and mintPerObt, so they come after the decision above.
        dispdatetimecandname()

        display_percentagescale()
    End Sub
    ''' <summary>
    ''' Sizes and colours the result bar at 3 pixels per percent and places the pass marker. For
    ''' example, 50% gives a width of 10 + (150 − 9) = 151, and a pass percentage of 70 puts the
    ''' marker at 6 + 210 − 1 = 215.
    ''' </summary>
    Private Sub display_percentagescale()
        ' Zero is special-cased so a stub 5 pixels wide, aligned to the scale, is still visible.
        If mintPerObt = 0 Then
            rtxtres.Left = rtxtscale.Left
            rtxtres.Width = 5
        ElseIf mintPerObt = 100 Then
            rtxtres.Width = rtxtscale.Width - 15
        Else
            ' This formula covers 1–99; 100 uses the scale width above instead.
            rtxtres.Width = 10 + ((mintPerObt * 3) - 9)
        End If
        If mstres = "Pass" Then
            rtxtres.BackColor = Color.Green
        ElseIf mstres = "Fail" Then
            rtxtres.BackColor = Color.FromArgb(255, 106, 106)
        End If
        ' The marker uses the same 3-pixels-per-percent scale as the bar, so the two line up.
        txtpassscale.Left = 6 + (mintpasspercentage * 3) - 1

    End Sub
    ''' <summary>
    ''' Copies the exam date, time, title and code from the globals into the labels. The candidate
    ''' name comes from the multi-user or single-user name depending on mode.
    ''' </summary>
    Private Sub dispdatetimecandname()

        lbldate.Text = gstrExamDate
        lbltime.Text = gstrExamTime
        If modcon.gblnmuser Then
            lblcname.Text = gstrmuser
        Else
            lblcname.Text = gstrsuser
        End If
        lblexamtitle.Text = gstrExamName
        lblexamcode.Text = gstrexamcode
    End Sub

    Private Function functo_retexamtit() As String
        Dim strexamtitle As String
        strexamtitle = "Sim-Ex™ Practice Exams for Network+"
        Return strexamtitle
    End Function

    ''' <summary>
    ''' Grades a single-answer question by comparing the first correct answer's Index with the first
    ''' selected Answer. With no selection the question is flagged incorrect and is not marked
    ''' attempted.
    ''' </summary>
    Private Sub checkansfor_singletypeques(ByVal shqid As Int16)
        Dim objfetchcorans As OleDb.OleDbDataReader
        Dim objfetchanssel As OleDb.OleDbDataReader
        ' The question id is inserted into the SQL text; only the first row is compared.
        Dim cmdfetchcorans As New OleDb.OleDbCommand("SELECT Index FROM Answers where QId = " & shqid & " and CorrectAns = yes", con)
        objfetchcorans = cmdfetchcorans.ExecuteReader
        objfetchcorans.Read()
        Dim cmdfetchanssel As New OleDb.OleDbCommand("SELECT Answer FROM AnsSelected where QId = " & shqid, con)
        objfetchanssel = cmdfetchanssel.ExecuteReader
        ' Answered: credit and flags depend on whether the selection matches.
        If objfetchanssel.HasRows Then
            objfetchanssel.Read()
            ' The two column values are compared directly.
            If objfetchcorans(0) = objfetchanssel(0) Then
                CatCorAns = CatCorAns + 1
                CorAnswers = CorAnswers + 1
                Dim cmdsetinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=No where Qid=" & shqid, con)
                cmdsetinc.ExecuteNonQuery()

                update_incorrectquestbl(shqid, "d")
            Else
                Dim cmdsetinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=yes where Qid=" & shqid, con)
                cmdsetinc.ExecuteNonQuery()
                update_incorrectquestbl(shqid, "i")
            End If
            update_attemptedflag(shqid)

        Else
            ' No selection counts as incorrect, and the attempted flag is left unchanged.
            Dim cmdsetinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=yes where Qid=" & shqid, con)
            cmdsetinc.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "i")
        End If
        objfetchcorans.Close()
        objfetchanssel.Close()
    End Sub
    ''' <summary>
    ''' Grades a multiple-answer question. The number of selections must equal the number of correct
    ''' answers, and every correct Index must appear among the selections. For example, correct
    ''' {2,4} with selected {2,3} passes the count test but fails on 4, while selected {2,4} earns
    ''' credit.
    ''' </summary>
    Private Sub checkansfor_multipletypeques(ByVal shqid As Int16)
        Dim objfetchcorans As OleDb.OleDbDataReader
        Dim objfetchanssel As OleDb.OleDbDataReader

        Dim Truth As Boolean = True
        Dim numans As Integer
        ' Counts the correct answers for this question.
        Dim cmdfetchnoofcorans As New OleDb.OleDbCommand("select count(*) from Answers where Qid=" & shqid & " and CorrectAns=Yes", con)
        objfetchcorans = cmdfetchnoofcorans.ExecuteReader
        If objfetchcorans.HasRows Then
            objfetchcorans.Read()
            numans = objfetchcorans(0)
            objfetchcorans.Close()
        End If
        ' Counts the selections, whether right or wrong.
        Dim cmdfetchnoofselans As New OleDb.OleDbCommand("select count(*) from AnsSelected where Qid=" & shqid, con)
        objfetchanssel = cmdfetchnoofselans.ExecuteReader
        Dim selnumans As Integer
        If objfetchanssel.HasRows Then
            objfetchanssel.Read()
            selnumans = objfetchanssel(0)
            objfetchanssel.Close()

            ' Any selection at all marks the question attempted, whether or not it is right.
            If selnumans <> 0 Then
                update_attemptedflag(shqid)

            End If
        End If
        ' A count mismatch already means wrong, so the per-answer lookup is skipped.
        If numans <> selnumans Then
            Truth = False
            GoTo ch
        End If


        ' Walks each correct answer.
        Dim cmdfetchcorans As New OleDb.OleDbCommand("SELECT Index FROM Answers where QId = " & shqid & " and CorrectAns = yes", con)
        objfetchcorans = cmdfetchcorans.ExecuteReader


        ' Each pass issues a count query for one correct Index among the selections.
        While objfetchcorans.Read()

            ' The answer index read from the outer reader is inserted into the inner query text.
            Dim cmdfetchsel As New OleDb.OleDbCommand("SELECT count(*) FROM AnsSelected where QId =" & shqid & " and Answer = " & objfetchcorans(0), con)
            objfetchanssel = cmdfetchsel.ExecuteReader
            objfetchanssel.Read()
            If objfetchanssel(0) = 0 Then
                Truth = False
                Exit While

            End If
            objfetchanssel.Close()
        End While
ch:
        ' Shared exit for both paths: credit and flags follow Truth.
        If Truth = True Then
            CatCorAns = CatCorAns + 1
            CorAnswers = CorAnswers + 1
            Dim cmdsetincorrec As New OleDb.OleDbCommand("update QuestIds set Incorrect=No where Qid=" & shqid, con)
            cmdsetincorrec.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "d")
        Else
            Dim cmdsetincorrec As New OleDb.OleDbCommand("update QuestIds set Incorrect=yes where Qid=" & shqid, con)
            cmdsetincorrec.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "i")

        End If
        objfetchcorans.Close()

    End Sub
    ''' <summary>
    ''' Grades a testlet. The sum of the non-zero sub-question scores is compared with NoofQus: only
    ''' a full match clears the incorrect flag, but partial credit is always added. For example, 3
    ''' of 4 marks the question incorrect yet adds 0.75 to CorAnswers.
    ''' </summary>
    Private Sub checkansfor_testlettypeques(ByVal shqid As Int16)
        Dim cmdget_noofqus As New OleDb.OleDbCommand("select NoofQus from Testlet_ScmQus where Qid=" & shqid, con)
        Dim objget_noofqus As OleDb.OleDbDataReader = cmdget_noofqus.ExecuteReader
        Dim noofsubqus As Integer
        If objget_noofqus.HasRows Then
            objget_noofqus.Read()
            noofsubqus = objget_noofqus(0)
        End If
        objget_noofqus.Close()
        ' Only scores that are not zero are summed, so each such row adds its score value.
        Dim cmdget_givenscore As New OleDb.OleDbCommand("select score from Testlet_ScSubQus where Qid =" & shqid & " and score <> 0", con)
        Dim objget_givenscore As OleDb.OleDbDataReader = cmdget_givenscore.ExecuteReader
        Dim subqusscore As Integer
        Dim givenscore As Integer
        While objget_givenscore.Read
            subqusscore = objget_givenscore(0)
            givenscore = givenscore + subqusscore
        End While
        objget_givenscore.Close()
        ' The incorrect flag is cleared only when the summed score equals the sub-question count.
        If givenscore = noofsubqus Then
            Dim cmdsetinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=No where Qid=" & shqid, con)
            cmdsetinc.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "d")

        Else
            Dim cmdsetinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=Yes where Qid=" & shqid, con)
            cmdsetinc.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "i")
        End If

        ' The division is floating point; CatCorAns rounds the result when storing it, while
        ' CorAnswers keeps the fraction.
        CatCorAns = CatCorAns + (givenscore / noofsubqus)
        CorAnswers = CorAnswers + (givenscore / noofsubqus)
        ' Any Testlet_ScAns row with a non-zero AnsSel marks the question attempted.
        Dim cmdcheckattempt As New OleDb.OleDbCommand("select count(*) from Testlet_ScAns where Qid = " & shqid & " and AnsSel<>0", con)
        Dim objcheckattempt As OleDb.OleDbDataReader
        objcheckattempt = cmdcheckattempt.ExecuteReader
        objcheckattempt.Read()
        If objcheckattempt(0) <> 0 Then
            update_attemptedflag(shqid)

        End If
        objcheckattempt.Close()

    End Sub
    ''' <summary>
    ''' Grades a simulator question by comparing how many required commands (Command not 'NA') exist
    ''' with how many of them were typed. For example, 3 required and 2 typed is wrong; a question
    ''' with no required commands gives 0 = 0 and earns credit.
    ''' </summary>
    Private Sub checkansfor_simulatortypeques(ByVal shqid As Int16)
        ' Counts the required commands.
        Dim cmdfetch As New OleDb.OleDbCommand("SELECT count(*) FROM Simulator_commands where QId = " & shqid & " and Command<>'NA'", con)
        Dim objfetch As OleDb.OleDbDataReader
        objfetch = cmdfetch.ExecuteReader
        objfetch.Read()
        Dim intcorres, inttyped As Integer
        intcorres = objfetch(0)
        objfetch.Close()
        ' Counts the required commands the user typed.
        Dim cmdfetch1 As New OleDb.OleDbCommand("SELECT count(*) FROM Simulator_commands where QId = " & shqid & " and CmdTyped = yes and Command<>'NA'", con)
        Dim objfetch1 As OleDb.OleDbDataReader
        objfetch1 = cmdfetch1.ExecuteReader
        objfetch1.Read()
        inttyped = objfetch1(0)
        ' Typing any required command marks the question attempted.
        If inttyped <> 0 Then
            update_attemptedflag(shqid)
        End If
        objfetch1.Close()
        ' Credit only when every required command was typed.
        If intcorres = inttyped Then
            CatCorAns = CatCorAns + 1
            CorAnswers = CorAnswers + 1
            Dim cmdsetinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=no where Qid=" & shqid, con)
            cmdsetinc.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "d")

        Else
            Dim cmdsetinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=yes where Qid=" & shqid, con)
            cmdsetinc.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "i")


        End If

    End Sub


    ''' <summary>
    ''' Grades a simlet the same way as a testlet, using the Simlet_Mqus, Simlet_SubQus and
    ''' Simlet_Ans tables: the incorrect flag is cleared only on a full score, and the fraction
    ''' givenscore over NoofQus is always added.
    ''' </summary>
    Private Sub checkansfor_simlettypeques(ByVal shqid As Int16)
        Dim cmdget_noofqus As New OleDb.OleDbCommand("select NoofQus from Simlet_Mqus where Qid=" & shqid, con)
        Dim objget_noofqus As OleDb.OleDbDataReader = cmdget_noofqus.ExecuteReader
        Dim noofsubqus As Integer
        If objget_noofqus.HasRows Then
            objget_noofqus.Read()
            noofsubqus = objget_noofqus(0)
        End If
        objget_noofqus.Close()
        ' Sums only the non-zero sub-question scores.
        Dim cmdget_givenscore As New OleDb.OleDbCommand("select score from Simlet_SubQus where Qid =" & shqid & " and score <> 0", con)
        Dim objget_givenscore As OleDb.OleDbDataReader = cmdget_givenscore.ExecuteReader
        Dim subqusscore As Integer
        Dim givenscore As Integer
        While objget_givenscore.Read
            subqusscore = objget_givenscore(0)
            givenscore = givenscore + subqusscore
        End While
        objget_givenscore.Close()
        ' A full score clears the incorrect flag; anything less sets it.
        If givenscore = noofsubqus Then
            Dim cmdsetincorrect As New OleDb.OleDbCommand("update QuestIds set Incorrect=no where Qid=" & shqid, con)
            cmdsetincorrect.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "d")
        Else
            Dim cmdsetincorrect As New OleDb.OleDbCommand("update QuestIds set Incorrect=yes where Qid=" & shqid, con)
            cmdsetincorrect.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "i")
        End If


        ' Partial credit is added here as well, rounded in CatCorAns and exact in CorAnswers.
        CatCorAns = CatCorAns + (givenscore / noofsubqus)
        CorAnswers = CorAnswers + (givenscore / noofsubqus)
        ' Any simlet answer with a non-zero AnsSel marks the question attempted.
        Dim cmdcheckattempt As New OleDb.OleDbCommand("select count(*) from Simlet_Ans where Qid = " & shqid & " and AnsSel<>0", con)
        Dim objcheckattempt As OleDb.OleDbDataReader
        objcheckattempt = cmdcheckattempt.ExecuteReader
        objcheckattempt.Read()
        If objcheckattempt(0) <> 0 Then
            update_attemptedflag(shqid)
            objcheckattempt.Close()
        End If

    End Sub
    ''' <summary>
    ''' Grades drag-and-drop type 2: every row marked AnsCor must have AnsSel equal to AnsSrno. The
    ''' loop stops at the first mismatch. With no AnsCor rows, Truth stays True and the question
    ''' earns credit.
    ''' </summary>
    Private Sub checkansfor_dragdroptype2ques(ByVal shqid As Int16)
        Dim objfetchanssno As OleDb.OleDbDataReader
        Dim objfetchanssel As OleDb.OleDbDataReader

        Dim Truth As Boolean = True
        ' Only the rows that belong to the correct answer are compared.
        Dim cmdfetchdt2 As New OleDb.OleDbCommand("select AnsSrno,AnsSel from DragNDrop where Qid=" & shqid & " and AnsCor=yes", con)
        objfetchanssno = cmdfetchdt2.ExecuteReader
        While objfetchanssno.Read()
            ' The position the user dropped must equal the row's serial number.
            If objfetchanssno("AnsSrno") <> objfetchanssno("Anssel") Then
                Truth = False
                Exit While
            End If
        End While
        objfetchanssno.Close()
        ' Credit and flags follow Truth.
        If Truth = True Then
            CatCorAns = CatCorAns + 1
            CorAnswers = CorAnswers + 1
            Dim cmdresetincorrtbl As New OleDb.OleDbCommand("update QuestIds set Incorrect=No where Qid=" & shqid, con)
            cmdresetincorrtbl.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "d")

        Else
            Dim cmdsetincorrtbl As New OleDb.OleDbCommand("update QuestIds set Incorrect=yes where Qid=" & shqid, con)
            cmdsetincorrtbl.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "i")
        End If
        ' Attempted is decided separately: any non-zero AnsSel on any row of the question counts.
        Dim cmdcheckattempt As New OleDb.OleDbCommand("SELECT count(*) FROM DragNDrop where QId = " & shqid & " and AnsSel <> 0 ", con)
        objfetchanssel = cmdcheckattempt.ExecuteReader
        objfetchanssel.Read()
        If objfetchanssel(0) <> 0 Then
            update_attemptedflag(shqid)
            objfetchanssel.Close()
        End If
    End Sub
    ''' <summary>
    ''' Grades drag-and-drop type 1: each row with a non-zero dispcoranssrno must have AnsSel equal
    ''' to it. As with type 2, no such rows means credit, and any non-zero AnsSel means attempted.
    ''' </summary>
    Private Sub checkansfor_dragdroptype1ques(ByVal shqid As Int16)
        Dim objfetchanssno As OleDb.OleDbDataReader
        Dim objfetchanssel As OleDb.OleDbDataReader
        Dim Truth As Boolean = True
        ' Rows with dispcoranssrno 0 are excluded, so only target slots are checked.
        Dim cmdfetchdt1 As New OleDb.OleDbCommand("SELECT dispcoranssrno,AnsSel FROM DragDropType1 where QId = " & shqid & " and dispcoranssrno<>0", con)
        objfetchanssno = cmdfetchdt1.ExecuteReader
        While objfetchanssno.Read()
            ' The first mismatch fails the whole question.
            If objfetchanssno("Dispcoranssrno") <> objfetchanssno("AnsSel") Then
                Truth = False
                Exit While
            End If
        End While
        objfetchanssno.Close()
        If Truth = True Then
            CatCorAns = CatCorAns + 1
            CorAnswers = CorAnswers + 1
            Dim cmdresinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=No where Qid=" & shqid, con)
            cmdresinc.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "d")
        Else
            Dim cmdresinc As New OleDb.OleDbCommand("update QuestIds set Incorrect=yes where Qid=" & shqid, con)
            cmdresinc.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "i")
        End If
        Dim cmdcheckattempt As New OleDb.OleDbCommand("SELECT count(*) FROM DragDropType1 where QId = " & shqid & " and AnsSel <> 0 ", con)
        objfetchanssel = cmdcheckattempt.ExecuteReader
        objfetchanssel.Read()
        If objfetchanssel(0) <> 0 Then
            update_attemptedflag(shqid)
            objfetchanssel.Close()
        End If
    End Sub
    ''' <summary>
    ''' Grades drag-and-drop type 3 by case-insensitive text comparison of Answer with AnsSel over
    ''' the rows whose Answer is not 'NA'. A NULL AnsSel is treated as "". No rows means credit.
    ''' </summary>
    Private Sub checkansfor_dragdroptype3ques(ByVal shqid As Int16)
        Dim objfetchans As OleDb.OleDbDataReader
        Dim Truth As Boolean = True
        Dim ansstr As String
        Dim anssel As String
        ' Rows whose Answer is 'NA' are left out, so only slots with an expected answer are
        ' checked.
        Dim cmdfetchdt3 As New OleDb.OleDbCommand("select Answer,AnsSel from DragNDrop1 where Qid=" & shqid & " and Answer<> 'NA'", con)
        objfetchans = cmdfetchdt3.ExecuteReader
        If objfetchans.HasRows Then
            While objfetchans.Read
                ansstr = objfetchans("Answer")
                ' A NULL AnsSel becomes "", so an empty slot fails against any non-empty Answer.
                anssel = IIf(IsDBNull(objfetchans("AnsSel")) = False, objfetchans("AnsSel"), "")
                ' The attempted flag is set only on rows reached before the loop exits; a mismatch
                ' on an earlier row stops the scan.
                If anssel <> "" Then
                    update_attemptedflag(shqid)
                End If
                ' UCase on both sides makes the check ignore case; for example, "Router" matches
                ' "ROUTER".
                If UCase(anssel) <> UCase(ansstr) Then
                    Truth = False
                    Exit While
                End If
            End While
        End If
        objfetchans.Close()
        If Truth = True Then
            CatCorAns = CatCorAns + 1
            CorAnswers = CorAnswers + 1
            Dim cmdresetincorrtbl As New OleDb.OleDbCommand("update QuestIds set Incorrect=No where Qid=" & shqid, con)
            cmdresetincorrtbl.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "d")
        Else
            Dim cmdresetincorrtbl As New OleDb.OleDbCommand("update QuestIds set Incorrect=yes where Qid=" & shqid, con)
            cmdresetincorrtbl.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "i")
        End If

    End Sub

    ''' <summary>
    ''' Grades a SIM1 question by comparing column 1 of its waptypeques row with column 2, the
    ''' stored user answer, where "UA" marks unanswered. If the row is missing, both strings stay ""
    ''' and the question earns credit.
    ''' </summary>
    Private Sub checkansfor_waptypeques(ByVal shqid As Int16)
        Dim objfetchstring As OleDb.OleDbDataReader
        Dim qtype As String = ""
        Dim str2 As String = ""
        ' When a saved result is open, the user answer is first rebuilt from the access-point
        ' tables so that column 2 is up to date before the comparison.
        If gblnResOpen = True Then
            save_useransto_waptable(shqid)
        End If

        ' Reads the question's waptypeques row by id.
        Dim cmdfetchstring As New OleDb.OleDbCommand("select * from waptypeques where qid=" & shqid, con)
        objfetchstring = cmdfetchstring.ExecuteReader
        If objfetchstring.HasRows Then
            objfetchstring.Read()
            qtype = objfetchstring(1)
            str2 = objfetchstring(2)
            ' Any stored answer other than "UA" marks the question attempted.
            If Not str2 = "UA" Then
                update_attemptedflag(shqid)
            End If
        End If
        objfetchstring.Close()

        ' This is an exact, case-sensitive string comparison.
        If qtype = str2 Then
            CatCorAns = CatCorAns + 1
            CorAnswers = CorAnswers + 1
            Dim cmdresetincorrect As New OleDb.OleDbCommand("update QuestIds set Incorrect=no where Qid=" & shqid, con)
            cmdresetincorrect.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "d")
        Else
            Dim cmdresetincorrtbl As New OleDb.OleDbCommand("update QuestIds set Incorrect=yes where Qid=" & shqid, con)
            cmdresetincorrtbl.ExecuteNonQuery()
            update_incorrectquestbl(shqid, "i")

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the user answer for a SIM1 question and writes it to waptypeques.userans. Column 3
    ''' picks the table and column 4 picks which fields are joined with '#'. For example, sub-type
    ''' swb gives "name#broadcast#mode#auth". An empty result is stored as "UA", except in the
    ''' MAC-filter branch, which stores nothing when no rows match.
    ''' </summary>
    Private Sub save_useransto_waptable(ByVal shqid As Int16)
        Dim objfetchstring As OleDb.OleDbDataReader
        Dim mainqtype As String = ""
        Dim subqtype As String = ""
        Dim usrans As String = ""
        Dim anssel As String = ""
        Dim qtyp As String
        Dim cmdfetchstring As New OleDb.OleDbCommand("select * from waptypeques where qid=" & shqid, con)
        objfetchstring = cmdfetchstring.ExecuteReader
        If objfetchstring.HasRows Then
            objfetchstring.Read()
            ' Column 3 selects the table and column 4 selects which fields make up the answer
            ' string.
            mainqtype = objfetchstring(3)
            subqtype = objfetchstring(4)
            qtyp = objfetchstring(1)
        End If
        objfetchstring.Close()
        ' Wireless settings are taken from the single user row (userstatus yes, AnsCor No) in
        ' accpoint_wireless.
        If mainqtype = "accwireless" Then
            If subqtype = "ssidname" Then
                ' Only the first matching row is read.
                Dim cmdfetchstring1 As New OleDb.OleDbCommand("select * from accpoint_wireless where qid=" & shqid & " and userstatus=yes  and AnsCor =No", con)
                objfetchstring = cmdfetchstring1.ExecuteReader
                If objfetchstring.HasRows Then
                    objfetchstring.Read()
                    usrans = objfetchstring(2)
                End If
                objfetchstring.Close()
                ' The value is trimmed before the emptiness test, so a blank entry is stored as
                ' "UA".
                usrans = Trim(usrans)
                ' "UA" is the value checkansfor_waptypeques treats as unanswered.
                If usrans = "" Then
                    usrans = "UA"
                End If
                Dim cmdsaveans As New OleDb.OleDbCommand("update waptypeques set userans=? where qid=" & shqid, con)
                cmdsaveans.Parameters.AddWithValue("@userans", usrans)
                cmdsaveans.ExecuteNonQuery()


            ElseIf subqtype = "ssidbr" Then
                Dim cmdfetchstring1 As New OleDb.OleDbCommand("select * from accpoint_wireless where qid=" & shqid & " and userstatus=yes  and AnsCor =No", con)
                objfetchstring = cmdfetchstring1.ExecuteReader
                If objfetchstring.HasRows Then
                    objfetchstring.Read()
                    ' Same row as the ssidname branch, but reads column 4.
                    usrans = objfetchstring(4)
                End If
                objfetchstring.Close()
                usrans = Trim(usrans)
                If usrans = "" Then
                    usrans = "UA"
                End If
                Dim cmdsaveans As New OleDb.OleDbCommand("update waptypeques set userans=? where qid=" & shqid, con)
                cmdsaveans.Parameters.AddWithValue("@userans", usrans)
                cmdsaveans.ExecuteNonQuery()


            ElseIf subqtype = "secmode" Then
                Dim secmode As String
                Dim auth As String
                Dim cmdfetchstring1 As New OleDb.OleDbCommand("select * from accpoint_wireless where qid=" & shqid & " and userstatus=yes  and AnsCor =No", con)
                objfetchstring = cmdfetchstring1.ExecuteReader
                If objfetchstring.HasRows Then
                    objfetchstring.Read()
                    ' The answer is columns 5 and 8, joined by '#'.
                    secmode = objfetchstring(5)
                    secmode = Trim(secmode)
                    auth = objfetchstring(8)
                    auth = Trim(auth)
                    ' Once a row exists the string contains at least "#", so the "UA" test below
                    ' cannot fire even when both fields are blank.
                    usrans = secmode & "#" & auth
                End If
                objfetchstring.Close()

                ' "UA" is stored only when no user row was found.
                If usrans = "" Then
                    usrans = "UA"
                End If
                Dim cmdsaveans As New OleDb.OleDbCommand("update waptypeques set userans=? where qid=" & shqid, con)
                cmdsaveans.Parameters.AddWithValue("@userans", usrans)
                cmdsaveans.ExecuteNonQuery()
            ElseIf subqtype = "swb" Then
                Dim ssidname As String
                Dim ssidbro As String
                Dim secmode As String
                Dim auth As String
                Dim cmdfetchstring1 As New OleDb.OleDbCommand("select * from accpoint_wireless where qid=" & shqid & " and userstatus=yes  and AnsCor =No", con)
                objfetchstring = cmdfetchstring1.ExecuteReader
                If objfetchstring.HasRows Then
                    objfetchstring.Read()
                    ssidname = objfetchstring(2)
                    ssidname = Trim(ssidname)
                    ssidbro = objfetchstring(4)
                    ssidbro = Trim(ssidbro)
                    secmode = objfetchstring(5)
                    secmode = Trim(secmode)
                    auth = objfetchstring(8)
                    auth = Trim(auth)
                    ' Four fields joined by '#'; as in the secmode branch, an existing row always
                    ' yields at least "###".
                    usrans = ssidname & "#" & ssidbro & "#" & secmode & "#" & auth
                End If
                objfetchstring.Close()
                usrans = Trim(usrans)
                ' "UA" is stored only when no user row was found.
                If usrans = "" Then
                    usrans = "UA"
                End If
                Dim cmdsaveans As New OleDb.OleDbCommand("update waptypeques set userans=? where qid=" & shqid, con)
                cmdsaveans.Parameters.AddWithValue("@userans", usrans)
                cmdsaveans.ExecuteNonQuery()
            End If
        ElseIf mainqtype = "accmacfilter" Then
            If subqtype = "macadd" Then
                ' MAC filter entries use every user row except the 'NA' placeholders.
                Dim cmdfetchstring1 As New OleDb.OleDbCommand("select * from accpoint_macfilter where qid=" & shqid & " and userstatus=yes  and AnsCor =No and clientmacaddr<>'NA'", con)
                Dim ansstr As String
                objfetchstring = cmdfetchstring1.ExecuteReader

                While objfetchstring.Read
                    ansstr = objfetchstring(1)
                    ansstr = Trim(ansstr)
                    ' Column 3 is read as a Boolean and written as yes or no.
                    If objfetchstring(3) Then
                        anssel = "yes"
                    Else
                        anssel = "no"

                    End If
                    ' Each entry adds "address#yes#" or "address#no#"; for example, two rows give
                    ' "A#yes#B#no#" before trimming.
                    usrans = usrans & ansstr & "#" & anssel & "#"
                End While
                objfetchstring.Close()
                ' No matching rows leaves usrans empty, and the stored answer is then left
                ' unchanged.
                If usrans <> "" Then
                    usrans = Trim(usrans)
                    ' Drops the trailing '#'; Trim does not remove it. For example, "A#yes#B#no#"
                    ' becomes "A#yes#B#no".
                    usrans = Strings.Left(usrans, Len(usrans) - 1)
                    Dim cmdsaveanstbl As New OleDb.OleDbCommand("update waptypeques set userans=? where qid=" & shqid, con)
                    cmdsaveanstbl.Parameters.AddWithValue("@userans", usrans)
                    cmdsaveanstbl.ExecuteNonQuery()
                End If


            End If
        End If
    End Sub
    ''' <summary>
    ''' Compares the reference MAC-filter rows (userstatus No) with the user rows (userstatus yes,
    ''' not 'NA'). Each row becomes "col1#col3#col4", and the two lists are compared position by
    ''' position, ignoring case. The result is True only when the counts match, there is at least
    ''' one row, and every pair is equal.
    ''' </summary>
    Private Function checkformacfilterlist(ByVal qqid As Integer) As Boolean
        Dim noofcorans As Integer
        Dim noofselans As Integer
        Dim anlist(0) As String
        Dim selanlist(0) As String

        ' The default is False, so two empty lists, where the loop below runs zero times, give
        ' False.
        checkformacfilterlist = False


        Dim objcorans As OleDb.OleDbDataReader
        ' Counts the reference rows.
        Dim cmdcorans As New OleDb.OleDbCommand("select count(*) from accpoint_macfilter where qid=" & qqid & " and userstatus=No", con)
        objcorans = cmdcorans.ExecuteReader
        If objcorans.HasRows Then
            objcorans.Read()
            noofcorans = objcorans(0)
        End If
        objcorans.Close()
        Dim objselans As OleDb.OleDbDataReader
        ' Counts the user rows, excluding the 'NA' placeholders.
        Dim cmdselans As New OleDb.OleDbCommand("select count(*) from accpoint_macfilter where qid=" & qqid & " and userstatus=yes and clientmacaddr <>'NA'", con)
        objselans = cmdselans.ExecuteReader
        If objselans.HasRows Then
            objselans.Read()
            noofselans = objselans(0)
        End If
        objselans.Close()

        ' Different counts fail at once, before any rows are read.
        If noofcorans = noofselans Then
            cmdcorans = New OleDb.OleDbCommand("select * from accpoint_macfilter where qid=" & qqid & " and userstatus=No", con)
            objcorans = cmdcorans.ExecuteReader
            While objcorans.Read
                ' The array grows after each write, so it always ends with one unused empty slot.
                anlist(UBound(anlist)) = objcorans(1) & "#" & objcorans(3) & "#" & objcorans(4)
                ReDim Preserve anlist(UBound(anlist) + 1)

            End While
            objcorans.Close()
            cmdselans = New OleDb.OleDbCommand("select * from accpoint_macfilter where qid=" & qqid & " and userstatus=yes and clientmacaddr <>'NA'", con)
            objselans = cmdselans.ExecuteReader
            While objselans.Read
                selanlist(UBound(selanlist)) = objselans(1) & "#" & objselans(3) & "#" & objselans(4)
                ReDim Preserve selanlist(UBound(selanlist) + 1)

            End While
            objselans.Close()
            Dim i As Integer
            ' Stops at UBound − 1 to skip that empty slot. The positional comparison assumes both
            ' queries return their rows in matching order.
            For i = 0 To UBound(anlist) - 1
                ' vbTextCompare ignores case.
                If StrComp(anlist(i), selanlist(i), vbTextCompare) = 0 Then
                    checkformacfilterlist = True
                Else
                    checkformacfilterlist = False
                    Exit For
                End If

            Next
        Else
            checkformacfilterlist = False
        End If
    End Function

    ''' <summary>
    ''' Has two jobs: while a saved result is open it reopens the questions in a new exam form;
    ''' otherwise it saves the current result.
    ''' </summary>
    Private Sub butsaveres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsaveres.Click
        ' The Exit Sub stops the review path from also saving.
        If gblnResOpen = True Then
            Dim frx As New frmexam
            frx.WindowState = Me.WindowState
            frx.Show()
            Me.Dispose(False)
            Exit Sub
        End If
        saveres_tofile()
    End Sub
    ''' <summary>
    ''' Saves the session: one answer file under the results folder and one summary row. The file
    ''' name is the user name, a month-day stamp and a 12-hour clock time. If a summary row with the
    ''' same FileName exists, nothing is written.
    ''' </summary>
    Private Sub saveres_tofile()

        ' "hh" is the 12-hour clock, so the same clock time in the morning and the evening
        ' produces the same name. The duplicate check below catches this.
        Dim strday As String = Date.Now.ToString("MMdd")
        Dim strtime As String = Date.Now.ToString("hhmmss")

        If gblnmuser Then
            strfilename = gstrmuser & "_" & strday & "_" & strtime
        Else
            strfilename = gstrsuser & "_" & strday & "_" & strtime
        End If
        ' The table depends on user mode; the FileName value is passed as a parameter.
        Dim cmdcheckfilename As New OleDb.OleDbCommand("SELECT count(*) FROM " & If(gblnmuser, "Muser_ResultsBrief", "ResultsBrief") & " where FileName = ? ", con)
        cmdcheckfilename.Parameters.AddWithValue("@FileName", strfilename)
        Dim objcheckfilename As OleDb.OleDbDataReader
        objcheckfilename = cmdcheckfilename.ExecuteReader
        objcheckfilename.Read()
        ' A duplicate name stops the save before any file or row is written.
        If objcheckfilename(0) <> 0 Then
            MsgBox("Result already saved", MsgBoxStyle.OkOnly, "Result")
            objcheckfilename.Close()
            Exit Sub
        End If
        ' The file has no extension; its name is what the summary row stores.
        Dim filename As String = App_path() & "\results\" & strfilename
        ' StreamWriter replaces any existing file with this name.
        objwriter = New StreamWriter(filename)
        Dim objfetchquesid As OleDb.OleDbDataReader
        ' Questions are written in QuestIds Index order, not the category order used for grading.
        Dim cmdfetchquesid As New OleDb.OleDbCommand("SELECT [QuestIds].[QId],[Questions].[QType] FROM QuestIds INNER JOIN Questions ON [QuestIds].[QId]=[Questions].[QId] ORDER BY [QuestIds].[Index]", con)
        Dim qtyp As String
        objfetchquesid = cmdfetchquesid.ExecuteReader
        While objfetchquesid.Read()
            qtyp = objfetchquesid(1)
            objwriter.WriteLine("qid : " & objfetchquesid(0))
            objwriter.WriteLine("qtype : " & objfetchquesid(1))
            ' Every block starts with the qid and qtype lines and then a unotes line, before the
            ' type-specific lines.
            fetch_usernotes(objfetchquesid(0))


            ' SIM2 has no case here, so its block carries only the header lines.
            Select Case qtyp
                Case "S", "M"
                    fetchansidanssel(objfetchquesid(0))
                Case "TL"
                    fetchansfortestlet_typeques(objfetchquesid(0))
                Case "SIM"
                    fetchansforsimulator_typeques(objfetchquesid(0))
                Case "SML"
                    fetchansforsimlet_typeques(objfetchquesid(0))
                Case "DT2"
                    fetchansfordragtype2ques(objfetchquesid(0))
                Case "DT1"
                    fetchansfordragtype1ques(objfetchquesid(0))
                Case "DT3"
                    fetchansfordragtype3ques(objfetchquesid(0))
                Case "SIM1"
                    fetchansforWAPtypeques(objfetchquesid(0))

            End Select
        End While
        objwriter.Close()
        objfetchquesid.Close()
        ' The summary row is inserted only after the answer file is fully written and closed.
        saveresto_resbrieftable()

    End Sub
    ''' <summary>
    ''' Seeds the generator from the time of day and joins two characters from zerotonine.
    ''' </summary>
    Private Function createrandnum() As String
        Dim rno As Integer
        Dim timenow As Date = TimeOfDay
        Dim finalrandno As String = ""
        Randomize(timenow.ToOADate)
        For rno = 0 To 1
            finalrandno = finalrandno & zerotonine()
        Next
        createrandnum = finalrandno


    End Function
    Private Function zerotonine() As String
        zerotonine = Chr(CInt(48 + Rnd() * 862150000.0F Mod 10))
    End Function
    ''' <summary>
    ''' Writes the question's note line. A missing row, a NULL or an empty note all produce "unotes
    ''' : NA".
    ''' </summary>
    Private Sub fetch_usernotes(ByVal shqid As Int16)
        Dim cmdgetusernotes As New OleDb.OleDbCommand("select notesfor_ques from User_Notes where Qid=" & shqid, con)
        Dim strusernotes As String = ""
        Dim objgetusernotes As OleDb.OleDbDataReader
        objgetusernotes = cmdgetusernotes.ExecuteReader
        If objgetusernotes.HasRows Then
            objgetusernotes.Read()
            strusernotes = IIf(IsDBNull(objgetusernotes(0)) = False, objgetusernotes(0), "")
        End If
        objgetusernotes.Close()
        ' Empty and missing notes share the "NA" marker.
        If strusernotes = "" Then
            objwriter.WriteLine("unotes : NA")
        Else
            objwriter.WriteLine("unotes : " & strusernotes)
        End If


    End Sub

    ''' <summary>
    ''' Inserts the summary row with Index = MAX(Index) + 1; for example, 7 becomes 8, and an empty
    ''' table gives 1. The multi-user table adds an Email_id column, so its INSERT has 14
    ''' placeholders against 13 for the single-user table.
    ''' </summary>
    Private Sub saveresto_resbrieftable()
        Dim cmdfetchIndex As OleDb.OleDbCommand
        If gblnmuser Then
            cmdfetchIndex = New OleDb.OleDbCommand("select max([Index]) FROM Muser_ResultsBrief ", con)

        Else
            cmdfetchIndex = New OleDb.OleDbCommand("select max([Index]) FROM ResultsBrief ", con)

        End If
        Dim objfetchIndex As OleDb.OleDbDataReader
        ' Int16 caps the Index range of this table.
        Dim intfetchIndex As Int16
        objfetchIndex = cmdfetchIndex.ExecuteReader
        objfetchIndex.Read()
        ' An aggregate query always returns one row; on an empty table MAX is NULL, which becomes
        ' 0.
        If objfetchIndex.HasRows Then
            intfetchIndex = IIf(IsDBNull(objfetchIndex(0)) = False, objfetchIndex(0), 0)
        End If
        ' The increment is applied whether or not a value was read.
        intfetchIndex = intfetchIndex + 1
        objfetchIndex.Close()
        Dim fromdate As String
        Dim ftime As String
        fromdate = gstrExamDate
        ftime = gstrExamTime
        Dim cmdsaveres As OleDb.OleDbCommand
        Dim candname As String
        If gblnmuser Then
            cmdsaveres = New OleDb.OleDbCommand("INSERT INTO Muser_ResultsBrief ([Index],CandidateName,UserName,ExamName,ExDate,ExTime,Score,PassScore,MaxScore,Percentage,Result,FileName,ExamNum,Email_id) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?)", con)
            candname = gstrmuser
        Else
            cmdsaveres = New OleDb.OleDbCommand("INSERT INTO ResultsBrief ([Index],CandidateName,UserName,ExamName,ExDate,ExTime,Score,PassScore,MaxScore,Percentage,Result,FileName,ExamNum) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?)", con)
            candname = gstrsuser
        End If
        ' OleDb binds ? placeholders by position, so these calls must stay in the same order as
        ' the column list.
        cmdsaveres.Parameters.AddWithValue("@Index", intfetchIndex)
        cmdsaveres.Parameters.AddWithValue("@CandidateName", If(candname, ""))
        cmdsaveres.Parameters.AddWithValue("@UserName", If(candname, ""))
        cmdsaveres.Parameters.AddWithValue("@ExamName", If(gstrExamName, ""))
        cmdsaveres.Parameters.AddWithValue("@ExDate", If(fromdate, ""))
        ' The time is stored with a leading space.
        cmdsaveres.Parameters.AddWithValue("@ExTime", " " & ftime)
        cmdsaveres.Parameters.AddWithValue("@Score", mintScoreObt)
        cmdsaveres.Parameters.AddWithValue("@PassScore", mintPassScore)
        cmdsaveres.Parameters.AddWithValue("@MaxScore", mintMaxScore)
        cmdsaveres.Parameters.AddWithValue("@Percentage", mintPerObt)
        cmdsaveres.Parameters.AddWithValue("@Result", If(mstres, ""))
        cmdsaveres.Parameters.AddWithValue("@FileName", If(strfilename, ""))
        cmdsaveres.Parameters.AddWithValue("@ExamNum", If(gstrexamcode, ""))
        ' Only the multi-user INSERT has a 14th placeholder, so Email_id is bound only in that
        ' mode.
        If gblnmuser Then
            cmdsaveres.Parameters.AddWithValue("@Email_id", If(gstremailid, ""))
        End If
        cmdsaveres.ExecuteNonQuery()
        MsgBox("Result Saved", MsgBoxStyle.OkOnly, "Results")
    End Sub
    ''' <summary>
    ''' For single and multiple questions, writes one "ansid" line per offered answer in display
    ''' order, then one "selansid" line per selected answer.
    ''' </summary>
    Private Sub fetchansidanssel(ByVal shqid As Int16)
        Dim objansid As OleDb.OleDbDataReader
        ' ORDER BY Index keeps the ansid lines in the order the answers were shown.
        Dim cmdfetchansid As New OleDb.OleDbCommand("SELECT AnsId FROM AnsIds where QId = " & shqid & " ORDER BY Index ", con)
        objansid = cmdfetchansid.ExecuteReader
        While objansid.Read()
            Dim shansid As Short
            shansid = objansid(0)
            objwriter.WriteLine("ansid : " & shansid)


        End While
        objansid.Close()
        Dim objanssel As OleDb.OleDbDataReader
        ' Selections are written in whatever order the query returns them.
        Dim cmdfetchanssel As New OleDb.OleDbCommand("SELECT Answer FROM AnsSelected where QId = " & shqid, con)
        objanssel = cmdfetchanssel.ExecuteReader
        While objanssel.Read
            Dim shanssel As Short
            shanssel = objanssel(0)
            objwriter.WriteLine("selansid : " & objanssel(0))


        End While
        objanssel.Close()
    End Sub
    ''' <summary>
    ''' Writes one line per testlet answer row, giving its answer id, sub-question id and selection
    ''' joined by '#'.
    ''' </summary>
    Private Sub fetchansfortestlet_typeques(ByVal shqid As Int16)
        Dim objfetchtestlet As OleDb.OleDbDataReader
        Dim cmdfetchtestlet As New OleDb.OleDbCommand("select AnsId,SubQid,AnsSel from Testlet_ScAns where Qid=" & shqid, con)
        objfetchtestlet = cmdfetchtestlet.ExecuteReader
        Dim sno As Integer
        Dim ssno As Integer
        Dim stanssel As Integer
        While objfetchtestlet.Read
            sno = objfetchtestlet(0)
            ssno = objfetchtestlet(1)
            stanssel = objfetchtestlet(2)
            ' Each label is followed by ' : ' and its value, with '#' between the three parts.
            objwriter.WriteLine("testansid : " & sno & "#" & "testsubqid : " & ssno & "#" & "testanssel : " & stanssel)
        End While
        objfetchtestlet.Close()
    End Sub
    ''' <summary>
    ''' Writes the Index of each simulator command the user typed, one "simucmdind" line each, in
    ''' index order.
    ''' </summary>
    Private Sub fetchansforsimulator_typeques(ByVal shqid As Int16)
        Dim objcmdtyped As OleDb.OleDbDataReader
        ' Unlike grading, this also includes typed rows whose Command is 'NA'.
        Dim cmdcmdtyped As New OleDb.OleDbCommand("SELECT [Index] FROM Simulator_commands where QId = " & shqid & " and CmdTyped = yes ORDER BY Index ", con)
        objcmdtyped = cmdcmdtyped.ExecuteReader
        While objcmdtyped.Read()
            Dim scmdind As Integer
            scmdind = objcmdtyped(0)
            objwriter.WriteLine("simucmdind : " & scmdind)


        End While
        objcmdtyped.Close()
    End Sub
    ''' <summary>
    ''' Writes simlet answer rows in the same three-part format as testlets, using simlet labels.
    ''' </summary>
    Private Sub fetchansforsimlet_typeques(ByVal shqid As Int16)
        Dim objfetchsimlet As OleDb.OleDbDataReader
        Dim cmdfetchsimlet As New OleDb.OleDbCommand("select AnsId,SubQid,AnsSel from Simlet_Ans where Qid=" & shqid, con)
        objfetchsimlet = cmdfetchsimlet.ExecuteReader
        Dim sno As Integer
        Dim ssno As Integer
        Dim stanssel As Integer
        While objfetchsimlet.Read
            sno = objfetchsimlet(0)
            ssno = objfetchsimlet(1)
            stanssel = objfetchsimlet(2)
            objwriter.WriteLine("simletansid : " & sno & "#" & "simletsubqid : " & ssno & "#" & "simletanssel : " & stanssel)
        End While
        objfetchsimlet.Close()
    End Sub
    ''' <summary>
    ''' Writes drag-and-drop type 2 state for the visible answer controls: serial number, selection
    ''' and AnsRand value, ordered by serial number.
    ''' </summary>
    Private Sub fetchansfordragtype2ques(ByVal shqid As Int16)
        Dim objfetchddtype2analst As OleDb.OleDbDataReader
        ' Only rows with AnsCtlvisible set are written.
        Dim cmdfetchsingleans As New OleDb.OleDbCommand("select AnsSrno,AnsSel,AnsRand from DragNDrop where Qid=" & shqid & " and AnsCtlvisible=yes order by AnsSrno", con)
        objfetchddtype2analst = cmdfetchsingleans.ExecuteReader
        Dim intast As Integer
        Dim intas As Integer
        Dim intrd As Integer
        While objfetchddtype2analst.Read
            intast = objfetchddtype2analst(0)
            intas = objfetchddtype2analst(1)
            intrd = objfetchddtype2analst(2)
            objwriter.WriteLine("dtanssno : " & intast & "#" & "dtanssel : " & intas & "#" & "dtansrand : " & intrd)
        End While
        objfetchddtype2analst.Close()
    End Sub
    ''' <summary>
    ''' Writes each type 3 slot's AnsInd and selection, ordered by AnsInd. A NULL selection is
    ''' written as an empty value.
    ''' </summary>
    Private Sub fetchansfordragtype3ques(ByVal shqid As Int16)
        Dim objfetchdraganstype3 As OleDb.OleDbDataReader
        Dim Ansint As Integer
        Dim Anssel As String
        Dim cmdfetchdragninstype3 As New OleDb.OleDbCommand("select AnsInd,Answer,AnsSel from DragNDrop1 where Qid=" & shqid & " and Answer<>'NA' order by AnsInd", con)
        objfetchdraganstype3 = cmdfetchdragninstype3.ExecuteReader
        While objfetchdraganstype3.Read
            Ansint = objfetchdraganstype3(0)
            ' A NULL AnsSel is written as an empty value after the label.
            Anssel = IIf(IsDBNull(objfetchdraganstype3(2)), "", objfetchdraganstype3(2))
            objwriter.WriteLine("dt3ansind : " & Ansint & "#" & "dt3anssel : " & Anssel)
        End While
        objfetchdraganstype3.Close()
    End Sub
    ''' <summary>
    ''' Writes the user's wireless row (userstatus yes) as nine '#'-joined columns. When column 6
    ''' reads "Enable", a second line with the MAC-filter details is added. Only the first user row
    ''' is written, and no line at all when none exists.
    ''' </summary>
    Private Sub fetchansforWAPtypeques(ByVal shqid As Int16)
        Dim objfetchstring As OleDb.OleDbDataReader
        Dim macstr As String = ""
        ' Selects the user's rows for this question.
        Dim cmdfetchstring As New OleDb.OleDbCommand("select * from accpoint_wireless where qid=" & shqid & " and userstatus=yes", con)
        objfetchstring = cmdfetchstring.ExecuteReader
        If objfetchstring.HasRows Then
            objfetchstring.Read()
            ' A NULL in column 6 would fail this String assignment.
            Dim en As String = objfetchstring(6)
            If en = "Enable" Then
                macstr = functo_retmacfilterdet(shqid)

                ' vbCrLf puts the MAC details on their own line inside the same WriteLine call.
                objwriter.WriteLine("sim1field1 :" & objfetchstring(0) & "#" & objfetchstring(1) & "#" & objfetchstring(2) & "#" & objfetchstring(3) & "#" & objfetchstring(4) & "#" & objfetchstring(5) & "#" & objfetchstring(6) & "#" & objfetchstring(7) & "#" & objfetchstring(8) & vbCrLf & "sim1macdet " & "#" & macstr)
            Else
                objwriter.WriteLine("sim1field1 :" & objfetchstring(0) & "#" & objfetchstring(1) & "#" & objfetchstring(2) & "#" & objfetchstring(3) & "#" & objfetchstring(4) & "#" & objfetchstring(5) & "#" & objfetchstring(6) & "#" & objfetchstring(7) & "#" & objfetchstring(8))
            End If
        End If
        objfetchstring.Close()
    End Sub
    ''' <summary>
    ''' Returns every user MAC-filter row as "col1-col3-col4#", concatenated with a '#' after each
    ''' entry, including the last; no rows returns "".
    ''' </summary>
    Private Function functo_retmacfilterdet(ByVal shqid As Int16) As String
        Dim objfetchmacrec As OleDb.OleDbDataReader
        Dim strmcdet As String = ""
        Dim cmdfetchmac As New OleDb.OleDbCommand("select * from accpoint_macfilter where qid=" & shqid & " and userstatus=yes", con)
        objfetchmacrec = cmdfetchmac.ExecuteReader
        If objfetchmacrec.HasRows Then
            While objfetchmacrec.Read


                ' Fields within an entry are joined with '-' so they stay apart from the '#' entry
                ' separator.
                strmcdet = strmcdet & objfetchmacrec(1) & "-" & objfetchmacrec(3) & "-" & objfetchmacrec(4) & "#"

            End While
        End If
        objfetchmacrec.Close()
        functo_retmacfilterdet = strmcdet
    End Function
    ''' <summary>
    ''' Writes drag-and-drop type 1 state for the visible controls: serial number, selection and
    ''' AnsRnd, ordered by serial number.
    ''' </summary>
    Private Sub fetchansfordragtype1ques(ByVal shqid As Int16)
        Dim objfetchddtype1analst As OleDb.OleDbDataReader
        Dim cmdfetchddtype1 As New OleDb.OleDbCommand("select AnsSrNo,AnsSel,AnsRnd from DragDropType1 where QID=" & shqid & " and AnsCtlVisible=Yes order by AnsSrNo", con)
        objfetchddtype1analst = cmdfetchddtype1.ExecuteReader
        Dim intast As Integer
        Dim intas As Integer
        Dim intrd As Integer
        While objfetchddtype1analst.Read
            intast = objfetchddtype1analst(0)
            intas = objfetchddtype1analst(1)
            intrd = objfetchddtype1analst(2)
            objwriter.WriteLine("dt1ansSno : " & intast & "#" & "dt1anssel : " & intas & "#" & "dt1ansrand : " & intrd)
        End While
        objfetchddtype1analst.Close()
    End Sub
    ''' <summary>
    ''' Prints the form's client area. It first tries to select A4 landscape from the form printer's
    ''' paper sizes, then shows a print dialog, takes that dialog's printer settings, applies
    ''' 100-unit margins and prints only if the user confirms.
    ''' </summary>
    Private Sub butprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butprint.Click
        Dim printdlg As New PrintDialog

        With PrintForm1

            ' Sends output straight to the printer instead of a preview.
            .PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter

            'Here the user selects the printer and the page size (A4, A5, Letter etc.)

            For i As Integer = 0 To .PrinterSettings.PaperSizes.Count - 1

                ' The first paper size of kind A4 is chosen; if none is listed, the current paper
                ' size is kept.
                If .PrinterSettings.PaperSizes(i).Kind = System.Drawing.Printing.PaperKind.A4 Then

                    Dim pr As System.Drawing.Printing.PaperSize = .PrinterSettings.PaperSizes(i)
                    .PrinterSettings.DefaultPageSettings.PaperSize = pr

                    .PrinterSettings.DefaultPageSettings.Landscape = True


                    Exit For

                End If
            Next

            ' Margins is measured in hundredths of an inch, so 100 is one inch on each side.
            Dim prtmargin As New System.Drawing.Printing.Margins
            prtmargin.Left = 100
            prtmargin.Right = 100
            prtmargin.Top = 100
            prtmargin.Bottom = 100

            ' The dialog's settings replace the component's settings whatever the user clicked.
            Dim dlgresult As Windows.Forms.DialogResult = printdlg.ShowDialog

            ' Assigned before the OK check, so a cancel still leaves the dialog's settings in
            ' place.
            .PrinterSettings = printdlg.PrinterSettings
            If dlgresult = Windows.Forms.DialogResult.OK Then

                ' Margins are set after the assignment above so that they apply to the settings
                ' actually used.
                .PrinterSettings.DefaultPageSettings.Margins = prtmargin

                ' ClientAreaOnly leaves out the window frame and title bar.
                .Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.ClientAreaOnly)

            End If

        End With
    End Sub


    ''' <summary>
    ''' Closing the window yourself navigates the same way as the close button. Other close reasons
    ''' skip that navigation.
    ''' </summary>
    Private Sub frmgrade_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The original Cancel value is kept and restored at the end, so this handler never changes
        ' whether the close goes ahead.
        Dim cnl As Boolean = e.Cancel
        ' Only a close started by the user, such as the window's close box, triggers navigation.
        If e.CloseReason = CloseReason.UserClosing Then
            gblnExamMode = False
            If gblnResOpen = True Then
                gblnResOpen = False
                frmsavedres.Show()
            Else
                Dim modefrm As New frmmode
                modefrm.Show()
            End If
            Dispose(False)

        End If
        ' Restores the Cancel value captured on entry.
        e.Cancel = cnl
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Do you want to exit?", MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then Application.Exit()
    End Sub

    Private Sub mnuprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        butprint_Click(butprint, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Saves the user count before the application exits.
    ''' </summary>
    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        procto_saveusercount()
        Application.Exit()
    End Sub

    Private Sub mnuprint_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuprint.Click
        butprint_Click(butprint, New System.EventArgs)
    End Sub


    ''' <summary>
    ''' Opens the exam form to review questions flagged incorrect during grading, if there are any.
    ''' </summary>
    Private Sub butrevincorques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butrevincorques.Click
        Dim noofques As New Integer
        Dim objgetnoofques As OleDb.OleDbDataReader
        ' Counts the questions still flagged Incorrect in QuestIds after grading.
        Dim cmdgetnoofques As New OleDb.OleDbCommand("select count(*) from QuestIds where Incorrect=Yes", con)
        objgetnoofques = cmdgetnoofques.ExecuteReader

        If objgetnoofques.HasRows Then
            objgetnoofques.Read()
            noofques = objgetnoofques(0)
            objgetnoofques.Close()
        End If
        ' With nothing to review, the flag stays False and no form opens.
        If noofques = 0 Then
            gblnrevbutclk = False
            MsgBox("Incorrectly answered questions are not available")
            Exit Sub
        End If
        ' The flag is set before the exam form is created.
        gblnrevbutclk = True
        Dim quesfrm As New frmexam
        quesfrm.WindowState = Me.WindowState
        quesfrm.Show()
        Me.Dispose(False)
    End Sub
    ''' <summary>
    ''' Sets QuestIds.Attempted for one question. Repeat calls for the same question leave the same
    ''' result.
    ''' </summary>
    Private Sub update_attemptedflag(ByVal shqid As Int16)
        Dim cmdupqid As New OleDb.OleDbCommand("update QuestIds set Attempted = Yes where Qid=" & shqid, con)
        cmdupqid.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Keeps the incorrect-questions table in step with grading. The table is chosen by exam mode.
    ''' "i" inserts the qid only if it is not there yet, so no duplicates build up; "d" deletes it;
    ''' any other state string does nothing.
    ''' </summary>
    Private Sub update_incorrectquestbl(ByVal shqid As Int16, ByVal strstate As String)
        Dim objcheckquesid As OleDb.OleDbDataReader
        Dim strincorrecttbl As String = ""
        ' Exam sessions and practice sessions keep separate incorrect lists.
        If gblnExamMode Then
            strincorrecttbl = "incorrectquesexam"
        Else
            strincorrecttbl = "incorrectques"
        End If
        ' A question marked incorrect again does not add a second row.
        If strstate = "i" Then
            Dim cmdcheckquesid As New OleDb.OleDbCommand("select count(*) from " & strincorrecttbl & " where qid=" & shqid, con)
            objcheckquesid = cmdcheckquesid.ExecuteReader
            objcheckquesid.Read()
            ' The insert runs only when the count is zero.
            If objcheckquesid(0) = 0 Then
                Dim cmdsetincorrectqtbl As New OleDb.OleDbCommand("insert into " & strincorrecttbl & "(Qid) values(" & shqid & ")", con)
                cmdsetincorrectqtbl.ExecuteNonQuery()
            End If
            objcheckquesid.Close()
        ElseIf strstate = "d" Then
            ' A correct answer removes the question from the list, whichever session added it.
            Dim cmdresetincorrectqtbl As New OleDb.OleDbCommand("delete * from " & strincorrecttbl & " where Qid=" & shqid, con)
            cmdresetincorrectqtbl.ExecuteNonQuery()
        End If
    End Sub

    Private Sub mnuabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabout.Click
        Dim frmab As New frmabout

        frmab.ShowDialog()
    End Sub


    ''' <summary>
    ''' Opens the table of contents of the help file in the application directory.
    ''' </summary>
    Private Sub mnucont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucont.Click
        Dim path As String
        path = My.Application.Info.DirectoryPath & "\Examsim.chm"
        Help.ShowHelp(ParentForm, path, HelpNavigator.TableOfContents)

    End Sub

    ''' <summary>
    ''' Opens the license-agreement topic of the same help file.
    ''' </summary>
    Private Sub mnudiscl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudiscl.Click
        Dim path As String
        path = My.Application.Info.DirectoryPath & "\Examsim.chm"
        Help.ShowHelp(ParentForm, path, HelpNavigator.Topic, "software_license_agreement.htm")

    End Sub

    Private Sub mnureg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnureg.Click
        Dim miReg As New frmhelpregister
        miReg.ShowDialog()

    End Sub
End Class
