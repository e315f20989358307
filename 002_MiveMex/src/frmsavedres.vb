' Lists the current candidate's saved exam results and lets the user delete a result or reopen it
' for grading. Results come from Muser_ResultsBrief when gblnmuser is True and from ResultsBrief
' otherwise. Double-clicking a row re-queries that result and stores its details in globals. It
' then clears the answer tables through delete_tableentry and replays the saved results file line
' by line. Each line goes, by its leading keyword, to a helper that inserts or updates rows, and
' frmgrade opens at the end. The helpers share intQid and strQType, so a qid line must come before
' the answer lines that belong to its question.
Imports System.Data.OleDb
Imports System.IO

Public Class frmsavedres

    ''' <summary>
    ''' Grid row index taken on double-click; it picks the same position in the re-queried result
    ''' table.
    ''' </summary>
    Dim currowind As Integer
    ''' <summary>
    ''' Question type from the latest qtype line; only "S" and "M" let ansid and selansid lines
    ''' write rows.
    ''' </summary>
    Dim strQType As String
    ''' <summary>
    ''' Question id from the latest qid line; every later insert or update uses it until the next
    ''' qid line.
    ''' </summary>
    Dim intQid As Int16
    ''' <summary>
    ''' Running Index for AnsIds rows; it counts up across all ansid lines this form instance reads.
    ''' </summary>
    Dim intansidind As Int16
    ''' <summary>
    ''' Running Index for QuestIds rows, raised once per qid line.
    ''' </summary>
    Dim intQidInd As Int16

    Private Sub getconn()

    End Sub

    ''' <summary>
    ''' Clears gblncandres only when CloseReason is UserClosing; other close reasons, such as a
    ''' Windows shutdown, leave it True.
    ''' </summary>
    Private Sub frmsavedres_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            gblncandres = False
        End If
    End Sub

    Private Sub frmsavedres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        getconn()
        ' Set True while this form is open and cleared again in FormClosing.
        gblncandres = True
        ' Reset so no file name from an earlier view is left behind until a row is opened.
        savedfile = ""
        load_results()

    End Sub

    Private Sub load_results()
        Dim strcname As String

        Dim ds As New DataSet()

        Dim adptr As OleDb.OleDbDataAdapter
        Dim intcid As Integer
        strcname = gstrcname
        intcid = gintcid
        ' The same seven columns are selected from either table, so the column setup below works
        ' in both branches.
        If gblnmuser = True Then
            ' OleDb binds "?" markers by position, so the parameter name in AddWithValue is
            ' ignored. The candidate id is joined into the text as a number, and only this branch
            ' sorts by Index.
            adptr = New OleDb.OleDbDataAdapter("SELECT CandidateName,ExamName,ExDate,ExTime,Score,Percentage,Result" & _
                                                " FROM Muser_ResultsBrief where UserName = ?" & " and [Index]=" & intcid & _
                                                " order by Index ", con)
            ' A Nothing candidate name is sent as an empty string, so the query matches no name
            ' rather than failing on a null parameter.
            adptr.SelectCommand.Parameters.AddWithValue("?", If(strcname, ""))
            adptr.Fill(ds, "Muser_ResultsBrief")
            dgsavedres.DataSource = ds.Tables("Muser_ResultsBrief")

        Else
            adptr = New OleDb.OleDbDataAdapter("SELECT CandidateName,ExamName,ExDate,ExTime,Score,Percentage,Result" & _
                                               " FROM ResultsBrief where UserName = ?" & " and [Index]= " & intcid, con)
            adptr.SelectCommand.Parameters.AddWithValue("?", If(strcname, ""))
            adptr.Fill(ds, "ResultsBrief")
            dgsavedres.DataSource = ds.Tables("ResultsBrief")

        End If
        ' Column positions follow the SELECT order: 0 CandidateName, 1 ExamName, 4 Score, 5
        ' Percentage, 6 Result. ExDate and ExTime (2 and 3) are handled by name below.
        dgsavedres.Columns(0).HeaderText = "Candidate Name"
        dgsavedres.Columns(0).Width = 100
        dgsavedres.Columns(1).HeaderText = "Exam Name"
        dgsavedres.Columns(1).Width = 250
        dgsavedres.Columns(4).HeaderText = "Score"
        dgsavedres.Columns(4).Width = 50
        dgsavedres.Columns(5).HeaderText = "Percentage"
        dgsavedres.Columns(6).HeaderText = "Result"
        dgsavedres.Columns(6).Width = 50
        Dim dateStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        dateStyle.Format = "d MMM yyyy"
        dgsavedres.Columns("ExDate").HeaderCell.Value = "Date"
        dgsavedres.Columns("ExDate").DefaultCellStyle = dateStyle

        Dim timeStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ' "h:m:s" is a 12-hour clock with no padding and no AM/PM, so 14:05:09 shows as 2:5:9.
        timeStyle.Format = "h:m:s"
        dgsavedres.Columns("ExTime").HeaderCell.Value = "Time"
        dgsavedres.Columns("ExTime").DefaultCellStyle = timeStyle
        ' Selection colours match the normal window colours, so a selected row looks like any
        ' other row.
        dgsavedres.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
        dgsavedres.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
        dgsavedres.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)

    End Sub

    Private Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click

        ' Disposes the frmexam instance if it is still alive, before leaving this screen.
        If Not frmexam.IsDisposed Then
            frmexam.Dispose()
        End If
        Dim f = New frmmode()
        f.Activate()
        Me.Close()
        ' Close has already raised FormClosing; Dispose(False) then releases only this form's
        ' unmanaged resources.
        Me.Dispose(False)


    End Sub

    Private Sub dgsavedres_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgsavedres.CellDoubleClick

        ' Only the row position is kept; the detail methods re-query the data and take the row at
        ' this same index.
        Me.currowind = Me.dgsavedres.CurrentRow.Index
        If gblnmuser = True Then
            view_muserdet()
        Else
            view_suserdet()
        End If

    End Sub

    ''' <summary>
    ''' Loads the full multi-user record for the double-clicked row and copies its name, exam, date
    ''' and time into globals. It clears the scratch tables and then replays the saved file. If
    ''' nothing is found it shows a message and returns, and no table is touched.
    ''' </summary>
    Private Sub view_muserdet()
        Dim strcname As String
        Dim strfname As String
        Dim intcid As Integer
        strcname = gstrcname
        intcid = gintcid
        Dim adptr As OleDb.OleDbDataAdapter

        ' Unlike load_results, this filters on CandidateName, and it adds PassScore, MaxScore and
        ' FileName to the columns read.
        adptr = New OleDb.OleDbDataAdapter("SELECT CandidateName,ExamName,ExDate,ExTime,Score,PassScore,MaxScore,Percentage,Result,FileName" & _
                                         " FROM Muser_ResultsBrief where CandidateName=? and [Index]=" & intcid, con)
        adptr.SelectCommand.Parameters.AddWithValue("?", If(strcname, ""))

        Dim tb1 As DataTable = New DataTable()
        adptr.Fill(tb1)
        If tb1.Rows.Count = 0 Then
            MsgBox("No results found", MsgBoxStyle.Information, "Results")
            Exit Sub
        End If
        ' FileName is the saved answers file inside the results folder, and fetchfilecontent
        ' replays it.
        strfname = tb1.Rows(Me.currowind)("FileName")
        savedfile = strfname
        ' The multi-user branch fills gstrmuser, while view_suserdet fills gstrsuser instead.
        gstrmuser = tb1.Rows(Me.currowind)("CandidateName")
        gstrExamName = tb1.Rows(Me.currowind)("ExamName")
        gstrExamDate = tb1.Rows(Me.currowind)("ExDate")
        gstrExamTime = tb1.Rows(Me.currowind)("ExTime")
        Dim intresscore As Int16 = tb1.Rows(Me.currowind)("Score")
        Dim intpscore As Int16 = tb1.Rows(Me.currowind)("PassScore")
        Dim intmscore As Int16 = tb1.Rows(Me.currowind)("MaxScore")
        Dim intpercentage As Int16 = tb1.Rows(Me.currowind)("Percentage")
        Dim strresult As String = tb1.Rows(Me.currowind)("Result")
        ' Tables must be cleared first, because the replay only inserts rows or sets values;
        ' without it, answers from a result viewed earlier would stay mixed in.
        delete_tableentry()
        fetchfilecontent(strfname)

    End Sub

    ''' <summary>
    ''' Single-user twin of view_muserdet: it reads ResultsBrief and sets gstrsuser, with the same
    ''' order of clearing and then replaying.
    ''' </summary>
    Private Sub view_suserdet()
        Dim strcname As String
        Dim strfname As String
        Dim intcid As Integer
        strcname = gstrcname
        intcid = gintcid
        Dim adptr As OleDb.OleDbDataAdapter


        adptr = New OleDb.OleDbDataAdapter("SELECT CandidateName,ExamName,ExDate,ExTime,Score,PassScore,MaxScore,Percentage,Result,FileName" & _
                                        " FROM ResultsBrief where CandidateName=? and [Index]=" & intcid, con)
        adptr.SelectCommand.Parameters.AddWithValue("?", If(strcname, ""))

        Dim tb1 As DataTable = New DataTable()
        adptr.Fill(tb1)
        If tb1.Rows.Count = 0 Then
            MsgBox("No results found", MsgBoxStyle.Information, "Results")
            Exit Sub
        End If
        ' Indexes the fresh query with the grid position; a position past the last returned row
        ' throws.
        strfname = tb1.Rows(Me.currowind)("FileName")
        savedfile = strfname
        gstrsuser = tb1.Rows(Me.currowind)("CandidateName")
        gstrExamName = tb1.Rows(Me.currowind)("ExamName")
        gstrExamDate = tb1.Rows(Me.currowind)("ExDate")
        gstrExamTime = tb1.Rows(Me.currowind)("ExTime")
        Dim intresscore As Int16 = tb1.Rows(Me.currowind)("Score")
        Dim intpscore As Int16 = tb1.Rows(Me.currowind)("PassScore")
        Dim intmscore As Int16 = tb1.Rows(Me.currowind)("MaxScore")
        Dim intpercentage As Int16 = tb1.Rows(Me.currowind)("Percentage")
        Dim strresult As String = tb1.Rows(Me.currowind)("Result")
        ' Clearing before replay keeps the answer tables limited to this one saved file.
        delete_tableentry()
        fetchfilecontent(strfname)

    End Sub

    ''' <summary>
    ''' Rebuilds the answer state in the database from a saved results file, then hands over to
    ''' frmgrade. If the file does not exist, no replay happens, but gblnResOpen is still set and
    ''' frmgrade still opens.
    ''' </summary>
    Private Sub fetchfilecontent(ByVal strfname As String)
        Dim strnline As String
        Dim fs As FileStream
        Dim sr As StreamReader
        Dim fname As String = App_path() & "\results\" & strfname

        If System.IO.File.Exists(fname) = True Then

            fs = New FileStream(fname, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(fs)
            ' Peek returns -1 at end of stream, so the loop reads every line, including blank
            ' ones, which match no branch.
            While sr.Peek() <> -1

                strnline = sr.ReadLine()
                strnline = Trim(strnline)
                ' InStr(...) = 1 means the line starts with the keyword. The comparison is
                ' case-sensitive, so "dt1ansSno" and "dtanssno" are told apart. The first matching
                ' branch wins.
                If InStr(strnline, "qid") = 1 Then
                    procto_insertqid(strnline)
                ElseIf InStr(strnline, "qtype") = 1 Then
                    Dim strarr() As String = Split(strnline, ":")
                    ' Keeps only the text between the first and second colon, trimmed; the ansid
                    ' and selansid handlers compare it with "S" and "M".
                    strQType = strarr(1)
                    strQType = Trim(strQType)
                ElseIf InStr(strnline, "unotes") = 1 Then
                    procto_insertunotes(strnline)
                ElseIf InStr(strnline, "ansid") = 1 Then
                    procto_insertansid(strnline)
                ElseIf InStr(strnline, "selansid") = 1 Then
                    procto_insertanssel(strnline)
                ElseIf InStr(strnline, "testansid") = 1 Then
                    procto_inserttestletanssel(strnline)
                ElseIf InStr(strnline, "simucmdind") = 1 Then
                    procto_insertsimucmdtyped(strnline)
                ElseIf InStr(strnline, "simletansid") = 1 Then
                    procto_insertsimletanssel(strnline)
                ElseIf InStr(strnline, "dtanssno") = 1 Then
                    proctoinsert_dragdroptype2table(strnline)
                ElseIf InStr(strnline, "dt1ansSno") = 1 Then
                    proctoinsert_dragdroptype1table(strnline)
                ElseIf InStr(strnline, "dt3ansind") = 1 Then
                    proctoinsert_dragdroptype3table(strnline)
                ElseIf InStr(strnline, "sim1field1") = 1 Then
                    proctoinsert_waptypetable(strnline)
                ElseIf InStr(strnline, "sim1macdet") = 1 Then
                    proctoinsert_macaddfiltertable(strnline)


                End If

            End While
            ' Only the reader is closed here; it closes the FileStream it wraps as well.
            sr.Close()


        End If
        ' Flag set before frmgrade is shown; it is set even when the file was missing.
        gblnResOpen = True
        Dim f = New frmgrade()
        f.Show()
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Stores the trimmed text between the first and second colon as the note for the current
    ''' intQid. Any text after a second colon in the line is dropped.
    ''' </summary>
    Private Sub procto_insertunotes(ByVal strnline As String)
        Dim strarr() As String = Split(strnline, ":")
        strarr(1) = Trim(strarr(1))
        Dim strnote As String = strarr(1)
        strnote = IIf(IsDBNull(strnote), "NA", strnote)
        Dim ccmd As OleDbCommand = New OleDbCommand("INSERT INTO User_Notes(notesfor_ques,Qid)" & _
                                                    "VALUES (?," & intQid & ")", con)
        ccmd.Parameters.AddWithValue("?", strnote)
        ccmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Starts a new question: the value after the colon becomes intQid. For example, "qid: 12" with
    ''' intQidInd at 0 inserts QuestIds (1, 12). A value outside the Int16 range or not numeric
    ''' throws.
    ''' </summary>
    Private Sub procto_insertqid(ByVal strnline As String)
        Dim strarr() As String = Split(strnline, ":")
        Dim ccmd As OleDbCommand
        strarr(1) = Trim(strarr(1))
        intQid = CType(strarr(1), Int16)
        intQidInd = intQidInd + 1S
        ccmd = New OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (" & intQidInd & "," & intQid & ")", con)
        ccmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Converts the answer id before checking the type, so a non-numeric value throws even for
    ''' other types. intansidind rises for every ansid line, yet a row is written only for "S" or
    ''' "M" questions, so gaps can appear in Index.
    ''' </summary>
    Private Sub procto_insertansid(ByVal strnline As String)

        Dim strarr() As String = Split(strnline, ":")
        strarr(1) = Trim(strarr(1))
        Dim intansid As Int16 = CType(strarr(1), Int16)
        intansidind = intansidind + 1S
        Dim ccmd As OleDbCommand
        If strQType = "S" Or strQType = "M" Then
            ' For example, with intansidind now 3, answer id 7 and intQid 12, this inserts AnsIds
            ' (3, 7, 12).
            ccmd = New OleDbCommand("INSERT INTO AnsIds ([Index],AnsId,Qid) VALUES (" & intansidind & "," & intansid & "," & intQid & ")", con)
        Else
            Exit Sub
        End If
        ccmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Records one selected answer for the current question, again only for "S" or "M" types; each
    ''' selansid line adds its own row.
    ''' </summary>
    Private Sub procto_insertanssel(ByVal strnline As String)

        Dim strarr() As String = Split(strnline, ":")
        strarr(1) = Trim(strarr(1))
        Dim intanssel As Int16 = CType(strarr(1), Int16)
        Dim ccmd As OleDbCommand
        If strQType = "S" Or strQType = "M" Then
            ccmd = New OleDbCommand("INSERT INTO AnsSelected (QId,Answer) VALUES (" & intQid & "," & intanssel & ")", con)
        Else
            Exit Sub
        End If
        ccmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Line has three "#"-separated parts, each "key:value", and only the value after each part's
    ''' first colon is used. With values 3, 2 and 1 the update sets AnsSel=1 where Qid=intQid,
    ''' SubQid=2 and AnsId=3. Fewer than three parts throws IndexOutOfRange.
    ''' </summary>
    Private Sub procto_inserttestletanssel(ByVal strnline As String)
        Dim strarr() As String = Split(strnline, "#")
        Dim st As String = strarr(0)
        Dim sc As String = strarr(1)
        Dim sa As String = strarr(2)
        Dim intansid As Int16
        Dim intanssel As Int16
        Dim intSubQid As Int16
        Dim starr() As String = Split(st, ":")
        Dim scarr() As String = Split(sc, ":")
        Dim saarr() As String = Split(sa, ":")

        starr(1) = Trim(starr(1))
        intansid = CType(starr(1), Int16)
        scarr(1) = Trim(scarr(1))
        intSubQid = CType(scarr(1), Int16)
        saarr(1) = Trim(saarr(1))
        intanssel = CType(saarr(1), Int16)
        Dim ccmd As OleDbCommand
        ' An update, not an insert: the Testlet_ScAns rows must already exist, and
        ' delete_tableentry has just reset their AnsSel to 0.
        ccmd = New OleDbCommand("update Testlet_ScAns set AnsSel=" & intanssel & " where Qid=" & intQid & " and SubQid=" & intSubQid & " and AnsId=" & intansid, con)

        ccmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Same three-part layout as the testlet handler (answer id, sub-question id, selection),
    ''' applied to Simlet_Ans rows that delete_tableentry reset to 0.
    ''' </summary>
    Private Sub procto_insertsimletanssel(ByVal strnline As String)
        Dim strarr() As String = Split(strnline, "#")
        Dim st As String = strarr(0)
        Dim sc As String = strarr(1)
        Dim sa As String = strarr(2)
        Dim intansid As Int16
        Dim intanssel As Int16
        Dim intSubQid As Int16
        Dim starr() As String = Split(st, ":")
        Dim scarr() As String = Split(sc, ":")
        Dim saarr() As String = Split(sa, ":")

        starr(1) = Trim(starr(1))
        intansid = CType(starr(1), Int16)
        scarr(1) = Trim(scarr(1))
        intSubQid = CType(scarr(1), Int16)
        saarr(1) = Trim(saarr(1))
        intanssel = CType(saarr(1), Int16)
        Dim ccmd As OleDbCommand
        ccmd = New OleDbCommand("update Simlet_Ans set AnsSel=" & intanssel & " where Qid=" & intQid & " and SubQid=" & intSubQid & " and AnsId=" & intansid, con)

        ccmd.ExecuteNonQuery()

    End Sub

    Private Sub procto_insertsimucmdtyped(ByVal strnline As String)
        Dim strarr() As String = Split(strnline, ":")
        ' This local hides the field of the same name, so reading a simucmdind line leaves the
        ' QuestIds counter unchanged.
        Dim intQidInd As Int16
        strarr(1) = Trim(strarr(1))
        intQidInd = CType(strarr(1), Int16)

        Dim ccmd As OleDbCommand
        ' Marks one command as typed: "simucmdind: 4" sets CmdTyped to yes on the row with Index 4
        ' of the current question.
        ccmd = New OleDbCommand("UPDATE Simulator_Commands SET CmdTyped  = yes where QId = " & intQid & " and Index = " & intQidInd, con)

        ccmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Three "#" parts give, in order, the answer serial number, the selected value and the AnsRand
    ''' value for a DragNDrop row of the current question.
    ''' </summary>
    Private Sub proctoinsert_dragdroptype2table(ByVal strnline As String)

        Dim strarr() As String = Split(strnline, "#")
        Dim st As String = strarr(0)
        Dim sc As String = strarr(1)
        Dim sa As String = strarr(2)
        Dim intansid As Int16
        Dim intanssel As Int16
        Dim intanssnsel As Int16
        Dim starr() As String = Split(st, ":")
        Dim scarr() As String = Split(sc, ":")
        Dim saarr() As String = Split(sa, ":")

        starr(1) = Trim(starr(1))
        intansid = CType(starr(1), Int16)
        scarr(1) = Trim(scarr(1))
        intanssel = CType(scarr(1), Int16)
        saarr(1) = Trim(saarr(1))
        intanssnsel = CType(saarr(1), Int16)
        Dim ccmd As OleDbCommand
        ccmd = New OleDbCommand("update DragNDrop set AnsSel=" & intanssel & ",AnsRand=" & intanssnsel & " where Qid=" & intQid & " and AnsSrno=" & intansid, con)
        ccmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Same three-part layout as the type-2 handler, but it writes DragDropType1 and its AnsSrNo
    ''' and AnsRnd columns.
    ''' </summary>
    Private Sub proctoinsert_dragdroptype1table(ByVal strnline As String)
        Dim strarr() As String = Split(strnline, "#")
        Dim st As String = strarr(0)
        Dim sc As String = strarr(1)
        Dim sa As String = strarr(2)
        Dim intansid As Int16
        Dim intanssel As Int16
        Dim intanssnsel As Int16
        Dim starr() As String = Split(st, ":")
        Dim scarr() As String = Split(sc, ":")
        Dim saarr() As String = Split(sa, ":")

        starr(1) = Trim(starr(1))
        intansid = CType(starr(1), Int16)
        scarr(1) = Trim(scarr(1))
        intanssel = CType(scarr(1), Int16)
        saarr(1) = Trim(saarr(1))
        intanssnsel = CType(saarr(1), Int16)
        Dim ccmd As OleDbCommand
        ccmd = New OleDbCommand("update DragDropType1 set AnsSel=" & intanssel & ",AnsRnd=" & intanssnsel & " where Qid=" & intQid & " and AnsSrNo=" & intansid, con)
        ccmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Two "#" parts: the first is the numeric AnsInd, the second is kept as text and bound as a
    ''' parameter into DragNDrop1.AnsSel.
    ''' </summary>
    Private Sub proctoinsert_dragdroptype3table(ByVal strnline As String)
        Dim strarr() As String = Split(strnline, "#")
        Dim st As String = strarr(0)
        Dim sc As String = strarr(1)
        Dim intansind As Int16
        Dim intanssel As String
        Dim starr() As String = Split(st, ":")
        Dim scarr() As String = Split(sc, ":")
        starr(1) = Trim(starr(1))
        intansind = CType(starr(1), Int16)
        scarr(1) = Trim(scarr(1))
        intanssel = scarr(1)
        Dim ccmd As OleDbCommand

        ccmd = New OleDbCommand("update DragNDrop1 set AnsSel=? where Qid=" & intQid & " and AnsInd=" & intansind, con)
        ccmd.Parameters.AddWithValue("?", intanssel)
        ccmd.ExecuteNonQuery()
    End Sub

    Private Sub proctoinsert_waptypetable(ByVal strnline As String)
        Dim strarr() As String = Split(strnline, ":")
        ' A line with no colon has nothing to store and is skipped.
        If UBound(strarr) = 0 Then
            Exit Sub
        End If

        ' The part after the first colon must split into at least nine "#" fields, or the loop
        ' below throws IndexOutOfRange.
        Dim strarr1() As String = Split(Trim(strarr(1)), "#")

        Dim ccmd As OleDbCommand
        ' Nine "?" markers are filled in order from wireless_conf to wireless_secpass. qid comes
        ' from intQid, and userstatus is the joined text of True, which marks the row for removal
        ' by delete_tableentry.
        ccmd = New OleDbCommand("insert into accpoint_wireless(wireless_conf,wireless_netmode,wireless_netname,wireless_channel,wireless_broadcast," & _
                                "wireless_secmode,wireless_macfilter,hostname,wireless_secpass,qid,userstatus) values(?," & _
                                "?,?,?" & _
                                                                  ",?,?,?,?," & _
                                                                  "?," & intQid & "," & True & ")", con)
        For i As Integer = 0 To 8
            ccmd.Parameters.AddWithValue("?", strarr1(i))
        Next
        ccmd.ExecuteNonQuery()


    End Sub

    ''' <summary>
    ''' Everything between the first and the last "#" is one client entry of the form
    ''' mac-permit-deny. For "sim1macdet#aa-1-0#bb-0-1#" the UBound is 3, so entries 1 and 2 are
    ''' copied and two rows are inserted, both with devname AP1.
    ''' </summary>
    Private Sub proctoinsert_macaddfiltertable(ByVal strnline As String)
        Dim strarr() As String = Split(strnline, "#")
        Dim intmaccount As Integer = 0
        Dim strmacaddr() As String
        Dim strrights() As String
        Dim strdevname As String = "AP1"
        ReDim strmacaddr(0)
        intmaccount = UBound(strarr) - 1
        For i As Integer = 1 To intmaccount
            strmacaddr((UBound(strmacaddr))) = strarr(i)
            ' Growing the array after each copy leaves one unused slot at the end, which is why
            ' the next loop stops at UBound - 1.
            ReDim Preserve strmacaddr(UBound(strmacaddr) + 1)
        Next
        intmaccount = UBound(strmacaddr) - 1
        For i As Integer = 0 To intmaccount

            ' Split on "-": part 0 goes to clientmacaddr, part 1 to permit and part 2 to deny. An
            ' entry with fewer than three parts throws.
            strrights = Split(strmacaddr(i), "-")

            Dim ccmd As OleDbCommand
            ccmd = New OleDbCommand("insert into accpoint_macfilter(devname,clientmacaddr,permit,deny,qid,userstatus) values('" & strdevname & "',?," & _
                                    "?,?," & intQid & "," & True & ")", con)
            ccmd.Parameters.AddWithValue("?", strrights(0))
            ccmd.Parameters.AddWithValue("?", strrights(1))
            ccmd.Parameters.AddWithValue("?", strrights(2))
            ccmd.ExecuteNonQuery()
        Next

    End Sub
    ''' <summary>
    ''' Resets all scratch answer tables before a replay. QuestIds, AnsIds, AnsSelected and
    ''' User_Notes are emptied. The answer columns in Testlet_ScAns, Simulator_commands, Simlet_Ans,
    ''' DragNDrop and DragNDrop1 are reset in place, since the replay only updates those rows. The
    ''' two access-point tables lose only their userstatus=True rows, which are the ones the replay
    ''' inserts.
    ''' </summary>
    Private Sub delete_tableentry()

        Dim delQidtxt As OleDbCommand = New OleDbCommand("DELETE * from QuestIds", con)
        delQidtxt.ExecuteNonQuery()
        Dim delansidtxt As OleDbCommand = New OleDbCommand("DELETE * from AnsIds", con)
        delansidtxt.ExecuteNonQuery()
        Dim delanssel As OleDbCommand = New OleDbCommand("DELETE * from AnsSelected", con)
        delanssel.ExecuteNonQuery()
        Dim user_notes As OleDbCommand = New OleDbCommand("delete * from User_Notes", con)
        user_notes.ExecuteNonQuery()

        Dim tstout As OleDbCommand = New OleDbCommand("update Testlet_ScAns set AnsSel=0", con)
        tstout.ExecuteNonQuery()

        Dim ctyout As OleDbCommand = New OleDbCommand("update Simulator_commands set CmdTyped=No", con)
        ctyout.ExecuteNonQuery()

        Dim slout As OleDbCommand = New OleDbCommand("update Simlet_Ans set AnsSel=0", con)
        slout.ExecuteNonQuery()

        Dim d2out As OleDbCommand = New OleDbCommand("update DragNDrop set AnsSel=0", con)
        d2out.ExecuteNonQuery()

        Dim d1out As OleDbCommand = New OleDbCommand("update DragNDrop1 set AnsSel=null", con)
        d1out.ExecuteNonQuery()

        Dim wlout As OleDbCommand = New OleDbCommand("DELETE * from accpoint_wireless where userstatus=True", con)
        wlout.ExecuteNonQuery()

        Dim mfout As OleDbCommand = New OleDbCommand("DELETE * from accpoint_macfilter where userstatus=True", con)
        mfout.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Deletes each selected result: its saved file, its summary rows and its grid row. If no row
    ''' is selected, the user is told to pick one.
    ''' </summary>
    Private Sub butdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butdelete.Click
        Dim inti As Integer
        Dim currow As Integer = -1
        Dim deletecmd As OleDbCommand
        If Me.dgsavedres.Rows.Count = 0 Then
            MsgBox("No results to delete")
            Exit Sub
        End If
        If MsgBox("Do you want to delete a row", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The upper bound is fixed when the loop starts, while Rows.Remove shrinks the collection,
        ' so the inti < Count check below stops an out-of-range access.
        For inti = 0 To Me.dgsavedres.Rows.Count - 1

            If inti < Me.dgsavedres.Rows.Count Then
                If Me.dgsavedres.Rows(inti).Selected = True Then
                    Dim inttemp = Me.dgsavedres.CurrentRow.Index
                    currow = inti
                    Dim reader As OleDbDataReader
                    If gblnmuser = True Then

                        ' The file name is looked up with the same candidate and id filter as the
                        ' detail view, and only the first record returned is read.
                        deletecmd = New OleDbCommand("select FileName FROM Muser_ResultsBrief where CandidateName=? and [Index]=" & gintcid, con)
                    Else
                        deletecmd = New OleDbCommand("select FileName FROM ResultsBrief where CandidateName=? and [Index]=" & gintcid, con)

                    End If
                    deletecmd.Parameters.AddWithValue("?", If(gstrcname, ""))
                    reader = deletecmd.ExecuteReader()
                    reader.Read()
                    ' If no record matched, this read fails, because Read returned False before
                    ' the column was accessed.
                    Dim strfname As String = reader("FileName")
                    reader.Close()
                    Dim fname As String = App_path() & "\results\" & strfname
                    If System.IO.File.Exists(fname) = True Then
                        ' The file is removed only if it exists, so a missing file does not stop
                        ' the row deletion.
                        System.IO.File.Delete(fname)
                    End If
                    If gblnmuser = True Then
                        ' Deleting by FileName removes every summary row that points at the same
                        ' file.
                        deletecmd = New OleDbCommand("DELETE from Muser_ResultsBrief where FileName = ? ", con)
                        deletecmd.Parameters.AddWithValue("?", strfname)
                        deletecmd.ExecuteNonQuery()

                    Else
                        deletecmd = New OleDbCommand("DELETE from ResultsBrief where FileName = ? ", con)
                        deletecmd.Parameters.AddWithValue("?", strfname)
                        deletecmd.ExecuteNonQuery()

                    End If
                    Me.dgsavedres.Rows.Remove(Me.dgsavedres.Rows(inti))

                End If
            End If
        Next
        ' currow stays -1 when no row was selected, so the loop made no change.
        If currow = -1 Then
            MsgBox("Please select a row to delete")
        End If
    End Sub
End Class
