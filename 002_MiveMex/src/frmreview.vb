' Lists the exam questions in a review grid and works out, for each one, whether it is bookmarked,
' attempted and answered correctly, writing those three flags back into QuestIds.
' dispqueson_datagrdreview drives the work. For each QuestIds row it looks up the question's name
' and type code, adds a grid row, and then calls show_bookmarkquesincolor, check_attemptedques and
' check_answercorrect in turn. The second and third of these dispatch on the type code to per-type
' queries. Those helpers find their grid row through the shared m_selectedrow counter, so they
' must run after the row is added and before the counter advances. The retake combo and a
' double-click on a row hand control back to frmexam and close this form. The menu handlers open
' dialogs or help, or exit the application.
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class frmreview

    ''' <summary>
    ''' Type code of the question whose row is being built. dispqueson_datagrdreview sets it for
    ''' each row before passing it to the attempted and correctness dispatchers.
    ''' </summary>
    Dim strqtype As String
    ''' <summary>
    ''' Grid row index that every helper writes to. It is reset to 0 before filling and advanced
    ''' together with intcount after each added row, so during the helper calls it equals the index
    ''' of the row just added. For example, the third question lands in row 2, its helpers write row
    ''' 2, and then both counters become 3.
    ''' </summary>
    Dim m_selectedrow As Integer

    Public Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
    End Sub

    Private Sub getconn()

    End Sub

    Private Sub frmreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dispqueson_datagrdreview() ''''procedure to display questions based on User marking
        ' The grid is already filled at this point. Only the candidate-name source depends on
        ' gblnMUser; the exam name label gets gstrExamName either way.
        If gblnMUser Then
            lblcandname.Text = gstrMUser
            lblexamname.Text = gstrExamName
        Else
            lblcandname.Text = gstrsuser
            lblexamname.Text = gstrExamName
        End If
        fill_retakecombo()
    End Sub

    ''' <summary>
    ''' The last two retake choices differ by mode: "Incorrect Questions only" is offered only when
    ''' gblnExamMode is False. In exam mode just the bookmarked and unanswered filters appear.
    ''' </summary>
    Private Sub fill_retakecombo()
        cboretake.Items.Clear()
        If gblnExamMode = True Then
            cboretake.Items.Add("BookMarked Questions only")
            cboretake.Items.Add("Unanswered Questions only")
        Else
            cboretake.Items.Add("BookMarked Questions only")
            cboretake.Items.Add("Unanswered Questions only")
            cboretake.Items.Add("Incorrect Questions only")
        End If
        ' "[SELECT]" is only prompt text, not a list item. cboretake_DropDownClosed ignores it, so
        ' closing the list without choosing does nothing.
        cboretake.Text = "[SELECT]"
    End Sub

    Private Sub dispqueson_datagrdreview()
        Dim strqry As String
        ' Ordering by Index fixes the row order of the grid. The Index stored in column 0 is the
        ' value the double-click handler later passes to frmexam.
        strqry = "SELECT * FROM QuestIds order by Index "
        Dim cmd As New OleDbCommand(strqry, con)
        Dim rst1 As OleDbDataReader
        Dim shqqid As Short
        rst1 = cmd.ExecuteReader
        Dim intcount As Integer = 0
        ' Both the grid and the row counter start from zero, so a refill rebuilds the rows from
        ' index 0 and the helpers' m_selectedrow stays aligned with Rows.
        m_selectedrow = 0
        datagrdreview.Rows.Clear()

Lab1:
        Do While rst1.Read()
            Dim shqid As Short = rst1("QID")
            ' The inner join means a QuestIds entry whose question has no matching Questions and
            ' Categories rows returns nothing. HasRows is then False, so that entry gets no grid
            ' row and none of its flags are updated.
            Dim cmd1 As New OleDbCommand("select Questions.QName,Questions.QType FROM Categories INNER JOIN Questions ON Categories.Index = Questions.CatInd where Questions.QId =?", con)
            cmd1.Parameters.AddWithValue("@qid", shqid)
            Dim rst2 As OleDbDataReader
            rst2 = cmd1.ExecuteReader
            If rst2.HasRows Then
                rst2.Read()
                ' Kept in the field so the same code reaches both dispatchers below without
                ' another query.
                strqtype = rst2("QType")
                datagrdreview.Rows.Add()
                ' Columns 0 to 2 get Index, QID and name here. Column 3 gets "Yes" or "No" from
                ' the attempted check, and column 4 is written only by the simlet correctness
                ' check.
                datagrdreview.Rows(intcount).Cells(0).Value = rst1("Index")
                datagrdreview.Rows(intcount).Cells(1).Value = rst1("QID")
                datagrdreview.Rows(intcount).Cells(2).Value = rst2("QName")
                datagrdreview.Rows(intcount).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

                ' Order matters: all three calls use m_selectedrow, which still points at the row
                ' just added. They also write the Bookmarked, Attempted and Incorrect fields of
                ' this question's QuestIds row.
                show_bookmarkquesincolor(rst1("QID"))
                check_attemptedques(rst1("QID"), strqtype)
                check_answercorrect(rst1("QID"), strqtype)
                ' Both counters move only when a row was actually added, so skipped entries leave
                ' no gaps between grid rows.
                intcount += 1
                m_selectedrow += 1
            End If
            ' The per-question reader is closed on every pass, whether or not a row was found,
            ' before the next QuestIds row is read.
            rst2.Close()
        Loop
        rst1.Close()

    End Sub

    ''' <summary>
    ''' Decides the Attempted column for one question from its type code. S, M, TL, SML and SIM are
    ''' counted inline, and the remaining known codes are delegated to the proctofnd/proctofind
    ''' helpers. Each branch shows "Yes" and sets Attempted=Yes when a matching answer row exists,
    ''' otherwise it shows "No". An unknown code leaves column 3 empty and QuestIds untouched.
    ''' </summary>
    Private Sub check_attemptedques(ByVal shqqid As Short, ByVal strquestype As String)
        Dim imagequescell1 As DataGridViewImageCell
        imagequescell1 = New DataGridViewImageCell
        ' The same centred style is reassigned to the whole of column 3 in every branch, so every
        ' Yes/No cell is centred.
        Dim formatString As DataGridViewCellStyle = New DataGridViewCellStyle()
        formatString.Alignment = DataGridViewContentAlignment.MiddleCenter
        Select Case strquestype
            ' For single-choice questions, any row in AnsSelected for this QId counts as an
            ' attempt, whatever answer it holds.
            Case "S"
                Dim rst As OleDbDataReader
                Dim cmd1 As New OleDbCommand("SELECT count(*) FROM AnsSelected where QId = ?", con)
                cmd1.Parameters.AddWithValue("@qid", shqqid)
                rst = cmd1.ExecuteReader()
                rst.Read()
                If (rst(0) = 0) Then
                    datagrdreview.Columns(3).DefaultCellStyle = formatString
                    datagrdreview.Rows(m_selectedrow).Cells(3).Value = "No"

                Else
                    datagrdreview.Columns(3).DefaultCellStyle = formatString
                    datagrdreview.Rows(m_selectedrow).Cells(3).Value = "Yes"
                    update_attemptedflag(shqqid)
                End If
                rst.Close()

            ' Multiple-choice uses the same rule as single-choice: one selected answer is enough
            ' to count as attempted.
            Case "M"
                Dim rst As OleDbDataReader
                Dim cmd1 As New OleDbCommand("SELECT count(*) FROM AnsSelected where QId = ?", con)
                cmd1.Parameters.AddWithValue("@qid", shqqid)
                rst = cmd1.ExecuteReader
                rst.Read()
                If (rst(0) = 0) Then
                    datagrdreview.Columns(3).DefaultCellStyle = formatString
                    datagrdreview.Rows(m_selectedrow).Cells(3).Value = "No"

                Else
                    datagrdreview.Columns(3).DefaultCellStyle = formatString
                    datagrdreview.Rows(m_selectedrow).Cells(3).Value = "Yes"
                    update_attemptedflag(shqqid)
                End If
                rst.Close()

            ' Testlet answers count only where AnsSel is nonzero. This rule implies a zero AnsSel
            ' marks a sub-answer left unselected.
            Case "TL"
                Dim rst As OleDbDataReader
                Dim cmd1 As New OleDbCommand("select count(*) from Testlet_ScAns where Qid = ? and AnsSel<>0", con)
                cmd1.Parameters.AddWithValue("@qid", shqqid)
                rst = cmd1.ExecuteReader
                rst.Read()
                If (rst(0) = 0) Then
                    datagrdreview.Columns(3).DefaultCellStyle = formatString
                    datagrdreview.Rows(m_selectedrow).Cells(3).Value = "No"

                Else
                    datagrdreview.Columns(3).DefaultCellStyle = formatString
                    datagrdreview.Rows(m_selectedrow).Cells(3).Value = "Yes"
                    update_attemptedflag(shqqid)
                End If
                rst.Close()

            ' Simlet answers follow the testlet rule: only rows with a nonzero AnsSel make the
            ' question attempted.
            Case "SML"
                Dim rst As OleDbDataReader
                Dim cmd As New OleDbCommand("select count(*) from Simlet_Ans where Qid = ? and AnsSel<>0", con)
                cmd.Parameters.AddWithValue("@qid", shqqid)
                rst = cmd.ExecuteReader
                rst.Read()
                If (rst(0) = 0) Then
                    datagrdreview.Columns(3).DefaultCellStyle = formatString
                    datagrdreview.Rows(m_selectedrow).Cells(3).Value = "No"

                Else
                    datagrdreview.Columns(3).DefaultCellStyle = formatString
                    datagrdreview.Rows(m_selectedrow).Cells(3).Value = "Yes"
                    update_attemptedflag(shqqid)
                End If
                rst.Close()
            ' A simulator question counts as attempted once at least one of its commands has
            ' CmdTyped set.
            Case "SIM"
                Dim rst As OleDbDataReader
                Dim cmd1 As New OleDbCommand("SELECT count(*) FROM Simulator_commands where QId = ? and CmdTyped = yes ", con)
                cmd1.Parameters.AddWithValue("@qid", shqqid)
                rst = cmd1.ExecuteReader
                rst.Read()
                If (rst(0) = 0) Then
                    datagrdreview.Columns(3).DefaultCellStyle = formatString
                    datagrdreview.Rows(m_selectedrow).Cells(3).Value = "No"
                Else
                    datagrdreview.Columns(3).DefaultCellStyle = formatString
                    datagrdreview.Rows(m_selectedrow).Cells(3).Value = "Yes"
                    update_attemptedflag(shqqid)
                End If
                rst.Close()
            Case "DT2"
                proctofnd_attempted_fordragtype2(shqqid)

            Case "DT1"
                proctofnd_attempted_frodragtype1ques(shqqid)

            Case "DT3"
                proctofnd_attempted_fordragtype3(shqqid)
            Case "SIM1"
                proctofind_attempted_forwaptypeques(shqqid)
            Case "SIM2"
                proctofind_attempted_forsim2questions(shqqid)
        End Select
    End Sub


    Private Sub proctofnd_attempted_fordragtype2(ByVal shqid As Short)
        ''''' procedure to find whether the given question is attempted or not 
        '''''Oct 9, 2003
        Dim formatString As DataGridViewCellStyle = New DataGridViewCellStyle()
        formatString.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Attempted when at least one DragNDrop row for the question has a nonzero AnsSel. For
        ' example, slots with AnsSel 0, 0 and 2 give a count of 1, so the cell shows "Yes".
        Dim cmd1 As New OleDbCommand("SELECT count(*) FROM DragNDrop where QId = ? and AnsSel <> 0 ", con)
        cmd1.Parameters.AddWithValue("@qid", shqid)
        Dim rst As OleDbDataReader
        rst = cmd1.ExecuteReader()
        rst.Read()
        If (rst(0) = 0) Then
            datagrdreview.Columns(3).DefaultCellStyle = formatString
            datagrdreview.Rows(m_selectedrow).Cells(3).Value = "No"
        Else
            datagrdreview.Columns(3).DefaultCellStyle = formatString
            datagrdreview.Rows(m_selectedrow).Cells(3).Value = "Yes"
            update_attemptedflag(shqid)
        End If
        rst.Close()

    End Sub

    Private Sub proctofnd_attempted_fordragtype3(ByVal shqid As Short)
        Dim rst As OleDbDataReader
        Dim formatString As DataGridViewCellStyle = New DataGridViewCellStyle()
        formatString.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Only the first non-'NA' slot, in AnsInd order, is read. The decision rests on that slot
        ' alone, so slots filled further down do not change the result.
        Dim cmd1 As New OleDbCommand("SELECT AnsSel FROM DragNDrop1 where QId = ? and Answer<>'NA'  order by AnsInd", con)
        cmd1.Parameters.AddWithValue("@qid", shqid)
        rst = cmd1.ExecuteReader()
        rst.Read()
        ' A DBNull AnsSel is mapped to an empty string first, so both null and empty mean "not
        ' attempted".
        If CStr(IIf(IsDBNull(rst(0)), "", rst(0))) = "" Then
            datagrdreview.Columns(3).DefaultCellStyle = formatString
            datagrdreview.Rows(m_selectedrow).Cells(3).Value = "No"
        Else
            datagrdreview.Columns(3).DefaultCellStyle = formatString
            datagrdreview.Rows(m_selectedrow).Cells(3).Value = "Yes"
            update_attemptedflag(shqid)
        End If
        rst.Close()

    End Sub

    Private Sub proctofind_attempted_forsim2questions(ByVal shqid As Short)
        Dim rst As OleDbDataReader
        Dim strpassword As String = ""
        Dim formatString As DataGridViewCellStyle = New DataGridViewCellStyle()
        formatString.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The value at column index 6 of the question's simulator1qus row decides the result. Any
        ' value other than "NA" counts as attempted.
        Dim cmd1 As New OleDbCommand("select * from simulator1qus where qid=?", con)
        cmd1.Parameters.AddWithValue("@qid", shqid)
        rst = cmd1.ExecuteReader()
        If rst.HasRows = True Then
            rst.Read()
            strpassword = rst(6)
        End If
        rst.Close()
        If strpassword <> "NA" Then
            datagrdreview.Columns(3).DefaultCellStyle = formatString
            datagrdreview.Rows(m_selectedrow).Cells(3).Value = "Yes"
            update_attemptedflag(shqid)
        Else
            datagrdreview.Columns(3).DefaultCellStyle = formatString
            datagrdreview.Rows(m_selectedrow).Cells(3).Value = "No"
        End If
    End Sub

    Private Sub proctofind_attempted_forwaptypeques(ByVal shqid As Short)
        Dim formatString As DataGridViewCellStyle = New DataGridViewCellStyle()
        formatString.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Attempted as soon as any accpoint_wireless row for the question has userstatus set to
        ' yes. HasRows alone decides, and no columns are read.
        Dim cmd1 As New OleDbCommand("select * from accpoint_wireless where qid=? and userstatus=yes", con)
        cmd1.Parameters.AddWithValue("@qid", shqid)
        Dim rst As OleDbDataReader
        rst = cmd1.ExecuteReader
        If rst.HasRows Then
            datagrdreview.Columns(3).DefaultCellStyle = formatString
            datagrdreview.Rows(m_selectedrow).Cells(3).Value = "Yes"
            update_attemptedflag(shqid)
        Else
            datagrdreview.Columns(3).DefaultCellStyle = formatString
            datagrdreview.Rows(m_selectedrow).Cells(3).Value = "No"
        End If
        rst.Close()
    End Sub

    Private Sub proctofnd_attempted_frodragtype1ques(ByVal shqid As Short)
        Dim formatString As DataGridViewCellStyle = New DataGridViewCellStyle()
        formatString.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Same counting rule as the DragNDrop check, applied to the DragDropType1 table.
        Dim cmd1 As New OleDbCommand("SELECT count(*) FROM DragDropType1 where QId = ? and AnsSel <> 0 ", con)
        cmd1.Parameters.AddWithValue("@qid", shqid)
        Dim rst As OleDbDataReader
        rst = cmd1.ExecuteReader()
        rst.Read()
        If (rst(0) = 0) Then
            datagrdreview.Columns(3).DefaultCellStyle = formatString
            datagrdreview.Rows(m_selectedrow).Cells(3).Value = "No"
        Else
            datagrdreview.Columns(3).DefaultCellStyle = formatString
            datagrdreview.Rows(m_selectedrow).Cells(3).Value = "Yes"
            update_attemptedflag(shqid)
        End If
        rst.Close()
    End Sub

    ''' <summary>
    ''' Routes to the correctness check for the type code, using the same codes as
    ''' check_attemptedques. Every routed check ends by writing Incorrect=Yes or Incorrect=No for
    ''' the question. An unknown code leaves Incorrect unchanged.
    ''' </summary>
    Private Sub check_answercorrect(ByVal shqqid As Short, ByVal strquestype As String)
        Select Case strquestype
            Case "S"
                checkansfor_singletypeques(shqqid)

            Case "M"
                checkansfor_multipletypeques(shqqid)

            Case "TL"
                checkansfor_testlettypeques(shqqid)
            Case "SIM"
                checkansfor_simulatortypeques(shqqid)
            Case "SML"
                checkansfor_simlettypeques(shqqid)
            Case "DT2"
                checkansfor_dragdroptype2ques(shqqid)
            Case "DT1"
                checkansfor_dragdroptype1ques(shqqid)
            Case "DT3"
                checkansfor_dragdroptype3ques(shqqid)
            Case "SIM1"
                checkansfor_waptypeques(shqqid)
            Case "SIM2"
                checkansfor_simulator2typeques(shqqid)
        End Select
    End Sub

    Private Sub checkansfor_singletypeques(ByVal shqid As Short)
        Dim SinRst As OleDbDataReader
        Dim RstAns As OleDbDataReader
        ' Only the first correct answer returned is read, so a single-choice question is assumed
        ' to have one answer flagged CorrectAns.
        Dim scmd As New OleDbCommand("SELECT Index FROM Answers where QId = ? and CorrectAns = yes", con)
        scmd.Parameters.AddWithValue("@qid", shqid)
        SinRst = scmd.ExecuteReader
        SinRst.Read()
        Dim acmd As New OleDbCommand("SELECT Answer FROM AnsSelected where QId = ?", con)
        acmd.Parameters.AddWithValue("@qid", shqid)
        RstAns = acmd.ExecuteReader
        ' No selection counts as incorrect. Otherwise the first selected Answer is compared with
        ' the correct answer's Index; for example, correct Index 3 with selected 3 gives
        ' Incorrect=No, and selected 4 gives Yes.
        If RstAns.HasRows Then
            RstAns.Read()
            If SinRst(0) = RstAns(0) Then
                Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=No where Qid=?", con)
                cmd2.Parameters.AddWithValue("@qid", shqid)
                cmd2.ExecuteNonQuery()

            Else
                Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
                cmd2.Parameters.AddWithValue("@qid", shqid)
                cmd2.ExecuteNonQuery()
            End If
        Else
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        End If
        SinRst.Close()
        RstAns.Close()
    End Sub
    ''' <summary>
    ''' Correct only when the number of selected answers equals the number of correct answers and
    ''' every correct Index is among the selections. For example, correct {2,5} with selected {2,5}
    ''' gives No. Selected {2,4} has equal counts, but 5 is missing, so it gives Yes. Selected
    ''' {2,4,5} fails the count check (3 against 2) and also gives Yes.
    ''' </summary>
    Private Sub checkansfor_multipletypeques(ByVal shqid As Short)
        Dim chk As Boolean = True
        Dim rst As OleDbDataReader
        Dim rst1 As OleDbDataReader
        Dim cmd As New OleDbCommand("select count(*) from Answers where Qid=? and CorrectAns=Yes", con)
        cmd.Parameters.AddWithValue("@qid", shqid)
        rst = cmd.ExecuteReader
        Dim intcntanscor As Integer
        Dim intcntanssel As Integer
        If rst.HasRows Then
            rst.Read()
            intcntanscor = rst(0)
            rst.Close()
        End If
        Dim cmd1 As New OleDbCommand("select count(*) from AnsSelected where Qid=?", con)
        cmd1.Parameters.AddWithValue("@qid", shqid)
        rst = cmd1.ExecuteReader
        If rst.HasRows Then
            rst.Read()
            intcntanssel = rst(0)
            rst.Close()
        End If
        ' A count mismatch already decides the answer, so the per-answer lookups are skipped and
        ' control goes straight to the update.
        If intcntanscor <> intcntanssel Then
            chk = False
            GoTo lab1
        Else
            Dim cmd2 As New OleDbCommand("SELECT Index FROM Answers where QId = ? and CorrectAns = yes", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            rst = cmd2.ExecuteReader
            ' Each correct Index is looked up in AnsSelected, and the loop stops at the first one
            ' the candidate did not select.
            Do While rst.Read
                Dim cmd3 As New OleDbCommand("SELECT count(*) FROM AnsSelected where QId =? and Answer = ?", con)
                cmd3.Parameters.AddWithValue("@qid", shqid)
                cmd3.Parameters.AddWithValue("@answer", rst(0))
                rst1 = cmd3.ExecuteReader
                rst1.Read()
                If rst1(0) = 0 Then
                    chk = False
                    rst1.Close()
                    Exit Do
                Else
                    rst1.Close()
                End If
            Loop
        End If

lab1:
        If chk = True Then
            Dim cmd4 As New OleDbCommand("update QuestIds set Incorrect=No where Qid=?", con)
            cmd4.Parameters.AddWithValue("@qid", shqid)
            cmd4.ExecuteNonQuery()
        Else
            Dim cmd4 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
            cmd4.Parameters.AddWithValue("@qid", shqid)
            cmd4.ExecuteNonQuery()
        End If
        rst.Close()
    End Sub

    ''' <summary>
    ''' Correct when the number of sub-questions with a nonzero score equals NoofQus from
    ''' Testlet_ScmQus. For example, with NoofQus 4, four scored sub-questions give Incorrect=No,
    ''' and three give Yes.
    ''' </summary>
    Private Sub checkansfor_testlettypeques(ByVal shqid As Short)
        Dim rst As OleDbDataReader
        Dim rst1 As OleDbDataReader
        Dim cmd As New OleDbCommand("select NoofQus from Testlet_ScmQus where Qid=?", con)
        cmd.Parameters.AddWithValue("@qid", shqid)
        rst = cmd.ExecuteReader
        rst.Read()
        Dim noofqus As Integer
        noofqus = rst(0)
        rst.Close()
        Dim cmd1 As New OleDbCommand("select count(score) from Testlet_ScSubQus where Qid =? and score<>0", con)
        cmd1.Parameters.AddWithValue("@qid", shqid)
        rst1 = cmd1.ExecuteReader
        If rst1.HasRows Then
            rst1.Read()
            If rst1(0) = noofqus Then
                Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=No where Qid=?", con)
                cmd2.Parameters.AddWithValue("@qid", shqid)
                cmd2.ExecuteNonQuery()
            Else
                Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
                cmd2.Parameters.AddWithValue("@qid", shqid)
                cmd2.ExecuteNonQuery()

            End If
            rst1.Close()
        Else
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        End If

    End Sub

    ''' <summary>
    ''' Correct when every command other than 'NA' has been typed, which the code checks by
    ''' comparing two counts. For example, 3 commands with 3 typed gives Incorrect=No, and 3 with 2
    ''' typed gives Yes.
    ''' </summary>
    Private Sub checkansfor_simulatortypeques(ByVal shqid As Short)
        Dim rst1 As OleDbDataReader
        Dim rst2 As OleDbDataReader
        Dim cmd As New OleDbCommand("select count(*) FROM Simulator_commands where QId = ? and Command<>'NA'", con)
        cmd.Parameters.AddWithValue("@qid", shqid)
        rst1 = cmd.ExecuteReader()
        rst1.Read()
        Dim intnoofcmds As Integer
        intnoofcmds = rst1(0)
        rst1.Close()
        Dim cmd1 As New OleDbCommand("SELECT count(*) FROM Simulator_commands where QId = ? and CmdTyped = yes and Command<>'NA'", con)
        cmd1.Parameters.AddWithValue("@qid", shqid)
        rst2 = cmd1.ExecuteReader
        rst2.Read()
        Dim intnotyped As Integer
        intnotyped = rst2(0)
        rst2.Close()
        If (intnoofcmds = intnotyped) Then
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=No where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()

        Else
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same scored-count rule as the testlet check, on the Simlet tables. It differs in
    ''' one branch: when the count query returns no rows, it also writes "Incorrect" into grid
    ''' column 4 at m_selectedrow.
    ''' </summary>
    Private Sub checkansfor_simlettypeques(ByVal shqid As Short)
        Dim rst As OleDbDataReader
        Dim rst1 As OleDbDataReader
        Dim cmd As New OleDbCommand("select Noofqus from Simlet_Mqus where Qid=?", con)
        cmd.Parameters.AddWithValue("@qid", shqid)
        rst = cmd.ExecuteReader
        rst.Read()
        Dim noofqus As Integer
        noofqus = rst(0)
        rst.Close()
        Dim cmd1 As New OleDbCommand("select count(score) from Simlet_SubQus where Qid =? and score<>0", con)
        cmd1.Parameters.AddWithValue("@qid", shqid)
        rst1 = cmd1.ExecuteReader
        If rst1.HasRows Then
            rst1.Read()
            If rst1(0) = noofqus Then
                Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=No where Qid=?", con)
                cmd2.Parameters.AddWithValue("@qid", shqid)
                cmd2.ExecuteNonQuery()
            Else
                Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
                cmd2.Parameters.AddWithValue("@qid", shqid)
                cmd2.ExecuteNonQuery()
            End If
            rst1.Close()
        Else
            datagrdreview.Rows(m_selectedrow).Cells(4).Value = "Incorrect"
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Each DragNDrop row flagged AnsCor must have AnsSel equal to its AnsSrno. The loop stops at
    ''' the first mismatch. For example, rows (1,1) and (2,3) give Incorrect=Yes.
    ''' </summary>
    Private Sub checkansfor_dragdroptype2ques(ByVal shqid As Short)
        Dim rst As OleDbDataReader
        Dim chk As Boolean = True
        Dim cmd As New OleDbCommand("select AnsSrno,AnsSel from DragNDrop where Qid=? and AnsCor=yes", con)
        cmd.Parameters.AddWithValue("@qid", shqid)
        rst = cmd.ExecuteReader
        Do While rst.Read
            If rst("AnsSrno") <> rst("AnsSel") Then
                chk = False
                Exit Do
            End If
        Loop
        If chk = True Then
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=No where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        Else
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        End If
        rst.Close()
    End Sub

    Private Sub checkansfor_dragdroptype1ques(ByVal shqid As Short)
        Dim rst As OleDbDataReader
        Dim chk As Boolean = True
        ' Only rows with a nonzero dispcoranssrno take part, and each needs AnsSel equal to that
        ' value for the question to be correct.
        Dim cmd As New OleDbCommand("SELECT dispcoranssrno,AnsSel FROM DragDropType1 where QId = ? and dispcoranssrno<>0", con)
        cmd.Parameters.AddWithValue("@qid", shqid)
        rst = cmd.ExecuteReader()
        Do While rst.Read
            If rst("Dispcoranssrno") <> rst("AnsSel") Then
                chk = False
                Exit Do
            End If
        Loop

        If chk = True Then
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=No where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        Else
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        End If
        rst.Close()
    End Sub

    Private Sub checkansfor_dragdroptype3ques(ByVal shqid As Short)
        Dim rst As OleDbDataReader
        Dim chk As Boolean = True
        Dim cmd As New OleDbCommand("select Answer,AnsSel from DragNDrop1 where Qid=? and Answer<> 'NA'", con)
        cmd.Parameters.AddWithValue("@qid", shqid)
        rst = cmd.ExecuteReader
        Do While rst.Read
            Dim strdragdropans As String = rst("Answer")
            ' The comparison ignores case because both sides go through UCase, and a null AnsSel
            ' becomes an empty string. For example, "router" against "ROUTER" matches, while an
            ' empty slot against any answer does not.
            If UCase(IIf(IsDBNull(rst("AnsSel")), "", rst("AnsSel"))) <> UCase(strdragdropans) Then
                chk = False
                Exit Do
            End If
        Loop
        rst.Close()
        If chk = True Then
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=No where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        Else
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Compares the reference settings row (userstatus No) with the candidate's row (userstatus
    ''' Yes). Each row is flattened into its first nine columns joined with '#'.
    ''' </summary>
    Private Sub checkansfor_waptypeques(ByVal shqid As Short)
        Dim rst As OleDbDataReader
        Dim strfromusersettings As String = ""
        Dim strfromusersettings1 As String = ""
        Dim strfromrecon As String = ""
        Dim cmd As New OleDbCommand("select * from accpoint_wireless where qid=? and userstatus= No", con)
        cmd.Parameters.AddWithValue("@qid", shqid)
        rst = cmd.ExecuteReader()
        If rst.HasRows Then
            rst.Read()
            strfromusersettings = rst(6)
            ' Column index 6 of the reference row is kept on its own because it later decides
            ' whether the MAC filter list also has to match.
            strfromusersettings1 = rst(0) & "#" & rst(1) & "#" & rst(2) & "#" & rst(3) & "#" & rst(4) & "#" & rst(5) & "#" & rst(6) & "#" & rst(7) & "#" & rst(8)
        End If
        rst.Close()
        Dim cmd1 As New OleDbCommand("select * from accpoint_wireless where qid=? and userstatus= Yes", con)
        cmd1.Parameters.AddWithValue("@qid", shqid)
        rst = cmd1.ExecuteReader()
        If rst.HasRows Then
            rst.Read()
            strfromrecon = rst(0) & "#" & rst(1) & "#" & rst(2) & "#" & rst(3) & "#" & rst(4) & "#" & rst(5) & "#" & rst(6) & "#" & rst(7) & "#" & rst(8)
        Else
            Dim cmd3 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
            cmd3.Parameters.AddWithValue("@qid", shqid)
            cmd3.ExecuteNonQuery()
        End If

        ' The comparison ignores case. When the strings are equal and the reference column 6 is
        ' "Enable", the MAC filter lists must also match; with any other value, equal settings
        ' alone make the answer correct. These updates run after the one in the branch above, so
        ' theirs is the value that stays.
        If StrComp(strfromusersettings1, strfromrecon, CompareMethod.Text) = 0 Then
            If strfromusersettings = "Enable" Then
                If checkformacfilterlist(shqid) = True Then
                    Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=No where Qid=?", con)
                    cmd2.Parameters.AddWithValue("@qid", shqid)
                    cmd2.ExecuteNonQuery()
                Else
                    Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
                    cmd2.Parameters.AddWithValue("@qid", shqid)
                    cmd2.ExecuteNonQuery()
                End If
            Else
                Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=No where Qid=?", con)
                cmd2.Parameters.AddWithValue("@qid", shqid)
                cmd2.ExecuteNonQuery()
            End If
        Else
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect=Yes where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        End If
        rst.Close()
    End Sub

    ''' <summary>
    ''' Both conditions must hold for a correct answer: column index 6 of the simulator1qus row must
    ''' not be "NA", and column index 4 must equal "yes".
    ''' </summary>
    Private Sub checkansfor_simulator2typeques(ByVal shqid As Short)
        Dim rst As OleDbDataReader
        Dim strpassword As String = ""
        Dim stredited As String = ""
        '''checking 1.  whether the question is attempted or not
        Dim cmd As New OleDbCommand("select * from simulator1qus where qid=?", con)
        cmd.Parameters.AddWithValue("@qid", shqid)
        rst = cmd.ExecuteReader()
        If rst.HasRows Then
            rst.Read()
            strpassword = rst(6)
            stredited = rst(4)
        End If
        rst.Close()
        If strpassword <> "NA" And stredited = "yes" Then
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect = No where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        Else
            Dim cmd2 As New OleDbCommand("update QuestIds set Incorrect = Yes where Qid=?", con)
            cmd2.Parameters.AddWithValue("@qid", shqid)
            cmd2.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Counts the reference MAC entries (userstatus No) and the candidate's entries other than
    ''' 'NA'. Different counts give False straight away.
    ''' </summary>
    Private Function checkformacfilterlist(ByVal qqid As Integer) As Boolean
        Dim rst As OleDbDataReader
        Dim noofmacaddresses As Integer
        Dim noofrecords As Integer
        Dim strfromstng(0) As String
        Dim strfromrecon(0) As String
        checkformacfilterlist = False
        Dim cmd4 As New OleDbCommand("select count(*) from accpoint_macfilter where qid=? and userstatus=No", con)
        cmd4.Parameters.AddWithValue("@qid", qqid)
        rst = cmd4.ExecuteReader()
        If rst.HasRows = True Then
            rst.Read()
            noofmacaddresses = rst(0)
        End If
        rst.Close()


        Dim cmd8 As New OleDbCommand("select count(*) from accpoint_macfilter where qid=? and userstatus=yes and clientmacaddr <>'NA'", con)
        cmd8.Parameters.AddWithValue("@qid", qqid)
        rst = cmd8.ExecuteReader
        If rst.HasRows Then
            rst.Read()
            noofrecords = rst(0)
        End If
        rst.Close()
        ' With equal counts, each row is flattened to columns 1, 3 and 4 joined by '#'. The two
        ' lists are then compared position by position, so rows are paired in the order the
        ' readers return them.
        If noofmacaddresses = noofrecords Then
            Dim cmd As New OleDbCommand("select * from accpoint_macfilter where qid=? and userstatus=No", con)
            cmd.Parameters.AddWithValue("@qid", qqid)
            rst = cmd.ExecuteReader
            Do While rst.Read
                strfromstng(UBound(strfromstng)) = rst(1) & "#" & rst(3) & "#" & rst(4)
                ' The array grows by one after each row, so UBound ends one past the last filled
                ' slot. For example, two rows give indices 0 to 2, and the loop below checks 0 and
                ' 1.
                ReDim Preserve strfromstng(UBound(strfromstng) + 1)
            Loop
            rst.Close()
            Dim cmd1 As New OleDbCommand("select * from accpoint_macfilter where qid=? and userstatus=yes and clientmacaddr <>'NA'", con)
            cmd1.Parameters.AddWithValue("@qid", qqid)
            rst = cmd1.ExecuteReader
            Do While rst.Read
                strfromrecon(UBound(strfromrecon)) = rst(1) & "#" & rst(3) & "#" & rst(4)
                ReDim Preserve strfromrecon(UBound(strfromrecon) + 1)
            Loop
            rst.Close()
            ' With no rows on either side, the counts are 0 and 0, this loop does not run, and the
            ' result stays at its initial False.
            For i As Integer = 0 To UBound(strfromstng) - 1
                If StrComp(strfromstng(i), strfromrecon(i), CompareMethod.Text) = 0 Then
                    checkformacfilterlist = True
                Else
                    checkformacfilterlist = False
                    Exit Function

                End If
            Next i

        Else
            checkformacfilterlist = False
        End If

    End Function
    ''' <summary>
    ''' Colours the row and sets Bookmarked to Yes when BookMarkExam holds exactly one row for the
    ''' question. Otherwise it only writes Bookmarked=No.
    ''' </summary>
    Private Sub show_bookmarkquesincolor(ByVal shqqid As Short)
        Dim rst As OleDbDataReader
        Dim cmd As New OleDbCommand("SELECT count(*) FROM BookMarkExam where QId = ?", con)
        cmd.Parameters.AddWithValue("@qid", shqqid)
        rst = cmd.ExecuteReader
        rst.Read()

        If (rst(0) = 1) Then

            datagrdreview.Rows(m_selectedrow).DefaultCellStyle.BackColor = Color.MistyRose
            Dim cmd1 As New OleDbCommand("update QuestIds set Bookmarked=Yes where Qid=?", con)
            cmd1.Parameters.AddWithValue("@qid", shqqid)
            cmd1.ExecuteNonQuery()
        Else
            Dim cmd1 As New OleDbCommand("update QuestIds set Bookmarked=No where Qid=?", con)
            cmd1.Parameters.AddWithValue("@qid", shqqid)
            cmd1.ExecuteNonQuery()

        End If
        rst.Close()
    End Sub

    Private Sub datagrdreview_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles datagrdreview.CellDoubleClick
        Dim HdrInd As Integer
        ' Column 0 holds the QuestIds Index stored when the grid was filled. frmexam receives it
        ' both as mintCurQuesInd and as the argument to its navigation method.
        HdrInd = datagrdreview.CurrentRow.Cells(0).Value
        frmexam.mintCurQuesInd = HdrInd
        frmexam.procfor_datagrdreviewclk(HdrInd)
        frmexam.Show()
        ' The list closes only after frmexam has been given the index and shown. It is closed, not
        ' disposed: under Mono a modal form disposed in its loop leaves the exam window disabled.
        Me.Close()
    End Sub
    Private Sub butendexam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passes frmexam's own exit button as the sender, so the handler runs as if that button
        ' had been clicked.
        frmexam.butexit_Click(frmexam.butexit, New System.EventArgs())
    End Sub

    Private Sub cboretake_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboretake.DropDownClosed
        ' Acting on DropDownClosed means the choice is applied once the list closes. Each branch
        ' follows the same order: set its global review flag, call frmexam's matching filter
        ' method, show frmexam, close this form. Each branch then exits, so only one filter
        ' applies.
        If cboretake.SelectedIndex > -1 And cboretake.SelectedItem <> String.Empty And cboretake.SelectedItem <> "[SELECT]" Then
            If cboretake.SelectedItem = "BookMarked Questions only" Then
                gblnrevbookmarkques = True
                frmexam.review_bookmarkquesonly()
                frmexam.Show()
                Me.Close()
                Exit Sub
            End If
            If cboretake.SelectedItem = "Unanswered Questions only" Then
                gblnrevunans = True
                frmexam.review_unansquesonly()
                frmexam.Show()
                Me.Close()
                Exit Sub
            End If
            If cboretake.SelectedItem = "Incorrect Questions only" Then
                gblnrevincorrectques = True
                frmexam.review_incorrectquesonly()
                frmexam.Show()
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub cboretake_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboretake.SelectedIndexChanged
    End Sub

    Private Sub mnurevexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnurevexit.Click
        ' The user count is saved first, because Application.Exit ends the message loops and
        ' closes the forms.
        procto_saveusercount()
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Sets Attempted to Yes only. Nothing in this form sets it back to No, so once a question is
    ''' flagged attempted, later refills leave it that way.
    ''' </summary>
    Private Sub update_attemptedflag(ByVal shqqid As Short)
        'sep24,04
        Dim cmd1 As New OleDbCommand("update QuestIds set Attempted = Yes where Qid=?", con)
        cmd1.Parameters.AddWithValue("@qid", shqqid)
        cmd1.ExecuteNonQuery()
    End Sub

    Private Sub mnuabt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabt.Click
        ' Shown modally, so this form waits until the about box is closed.
        Dim cmd As New frmabout()
        cmd.ShowDialog()
    End Sub

    Private Sub mnudiscl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudiscl.Click
        Dim st As String
        ' The help file path is the application's directory plus the file name. Help opens it at
        ' the licence topic.
        st = My.Application.Info.DirectoryPath
        st = st + "\Examsim.chm"
        Help.ShowHelp(Me.ParentForm, st, HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    Private Sub mnuregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuregister.Click
        Dim frmhlp As New frmhelpregister()
        frmhlp.ShowDialog()

    End Sub

    Private Sub mnucontents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontents.Click
        Dim st As String
        ' Opens the same help file, at its table of contents instead of a topic.
        st = My.Application.Info.DirectoryPath
        st = st + "\Examsim.chm"
        Help.ShowHelp(Me.ParentForm, st, HelpNavigator.TableOfContents)
    End Sub
End Class
