Option Explicit On
Imports System.Data
Imports System.Data.OleDb

Module modcon
    '----------------------------------------------------------------------------------------
    '                        Code from frmCoverpage.vb
    '----------------------------------------------------------------------------------------
    Public con As OleDbConnection
    Public gstrsuser As String
    Public gstrmuser As String
    ''' <summary>
    ''' Short range, -32768 to 32767.
    ''' </summary>
    Public gintqid As Short
    Public gblnResOpen As Boolean               'To check the result saved from the database or from the file

    '----------------------------------------------------------------------------------------
    '                       Code from frmAdvOptions.vb
    '----------------------------------------------------------------------------------------
    Public gblnmuser As Boolean                 'To Set the enable or disable the multiuser
    Public gblncruser As Boolean                'To Set the enable or disable the create user account
    Public gblnedituser As Boolean              'To Set the enable or disable the edit user account
    Public gblndislmode As Boolean              'To Set the enable or disable display login screen
    Public gblnenafexam As Boolean              'To Set the Enabale or diable the final exam options
    Public gblndisares As Boolean               'To Set the enable or disable the screen that request to cold start in case of a problem with a Resource Conflict exam
    Public gblndisreview As Boolean             'To Set the enable or disable the review screen after the end of the simulation,
    Public gblnemailrep As Boolean              'To Set the enable or disable the automatically report of the user score after the end of the simulation,
    Public gblndisexconf As Boolean             'To Set the enable or disable the re-display of the exam configuration screen when the candidate wants to start the same examination again
    '----------------------------------------------------------------------------------------
    '                         Code from Form Advopt
    '----------------------------------------------------------------------------------------
    Public gstrExamName As String               'To store the name of the exam for which the details are selected
    Public gstrexamcode As String               'To Store the code of the exam
    Public gintExTotQues As Short               'To Store the total no of questions in that particular exam
    Public gstrExamDate As String               'To Store the Exam Date
    Public gstrExamTime As String               'To Store the Exam Time
    Public gblnFullExam As Boolean              'To select simulation option(full exam or Category type)
    Public gblnExamMode As Boolean              'To select the exam mode type(practice or Exam)
    '-------------------------------------------------------------------------
    '      Form Grade Code.
    '----------------------------------------------------------------------------------------
    Public gintDerMaxScore As Short             'To Store the  Score of the user
    Public gintScoreObt As Short                'To Store the  Score of the user
    Public gintExamTime As Short                'To Store the Exam Time alloted for the exam
    '----------------------------------------------------------------------------------------
    '                         Code from Form Advopt
    '----------------------------------------------------------------------------------------
    Public lblmcsaques As Label                 'This label will identify the mcsa question
    Public lblmcsaans() As Label                'This array of label represents the answers for the mcsa question
    Public lbltestletques As Label              'This label will identify the testlet question
    Public lbltestletquesdes As Label           'This label will display the testlet detail question
    Public lbltestsimsubques As Label           'This label will display the sub questions
    Public rdomcsa() As RadioButton             'This array represents the radio buttons for mcsa question
    Public chkmcma() As CheckBox                'This array represents the Check boxes for mcma  question
    '============================================================================
    '                        Code regarding  testlet question
    '============================================================================
    Public rdotestsim() As RadioButton          'This array represents the radio buttons for testlet  subquestions
    Public chktestsim() As CheckBox             'This array represents the Check boxes for testlet subquestions
    Public buttestsimques() As Button           'This array represents the Button that represents the sub questions
    '-------------------------------------------------------------------------
    '                 Started Code For Email
    '----------------------------------------------------------------------------------------
    Public gstremailid As String                'Email Address of the customer
    Public gstrcname As String                  'Name of the customer
    Public gintcid As Integer                   'Customer Id
    '-------------------------------------------------------------------------
    '                     Code From frmReview
    '----------------------------------------------------------------------------------------
    Public gblnrevbookmarkques As Boolean       'To Set the operation to be carried out to display the bookmark question
    Public gblnrevunans As Boolean              'To Set the  operation to be carried out to display the un-answered question
    Public gblnrevincorrectques As Boolean      'To Set the  operation to be carried out to display the incorrect question
    Public stredcr As String                    'Store the User Edcr Id
    Public savedfile As String                  'Store the User selected file for resuming the exam
    Public gblnrevbutclk As Boolean             'To detech the particular radio button clicked out of 3 radio button
    Public lblexplnrev As Label                 'This label will display the text of the explaination for question
    Public lbldragtype2qus() As Label           'This array of label will be used to capture the question in drag type 2 question
    Public lbldragtype2ans() As Label           'This array of label will be used to capture the answer in drag type 2 question
    Public lbldragtype2qusrev() As Label        'This array of label will be used to capture the answer in drag type 2 question
    Public lbldragtype2ansrev() As Label        'This array of label will be used to capture the answer in drag type 2 question
    Public lblcoransrev As Label                'This array of label will be used to diplay the correct answer for the un-answered question
    Public gblncandres As Boolean               'Store the blncandres value for the questions to be getting displayed for the candidate res.
    Public gblncandres1 As Boolean              'Store the blncandres value for the questions when clicked on display marked answer(if yes)

    '-------------------------------------------------------------------------
    '                     Code From frmOptions
    Public gintfontsize As Integer              'To set the question font size
    Public gstrfontcolor As String              'To set the question font color
    Public gstrscreenmode As String             'To set the screen mode.
    ''' <summary>
    ''' Sent as productidvalue by procto_saveusercount. It is empty until assigned.
    ''' </summary>
    Public StrPid As String = ""
    Public mywindowstate As String = ""
    Public Function App_path()
        ' The database folder sits under the all-users application data folder, not under the
        ' install directory.
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\MiveMexs.com\ITESetup\N10-009(Networkplus)\Networkplus"
    End Function
    Public Function App_path_profile()
        ' Install directory of the running program.
        Return My.Application.Info.DirectoryPath
    End Function
    '-------------------------------------------------------------------------
    '                        Code from frmStCoverpage
    '----------------------------------------------------------------------------------------

    'function/proc/sub to open the database 
    Public Sub procto_accdatabase()
        Try
            ' One shared connection is used by every routine in this module. It opens the database
            ' under App_path.
            con = New OleDbConnection("provider=microsoft.jet.oledb.4.0;Data Source=" & App_path() & "\networkplus-Quatetro.mdb;Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
            con.Open()
            procto_disploginscreen()
        Catch ex As Exception
            ' On failure a message is shown and con is left closed. The fetch routines reopen it
            ' when State is 0 (Closed).
            MsgBox(ex.Message(), , "Database missing error")
            Exit Sub
        End Try
    End Sub
    '-------------------------------------------------------------------------
    '                        Code from frmSetup
    '----------------------------------------------------------------------------------------

    'Procedure to Display login screen based on the advance options
    'Display the login screen applicable for single user or Multiuser 1st time startup
    Private Sub procto_disploginscreen()
        Dim strsql As String
        Dim cmdsql As OleDbCommand
        Dim rs As OleDbDataReader
        strsql = "select * from advanceopt_det"
        cmdsql = New OleDbCommand(strsql, con)
        rs = cmdsql.ExecuteReader
        If rs.HasRows Then
            rs.Read()
            ' The columns are read by position, so this depends on the column order of
            ' advanceopt_det: column 0 is skipped, and 6, 7, 8 and 9 feed gblndisexconf,
            ' gblndisares, gblnemailrep and gblndisreview. Only the first row is used. If the
            ' table has no rows, the globals keep their current values.
            gblnmuser = rs(1)
            gblncruser = rs(2)
            gblnedituser = rs(3)
            gblndislmode = rs(4)
            gblnenafexam = rs(5)
            gblndisexconf = rs(6)
            gblndisares = rs(7)
            gblnemailrep = rs(8)
            gblndisreview = rs(9)
        End If
        rs.Close()
    End Sub

    'Here we have to copy all the values from advoptionsetup.xml into the advanteopt_det table
    Private Sub fetchadvoptfrom_xmlfile()
    End Sub

    'Procedure to insert the values from advoptionsetup.xml into the advanteopt_det table
    Private Sub insertupdate_advopttable(ByVal strres As String)
        Dim arstr() As String
        Dim blnmuser As Boolean
        Dim blncruser As Boolean
        Dim blnedituser As Boolean
        Dim blndislmoduse As Boolean
        Dim blnenablpw As Boolean
        Dim blnenafexam As Boolean
        Dim blndisexconfswitch As Boolean
        Dim blndisrevmode As Boolean
        Dim strexamnum As String = ""
        Dim blndisexamrevstart As Boolean

        ' strres holds fields separated by "#": [0] exam number, [1] multiuser ("yes" turns it
        ' on), [2] to [9] "enabled" or any other value. When strres has no "#", every flag stays
        ' False and the exam number stays "". The table is still cleared and one row is still
        ' written.
        arstr = Split(strres, "#")
        If UBound(arstr) > 0 Then
            strexamnum = arstr(0)
            If arstr(1) = "yes" Then
                blnmuser = True
            Else
                blnmuser = False
            End If
            ' For create user and edit user, "enabled" is stored as False and any other value as
            ' True. The other fields map "enabled" to True.
            If arstr(2) = "enabled" Then
                blncruser = False
            Else
                blncruser = True
            End If
            If arstr(3) = "enabled" Then
                blnedituser = False
            Else
                blnedituser = True
            End If
            If arstr(4) = "enabled" Then
                blndislmoduse = True
            Else
                blndislmoduse = False
            End If

            If arstr(5) = "enabled" Then
                blnenablpw = True
            Else
                blnenablpw = False
            End If

            If arstr(6) = "enabled" Then
                blnenafexam = True
            Else
                blnenafexam = False
            End If

            If arstr(7) = "enabled" Then
                blndisexconfswitch = True
            Else
                blndisexconfswitch = False
            End If

            If arstr(8) = "enabled" Then
                blndisrevmode = True
            Else
                blndisrevmode = False
            End If
            If arstr(9) = "enabled" Then
                blndisexamrevstart = True
            Else
                blndisexamrevstart = False
            End If
        End If

        Dim cmdclrsqr As OleDbCommand
        Dim cmdsqlinsert As OleDbCommand

        ' The table is cleared first so it holds only the one row written below.
        cmdclrsqr = New OleDbCommand("delete from advanceopt_det", con)
        cmdclrsqr.ExecuteNonQuery()

        ' Values go into the columns in list order: arstr(5) into enafinalexam, arstr(6) into
        ' disaexamconf, arstr(7) into disaexamresview, arstr(8) into emailrep and arstr(9) into
        ' disaexamreview. The Booleans are placed in the SQL as True or False, which Jet reads as
        ' Boolean literals. Only examnum is passed as a parameter.
        cmdsqlinsert = New OleDbCommand("insert into advanceopt_det(examnum,multiuser,cruserac,edituserac,disalmode,enafinalexam,disaexamconf,disaexamresview,emailrep,disaexamreview) values (?," & blnmuser & "," & blncruser & "," & blnedituser & "," & blndislmoduse & "," & blnenablpw & "," & blnenafexam & "," & blndisexconfswitch & "," & blndisrevmode & "," & blndisexamrevstart & ")", con)
        cmdsqlinsert.Parameters.AddWithValue("@examnum", strexamnum)
        cmdsqlinsert.ExecuteNonQuery()
    End Sub
    '---------------------------------------------------------------------------------------------------------
    '                        Common Functions for any exam
    '---------------------------------------------------------------------------------------------------------
    'Below procedure is used to fetch the question from CertEngineDBase in random manner and display in question label
    'Part of blnrandquest Value
    Public Sub FetchQuest(ByVal strTblName As String, ByVal intMaxQuests As Short, ByVal blnRandQuest As Boolean, ByVal blnRandAns As Boolean, ByVal intStartInd As Short)
        ' The connection may have been closed since procto_accdatabase ran.
        If con.State = ConnectionState.Closed Then
            con.Open()
        End If
        ''Check if Questions to be picked up randomly
        If blnRandQuest = True Then
            Dim intIndex, intRandQid As Short
            Dim intQid As Short
            Dim intCheckQues As Short
            Dim intMaxInd As Short
            Dim intMinInd As Short
            Dim cmdfetchadvopt As OleDbCommand
            Dim rsfadvopt As OleDbDataReader
            ' The range covers intMaxQuests ids starting at intStartInd. For example, start 101
            ' and 20 questions give 101 to 120. If no row falls in the range, both bounds become
            ' 0.
            cmdfetchadvopt = New OleDbCommand("SELECT min(QId),max(QID) FROM " & strTblName & " where QID between " & intStartInd & " and " & intStartInd + intMaxQuests - 1, con)
            rsfadvopt = cmdfetchadvopt.ExecuteReader
            If rsfadvopt.HasRows Then
                rsfadvopt.Read()
                intMinInd = IIf(IsDBNull(rsfadvopt(0)), 0, rsfadvopt(0))
                intMaxInd = IIf(IsDBNull(rsfadvopt(1)), 0, rsfadvopt(1))
                rsfadvopt.Close()
            End If
            intMaxQuests = Math.Min(intMaxQuests, fetch_freequescount(strTblName, intMinInd, intMaxInd))

            Dim cmdselectfromqueid As OleDbCommand
            Dim cmdselectfromques As OleDbCommand
            Dim cmdinsertintoqueid As OleDbCommand
            Dim rs As OleDbDataReader
            Dim rs1 As OleDbDataReader
            Dim rs2 As OleDbDataReader
            Do
                Randomize()
                ' Rnd returns a value in [0, 1), so this gives an integer from intMinInd to
                ' intMaxInd inclusive. For example, min 101 and max 120 give Int(20 * Rnd + 101),
                ' which is 101 to 120.
                intRandQid = Int((intMaxInd - intMinInd + 1) * Rnd() + intMinInd)                               ' Get random number
                cmdselectfromques = New OleDbCommand("select * from " & strTblName & " where QId=" & intRandQid, con)

                rs = cmdselectfromques.ExecuteReader
                ' Ids inside the range that have no row in the table are skipped, and the loop
                ' draws again.
                If rs.HasRows = True Then
                    cmdselectfromqueid = New OleDbCommand("select * from QuestIds where QId = " & intRandQid, con)
                    rs1 = cmdselectfromqueid.ExecuteReader
                    ' QuestIds holds the ids already drawn. A repeated draw adds nothing and does
                    ' not count, so each question is stored once.
                    If rs1.HasRows = False Then
                        ' The next Index is the current maximum plus one, so Index follows draw
                        ' order: 1, 2, 3 and so on. On an empty table Max returns NULL, which is
                        ' mapped to 0, so the first Index is 1.
                        cmdselectfromqueid = New OleDbCommand("select max(Index) from QuestIds where [Index]<>0", con)
                        rs2 = cmdselectfromqueid.ExecuteReader
                        If rs2.HasRows Then
                            rs2.Read()
                            intIndex = IIf(IsDBNull(rs2(0)), 0, rs2(0))
                        End If
                        rs2.Close()
                        intIndex = intIndex + 1
                        cmdinsertintoqueid = New OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (" & intIndex & "," & intRandQid & ")", con)
                        cmdinsertintoqueid.ExecuteNonQuery()
                        intCheckQues = intCheckQues + 1
                    End If

                    rs1.Close()
                End If

                rs.Close()
                ' The loop ends only once intMaxQuests distinct ids have been added to QuestIds.
                If intCheckQues >= intMaxQuests Then
                    Exit Do
                End If
            Loop While 1 = 1
        Else
            proctodisp_quesinnormalorder(strTblName, intMaxQuests, intStartInd)
        End If
        ' This runs after QuestIds is filled because RandAns reads QuestIds ordered by Index.
        RandAns(blnRandAns)
    End Sub
    '-------------------------------------------------------------------------------------------------------------------
    '                       Added for custom Random Order.
    '-------------------------------------------------------------------------------------------------------------------
    Public Sub fetch_custquest(ByVal strtbl As String, ByVal intMaxQuests As Short, ByVal blnRandQuest As Boolean, ByVal blnRandAns As Boolean)
        If con.State = ConnectionState.Closed Then
            con.Open()
        End If
        ''Check if Questions to be picked up randomly
        If blnRandQuest = True Then
            Dim intIndex, intRandQid As Short
            Dim intQid As Short
            Dim intCheckQues As Short
            Dim intMaxInd As Short
            Dim intMinInd As Short
            Dim cmdfetchadvopt As OleDbCommand
            Dim rsfadvopt As OleDbDataReader
            ' The range spans the whole custom table. No start index applies here.
            cmdfetchadvopt = New OleDbCommand("select min(Qid),max(Qid) from " & strtbl, con)
            rsfadvopt = cmdfetchadvopt.ExecuteReader
            If rsfadvopt.HasRows Then
                rsfadvopt.Read()
                intMinInd = IIf(IsDBNull(rsfadvopt(0)), 0, rsfadvopt(0))
                intMaxInd = IIf(IsDBNull(rsfadvopt(1)), 0, rsfadvopt(1))
            End If
            rsfadvopt.Close()
            intMaxQuests = Math.Min(intMaxQuests, fetch_freequescount(strtbl, intMinInd, intMaxInd))
            Dim cmdselectfromqueid As OleDbCommand
            Dim cmdselectfromques As OleDbCommand
            Dim cmdinsertintoqueid As OleDbCommand
            Dim rs As OleDbDataReader
            Dim rs1 As OleDbDataReader
            Dim rs2 As OleDbDataReader
            Do
                Randomize()
                intRandQid = Int((intMaxInd - intMinInd + 1) * Rnd() + intMinInd)                           ' Get random number
                cmdselectfromques = New OleDbCommand("select * from " & strtbl & " where QId=" & intRandQid, con)

                rs = cmdselectfromques.ExecuteReader
                If rs.HasRows = True Then
                    cmdselectfromqueid = New OleDbCommand("select * from QuestIds where QId = " & intRandQid, con)
                    rs1 = cmdselectfromqueid.ExecuteReader
                    If rs1.HasRows = False Then
                        cmdselectfromqueid = New OleDbCommand("select max(Index) from QuestIds where [Index]<>0", con)
                        rs2 = cmdselectfromqueid.ExecuteReader
                        If rs2.HasRows Then
                            rs2.Read()
                            intIndex = IIf(IsDBNull(rs2(0)), 0, rs2(0))
                        End If
                        rs2.Close()
                        intIndex = intIndex + 1
                        cmdinsertintoqueid = New OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (" & intIndex & "," & intRandQid & ")", con)
                        cmdinsertintoqueid.ExecuteNonQuery()
                        intCheckQues = intCheckQues + 1
                    End If

                    rs1.Close()
                End If

                rs.Close()
                If intCheckQues >= intMaxQuests Then
                    Exit Do
                End If
            Loop While 1 = 1
        Else
            procto_dispcustquesinnormalorder(strtbl)
        End If
        RandAns(blnRandAns)
    End Sub

    Private Sub procto_dispcustquesinnormalorder(ByVal strtbl As String)
        ' ''If for custom exam only selected questions are to be displayed, but not in Randon order or normal order.
        Dim cmdselectfromqueid As OleDbCommand
        Dim rs As OleDbDataReader
        Dim intqueid As Short
        Dim intCheckQues As Short
        ' Every row of the table is added in QId order with Index 1, 2, 3 and so on. No question
        ' limit applies in this path.
        cmdselectfromqueid = New OleDbCommand("select Qid from " & strtbl & " order by Qid ", con)
        rs = cmdselectfromqueid.ExecuteReader
        If rs.HasRows = True Then
            Dim cmdinsertintoqueid As OleDbCommand
            intCheckQues = intCheckQues + 1
            While rs.Read()
                intqueid = rs(0)
                cmdinsertintoqueid = New OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (" & intCheckQues & "," & intqueid & ")", con)
                cmdinsertintoqueid.ExecuteNonQuery()
                intCheckQues = intCheckQues + 1
            End While
        End If
        rs.Close()
    End Sub

    'procedure to dispaly the questions in normal order
    Private Sub proctodisp_quesinnormalorder(ByVal strtbl As String, ByVal intmaxques As Short, ByVal intstques As Short)
        Dim cmdselectfromqueid As OleDbCommand
        Dim rs As OleDbDataReader
        Dim intqueid As Short
        Dim intcheckques As Short
        Dim intcheckquesmax As Short

        ' BETWEEN includes both ends, so the query spans intmaxques + 1 ids. For example, start 1
        ' and 20 questions query 1 to 21. The counter below stops after intmaxques inserts.
        cmdselectfromqueid = New OleDbCommand("select QID from " & strtbl & " where QID between " & intstques & " and " & intstques + intmaxques & " order by Qid ", con)
        rs = cmdselectfromqueid.ExecuteReader
        Do While rs.Read()
            Dim cmdinsertintoqueid As OleDbCommand
            intqueid = rs(0)
            ' Index starts at 1 on every call here, unlike the random branch, which continues from
            ' the highest Index already in QuestIds.
            intcheckques = intcheckques + 1
            cmdinsertintoqueid = New OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (" & intcheckques & "," & intqueid & ")", con)
            cmdinsertintoqueid.ExecuteNonQuery()
            intcheckquesmax = intcheckquesmax + 1
            If intcheckquesmax >= intmaxques Then
                Exit Do
            End If
        Loop
        rs.Close()
    End Sub

    'Below procedure randomly extracts answers for questions and store into Ansids table
    Public Sub RandAns(ByVal blnRandAns As Boolean)
        Dim intAnsId As Short
        Dim intAnsIndex As Short
        Dim intIndex As Short
        Dim intQid As Short
        Dim intCheckAns As Short
        Dim intMaxIndex As Short
        Dim intMinIndex As Short
        Dim rs, rs1, rs2, rs6 As OleDbDataReader
        Dim intAnsCount As Short
        Dim cmdselectfromqueid As OleDbCommand
        Dim cmdselectfromans As OleDbCommand
        Dim cmdselectfromansids As OleDbCommand
        Dim cmdinsertintoansids As OleDbCommand
        If blnRandAns = True Then
            cmdselectfromqueid = New OleDbCommand("SELECT QId FROM QuestIds order by Index", con)
            rs = cmdselectfromqueid.ExecuteReader
            While rs.Read()
                intQid = rs("QID")
                ' Min, max and count of the answer Index for this question. The count is how many
                ' distinct answers the loop below must store.
                cmdselectfromans = New OleDbCommand("SELECT min([Index]),max([Index]),count([Index]) FROM Answers where QId = " & intQid, con)
                rs1 = cmdselectfromans.ExecuteReader
                If rs1.HasRows Then
                    rs1.Read()
                    intMinIndex = IIf(IsDBNull(rs1(0)), 0, rs1(0))
                    intMaxIndex = IIf(IsDBNull(rs1(1)), 0, rs1(1))
                    intAnsCount = rs1(2)
                    rs1.Close()
                End If
                ' The counter is reset for each question. intIndex is not reset, but it is read
                ' again from AnsIds before each insert.
                intCheckAns = 0
                While (1 = 1)
                    '----------------------------------------
                    Randomize()
                    intAnsId = Int((intMaxIndex - intMinIndex + 1) * Rnd() + intMinIndex)                               ' Get random number

                    cmdselectfromans = New OleDbCommand("SELECT Count (*) FROM Answers where [Index] = " & intAnsId & " and QId = " & intQid, con)
                    rs1 = cmdselectfromans.ExecuteReader
                    rs1.Read()
                    intAnsIndex = rs1(0)
                    rs1.Close()

                    If intAnsIndex > 0 Then
                        ' Each answer Index is stored once per question. Repeated draws are
                        ' ignored until intAnsCount distinct answers are in AnsIds.
                        cmdselectfromansids = New OleDbCommand("SELECT * FROM AnsIds where AnsId = " & intAnsId & " and QId = " & intQid, con)
                        rs2 = cmdselectfromansids.ExecuteReader
                        If rs2.HasRows = False Then

                            ' The rows come in ascending order and only the last is kept, so
                            ' intIndex ends as the largest Index. On an empty table it keeps its
                            ' previous value. AnsIds Index runs as one sequence across all
                            ' questions, not per question.
                            cmdselectfromansids = New OleDbCommand("SELECT Index FROM AnsIds order by Index ", con)
                            rs6 = cmdselectfromansids.ExecuteReader
                            If rs6.HasRows Then
                                While rs6.Read()
                                    intIndex = rs6(0)
                                End While
                            End If
                            rs6.Close()
                            intIndex = intIndex + 1
                            cmdinsertintoansids = New OleDbCommand("INSERT INTO AnsIds ([Index],AnsId,Qid) VALUES (" & intIndex & "," & intAnsId & "," & intQid & ")", con)
                            cmdinsertintoansids.ExecuteNonQuery()
                            intCheckAns = intCheckAns + 1
                        End If
                        rs2.Close()
                    End If
                    If intCheckAns >= intAnsCount Then
                        Exit While
                    End If
                End While
            End While
            rs.Close()
        Else
            procetodisp_ansinnormalorder()
        End If
    End Sub

    'Below procedure is used to diplay the ansewrs in normal order
    Private Sub procetodisp_ansinnormalorder()
        Dim cmdselectfromqueid As OleDbCommand
        Dim cmdselectfromans As OleDbCommand
        Dim cmdinsertintoansids As OleDbCommand
        Dim rs, rs1 As OleDbDataReader
        Dim intQid As Short
        Dim intIndex As Short

        ' Questions are read in QuestIds Index order so the answers follow the question order
        ' already chosen.
        cmdselectfromqueid = New OleDbCommand("SELECT QId FROM QuestIds order by Index ", con)
        rs = cmdselectfromqueid.ExecuteReader
        Do While rs.Read()
            intQid = rs(0)
            cmdselectfromans = New OleDbCommand("SELECT Index FROM Answers where QId = " & intQid & " order by Index", con)
            rs1 = cmdselectfromans.ExecuteReader
            While rs1.Read()
                ' Index continues across questions. For example, if question A has 4 answers and
                ' question B has 3, A gets 1 to 4 and B gets 5 to 7.
                intIndex = intIndex + 1
                cmdinsertintoansids = New OleDbCommand("INSERT INTO AnsIds ([Index],AnsId,Qid) VALUES (" & intIndex & "," & rs1(0) & "," & intQid & ")", con)
                cmdinsertintoansids.ExecuteNonQuery()
            End While
            rs1.Close()
        Loop
        rs.Close()
    End Sub

    'Procedure to fetch data from previous result
    Public Sub fetch_prevexamreport(ByVal strfname As String)
        Dim cmdpreexamrep As OleDbCommand
        Dim rsexamrep As OleDbDataReader
        ' Multiuser mode reads its results from a separate table.
        If gblnmuser = True Then
            cmdpreexamrep = New OleDbCommand("SELECT Score,PassScore,MaxScore,Percentage,Result,FileName FROM Muser_ResultsBrief where FileName=?", con)


        Else
            cmdpreexamrep = New OleDbCommand("SELECT Score,PassScore,MaxScore,Percentage,Result,FileName FROM ResultsBrief where FileName=?", con)
        End If
        ' A Nothing file name is sent as "" so the parameter always has a value.
        cmdpreexamrep.Parameters.AddWithValue("@FileName", If(strfname, ""))
        rsexamrep = cmdpreexamrep.ExecuteReader
        ' Only the first matching row is used. With no match, the grade screen fields keep their
        ' current values.
        If rsexamrep.HasRows Then
            rsexamrep.Read()
            frmgrade.mintMaxScore = rsexamrep("MaxScore")
            frmgrade.mintPassScore = rsexamrep("PassScore")
            frmgrade.mintScoreObt = rsexamrep("Score")
            frmgrade.mintPerObt = rsexamrep("Percentage")
            Dim strpercent As Integer = CInt(rsexamrep("Percentage"))
            frmgrade.lblresult.Text = rsexamrep("Result")
        End If
        rsexamrep.Close()
    End Sub
    'Procedure to delete super user data
    '20-07-2007
    Public Sub delete_wirelesstabledet()
        Dim cmdautoconfdhcpdel, cmdstaticipdel, cmdwirelessdel, cmdmacfilterdel As OleDbCommand
        ' Only rows with userstatus set to yes are removed from the four tables. Other rows are
        ' kept.
        cmdautoconfdhcpdel = New OleDbCommand("delete * from accpoint_setup_autoconfdhcp where userstatus=yes" & "", con)
        cmdautoconfdhcpdel.ExecuteNonQuery()
        cmdstaticipdel = New OleDbCommand("delete * from accpoint_setup_staticip where userstatus=yes" & "", con)
        cmdstaticipdel.ExecuteNonQuery()
        cmdwirelessdel = New OleDbCommand("delete * from accpoint_wireless where userstatus=yes" & "", con)
        cmdwirelessdel.ExecuteNonQuery()
        cmdmacfilterdel = New OleDbCommand("delete * from accpoint_macfilter where userstatus=yes" & "", con)
        cmdmacfilterdel.ExecuteNonQuery()

    End Sub
    'Procedure to get the product id
    Public Function GetProdID() As String
        Dim strVolSrNo As String = ""
        Dim strvNo As String = ""
        Dim strHdd As String = ""
        Dim cmdcodeinfo As OleDbCommand
        Dim rsgetcodeinfo As OleDbDataReader
        cmdcodeinfo = New OleDbCommand("SELECT Product_Code FROM CodeInfo ", con)
        rsgetcodeinfo = cmdcodeinfo.ExecuteReader
        If rsgetcodeinfo.HasRows Then
            rsgetcodeinfo.Read()
            strvNo = rsgetcodeinfo(0)
        End If
        rsgetcodeinfo.Close()
        strVolSrNo = GetDriveVolumeNumber()
        strHdd = GetHDD("Win32_DiskDrive", "SerialNumber")
        ' The id is the product code, then the volume serial, then the last four characters of the
        ' disk serial, with all spaces removed. For example, code "AB 12", volume 123456 and disk
        ' "XYZ9" give "AB12123456XYZ9". Changing this order or any part gives a different id on
        ' the same machine. If CodeInfo has no rows, the code part is empty.
        Return RemoveAllSpaces(Trim(strvNo) & Trim(strVolSrNo) & RemoveAllSpaces(strHdd))
    End Function
    Private Function GetHDD(ByVal wmiclass As String, ByVal wmiproperty As String) As String
        Dim strHdd As String = ""
        Dim strHddSer As String = ""
        Dim strPMSer As String = "" 'enhancement #694

        Dim MC As New System.Management.ManagementClass(wmiclass)
        Dim MOC As System.Management.ManagementObjectCollection = MC.GetInstances()
        ' Only the first instance is read. A property that is missing or Nothing throws on
        ' ToString, which is caught and treated as an empty serial.
        For Each MO As System.Management.ManagementObject In MOC
            If strHddSer = "" Then
                Try
                    'handle exceptions for Win32_DiskDrive not present (VMWare Virtual Desktop testing)
                    strHddSer = MO(wmiproperty).ToString()
                Catch exc As Exception
                    strHddSer = ""
                End Try
                Exit For
            End If
        Next
        If strHddSer = "" Then
            ' The fallback always reads SerialNumber from the first physical media instance,
            ' whatever wmiproperty was passed.
            Dim MC1 As New System.Management.ManagementClass("win32_physicalmedia")
            Dim MOC1 As System.Management.ManagementObjectCollection = MC1.GetInstances()
            For Each MO1 As System.Management.ManagementObject In MOC1
                Try
                    'handle exceptions for Win32_DiskDrive not present (VMWare Virtual Desktop testing)
                    strPMSer = MO1("SerialNumber").ToString()
                Catch exc As Exception
                    strPMSer = ""
                End Try
                Exit For
            Next
            ' When no serial is found at all, a fixed "AAAA" is used so the id keeps its length.
            If strPMSer = "" Then
                strHdd = "AAAA"
            ElseIf strPMSer.Length > 4 Then
                strHdd = strPMSer.Substring(strPMSer.Length - 4)
            Else
                strHdd = strPMSer
            End If

        ElseIf strHddSer.Length > 4 Then
            ' Only the last four characters are kept. For example, "WD-123456789" gives "6789".
            ' Shorter serials are used whole.
            strHdd = strHddSer.Substring(strHddSer.Length - 4)
        Else
            strHdd = strHddSer
        End If
        Return strHdd
    End Function

    'Get the internal volume number
    'This code works only if admin rights...
    Public Function GetDriveVolumeNumber(Optional ByVal DriveLetter As String = "") As String
        Dim strVolNo As String
        Dim objFSO
        objFSO = CreateObject("Scripting.FileSystemObject")

        Dim DriveSpec
        ' With no drive letter given, the drive holding the executable is used.
        If DriveLetter <> "" Then DriveSpec = objFSO.GetDrive(DriveLetter) Else DriveSpec = objFSO.GetDrive(objFSO.GetDriveName(System.Windows.Forms.Application.ExecutablePath))

        If DriveSpec.IsReady Then
            ' Abs drops any sign from the serial so no "-" appears in the id. A drive that is not
            ' ready gives "-1" instead.
            strVolNo = Math.Abs(DriveSpec.SerialNumber)
        Else
            strVolNo = -1
        End If
        'garbage collection so files can be deleted
        DriveSpec = Nothing

        objFSO = Nothing
        Return strVolNo
    End Function

    Public Function RemoveAllSpaces(ByVal InputString As String) As String
        'Remove All the blank space specified in string
        Dim strTmp As String = Replace(InputString, " ", Nothing)

        'Finally return the string
        Return strTmp
    End Function
    '---------------------------------------------------------------------------------------------
    'Activation
    '---------------------------------------------------------------------------------------------
    'Code added to saves the remote machine user count 
    Public Sub procto_saveusercount()
        Dim chtML1Request As System.Net.HttpWebRequest
        Dim stsend As String
        Dim byte1 As Byte()
        Dim rtstream, getstream As System.IO.Stream
        Dim chtML1Response As System.Net.WebResponse
        Dim srdelgetdet As System.IO.StreamReader
        Try
            ' The report is sent only when a network interface is up. Any failure is swallowed so
            ' usage reporting never stops the program.
            If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
                ' This sets the protocols for the whole process, so it also affects every later
                ' HttpWebRequest.
                System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Ssl3 Or System.Net.SecurityProtocolType.Tls Or System.Net.SecurityProtocolType.Tls11 Or System.Net.SecurityProtocolType.Tls12
                chtML1Request = System.Net.HttpWebRequest.Create(New Uri("https://www.registration.example/myphp.php"))
                Dim strproductid As String = StrPid
                Dim hname As String = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName()).HostName
                ' The form body carries the product id held in StrPid and the host name of this
                ' machine.
                stsend = "productidvalue=" & strproductid & "&hname=" & hname
                byte1 = System.Text.Encoding.UTF8.GetBytes(stsend)
                chtML1Request.Method = "POST"
                chtML1Request.ContentType = "application/x-www-form-urlencoded"
                rtstream = chtML1Request.GetRequestStream()
                rtstream.Write(byte1, 0, byte1.Length)
                rtstream.Close()
                chtML1Response = chtML1Request.GetResponse()
                getstream = chtML1Response.GetResponseStream()
                srdelgetdet = New System.IO.StreamReader(getstream)
                ' The reply is read to the end and discarded so the connection can be closed
                ' cleanly.
                srdelgetdet.ReadToEnd()
                srdelgetdet.Close()
                getstream.Close()
                chtML1Response.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    '----Added to fetch questions for Final Exam.
    'In case of final exam, questions to be drawn from whole No of Questions Table and not only Memory table.
    'This monopolizes the Fetch_quest() function.
    Public Sub Fetchquesfor_finalexam(ByVal strTblName As String, ByVal intMaxQuests As Short, ByVal blnRandQuest As Boolean, ByVal blnRandAns As Boolean, ByVal intStartInd As Short)
        'Check if Questions to be picked up randomly
        Dim intIndex, intRandQid As Short
        Dim intQid As Short
        Dim intCheckQues As Short
        Dim intMaxInd As Short
        Dim intMinInd As Short
        Dim rs, rs1, rs2 As OleDbDataReader
        Dim cmdselectfromqueid As OleDbCommand
        Dim cmdselectfromques As OleDbCommand
        Dim cmdinsertintoqueid As OleDbCommand

        Dim intcntques As Integer
        intcntques = fetch_totalquesfrom_questable()
        If con.State = ConnectionState.Closed Then
            con.Open()
        End If
        ' Only the random branch exists here. When blnRandQuest is False, nothing is added to
        ' QuestIds, and RandAns works on whatever QuestIds already holds.
        If blnRandQuest = True Then
            Dim cmdfetchadvopt As OleDbCommand
            Dim rsfadvopt As OleDbDataReader

            'earlier it is checking only kist table now it is checking total one.
            cmdfetchadvopt = New OleDbCommand("SELECT min(QId),max(QId) FROM " & strTblName & " where QID between " & intStartInd & " and " & intStartInd + intcntques - 1, con)
            rsfadvopt = cmdfetchadvopt.ExecuteReader
            If rsfadvopt.HasRows Then
                rsfadvopt.Read()
                intMinInd = IIf(IsDBNull(rsfadvopt(0)), 0, rsfadvopt(0))
                intMaxInd = IIf(IsDBNull(rsfadvopt(1)), 0, rsfadvopt(1))
                rsfadvopt.Close()
            End If
            intMaxQuests = Math.Min(intMaxQuests, fetch_freequescount(strTblName, intMinInd, intMaxInd))

            Do
                Randomize()
                intRandQid = Int((intMaxInd - intMinInd + 1) * Rnd() + intMinInd)                               ' Get random number
                cmdselectfromques = New OleDbCommand("select * from " & strTblName & " where QId=" & intRandQid, con)

                rs = cmdselectfromques.ExecuteReader
                If rs.HasRows = True Then
                    cmdselectfromqueid = New OleDbCommand("select * from QuestIds where QId = " & intRandQid, con)
                    rs1 = cmdselectfromqueid.ExecuteReader
                    If rs1.HasRows = False Then
                        cmdselectfromqueid = New OleDbCommand("select max(Index) from QuestIds where [Index]<>0", con)
                        rs2 = cmdselectfromqueid.ExecuteReader
                        If rs2.HasRows Then
                            rs2.Read()
                            intIndex = IIf(IsDBNull(rs2(0)), 0, rs2(0))
                        End If
                        rs2.Close()
                        intIndex = intIndex + 1
                        cmdinsertintoqueid = New OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (" & intIndex & "," & intRandQid & ")", con)
                        cmdinsertintoqueid.ExecuteNonQuery()
                        intCheckQues = intCheckQues + 1
                    End If

                    rs1.Close()
                End If

                rs.Close()
                If intCheckQues >= intMaxQuests Then
                    Exit Do
                End If
            Loop While 1 = 1

        End If
        RandAns(blnRandAns)
    End Sub
    Private Function fetch_totalquesfrom_questable() As Integer
        Dim rs As OleDbDataReader
        Dim cmdforcountques As OleDbCommand

        Dim intrecCount As Short

        ' This counts the questions table whatever table name the caller passes.
        cmdforcountques = New OleDbCommand("Select count(*) from questions", con)
        rs = cmdforcountques.ExecuteReader
        rs.Read()
        intrecCount = rs(0)
        rs.Close()
        Return intrecCount
    End Function
    'Counts the questions of strtbl with a QId from intfrom to intto that are not yet in QuestIds
    Private Function fetch_freequescount(ByVal strtbl As String, ByVal intfrom As Short, ByVal intto As Short) As Integer
        Dim cmdcount As New OleDbCommand("SELECT count(*) FROM " & strtbl & " where QId between ? and ? and QId not in (select QId from QuestIds)", con)
        cmdcount.Parameters.AddWithValue("?", intfrom)
        cmdcount.Parameters.AddWithValue("?", intto)
        Return cmdcount.ExecuteScalar()
    End Function
    Public Sub Fetchquesfor_categoryexam(ByVal strTblName As String, ByVal intMaxQuests As Short, ByVal blnRandQuest As Boolean, ByVal blnRandAns As Boolean, ByVal intStartInd As Short)
        If con.State = ConnectionState.Closed Then
            con.Open()
        End If
        ''Check if Questions to be picked up randomly
        If blnRandQuest = True Then
            Dim intIndex, intRandQid As Short
            Dim intQid As Short
            Dim intCheckQues As Short
            Dim intMaxInd As Short
            Dim intMinInd As Short
            Dim cmdfetchadvopt As OleDbCommand
            Dim rsfadvopt As OleDbDataReader
            ' The random range spans the whole category table, and intStartInd is not used.
            cmdfetchadvopt = New OleDbCommand("SELECT min(QId),max(QID) FROM " & strTblName, con)
            rsfadvopt = cmdfetchadvopt.ExecuteReader
            If rsfadvopt.HasRows Then
                rsfadvopt.Read()
                intMinInd = IIf(IsDBNull(rsfadvopt(0)), 0, rsfadvopt(0))
                intMaxInd = IIf(IsDBNull(rsfadvopt(1)), 0, rsfadvopt(1))
                rsfadvopt.Close()
            End If
            intMaxQuests = Math.Min(intMaxQuests, fetch_freequescount(strTblName, intMinInd, intMaxInd))

            Dim cmdselectfromqueid As OleDbCommand
            Dim cmdselectfromques As OleDbCommand
            Dim cmdinsertintoqueid As OleDbCommand
            Dim rs As OleDbDataReader
            Dim rs1 As OleDbDataReader
            Dim rs2 As OleDbDataReader
            Do
                Randomize()
                intRandQid = Int((intMaxInd - intMinInd + 1) * Rnd() + intMinInd)                               ' Get random number
                cmdselectfromques = New OleDbCommand("select * from " & strTblName & " where QId=" & intRandQid, con)

                rs = cmdselectfromques.ExecuteReader
                If rs.HasRows = True Then
                    cmdselectfromqueid = New OleDbCommand("select * from QuestIds where QId = " & intRandQid, con)
                    rs1 = cmdselectfromqueid.ExecuteReader
                    If rs1.HasRows = False Then
                        cmdselectfromqueid = New OleDbCommand("select max(Index) from QuestIds where [Index]<>0", con)
                        rs2 = cmdselectfromqueid.ExecuteReader
                        If rs2.HasRows Then
                            rs2.Read()
                            intIndex = IIf(IsDBNull(rs2(0)), 0, rs2(0))
                        End If
                        rs2.Close()
                        intIndex = intIndex + 1
                        cmdinsertintoqueid = New OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (" & intIndex & "," & intRandQid & ")", con)
                        cmdinsertintoqueid.ExecuteNonQuery()
                        intCheckQues = intCheckQues + 1
                    End If

                    rs1.Close()
                End If

                rs.Close()
                If intCheckQues >= intMaxQuests Then
                    Exit Do
                End If
            Loop While 1 = 1
        Else
            proctodisp_quesinnormalorder_forcategory(strTblName, intMaxQuests, intStartInd)
        End If
        RandAns(blnRandAns)
    End Sub

    'procedure to dispaly the questions in normal order
    Private Sub proctodisp_quesinnormalorder_forcategory(ByVal strtbl As String, ByVal intmaxques As Short, ByVal intstques As Short)
        Dim cmdselectfromqueid As OleDbCommand
        Dim rs As OleDbDataReader
        Dim intqueid As Short
        Dim intcheckques As Short
        Dim intcheckquesmax As Short

        ' All rows are read in QId order up to intmaxques, and intstques is not used.
        cmdselectfromqueid = New OleDbCommand("select QID from " & strtbl & " order by Qid ", con)
        rs = cmdselectfromqueid.ExecuteReader
        Do While rs.Read()
            Dim cmdinsertintoqueid As OleDbCommand
            intqueid = rs(0)
            intcheckques = intcheckques + 1
            cmdinsertintoqueid = New OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (" & intcheckques & "," & intqueid & ")", con)
            cmdinsertintoqueid.ExecuteNonQuery()
            intcheckquesmax = intcheckquesmax + 1
            If intcheckquesmax >= intmaxques Then
                Exit Do
            End If
        Loop
        rs.Close()

    End Sub
End Module
