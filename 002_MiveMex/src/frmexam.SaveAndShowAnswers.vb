Imports System.Data.OleDb
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    Private Sub save_multiplechoiceans()


        Dim i, anssel As Integer
        Dim cmd As OleDbCommand
        ' Earlier selections are deleted first, so unchecked options disappear and no rows remain
        ' when nothing is checked.
        cmd = New OleDbCommand("DELETE * from AnsSelected where QId = " & gintqid, con)
        cmd.ExecuteNonQuery()

        For i = 0 To intansopt - 1 'checks for all the selected chkbox options and insert into ansselected table using ID of the options store in .tag property of options
            If chkmcma(i).CheckState = CheckState.Checked Then
                ' Tag holds the option's answer ID, not its display position.
                anssel = chkmcma(i).Tag
                cmd = New OleDbCommand("INSERT INTO AnsSelected (QId,Answer) VALUES (" & gintqid & "," & anssel & ")", con)
                cmd.ExecuteNonQuery()
            End If
        Next i

    End Sub

    Private Sub save_Testlettypequesans()
        Dim i, anssel As Integer

        ' The sub-question's stored selection is cleared first, so an option changed or unticked
        ' since it was stored does not stay selected.
        Dim cmdclr As New OleDbCommand("update Testlet_ScAns set AnsSel=0 where Qid=? and SubQid=?", con)
        cmdclr.Parameters.AddWithValue("@Qid", gintqid)
        cmdclr.Parameters.AddWithValue("@SubQid", scsubqid)
        cmdclr.ExecuteNonQuery()

        If subqtype = "S" Then 'if subquestion type is single choice

            For i = 0 To UBound(rdotestsim) 'Check which of the answer is selected of all the radio option array rdotestsim and store that answer selected
                If rdotestsim(i).Checked Then
                    anssel = Val(rdotestsim(i).Tag)
                    ' AnsSel is set to the option's own AnsId, and only on the selected option's
                    ' row. Val turns a non-numeric Tag into 0.
                    Dim cmd = New OleDbCommand("update Testlet_ScAns set AnsSel =" & anssel & " where Qid=" & gintqid & " and SubQid = " & scsubqid & " and AnsId=" & anssel, con)
                    cmd.ExecuteNonQuery()
                End If

            Next

        ElseIf subqtype = "M" Then 'if subquestion type is multiple choice

            For i = 0 To UBound(chktestsim) 'Check which of the answer is selected of all the option array chktestsim and store that answer selected
                If chktestsim(i).CheckState = CheckState.Checked Then
                    anssel = Val(chktestsim(i).Tag)
                    Dim cmd = New OleDbCommand("update Testlet_ScAns set AnsSel =" & anssel & " where Qid=" & gintqid & " and SubQid = " & scsubqid & " and AnsId=" & anssel, con)
                    cmd.ExecuteNonQuery()
                End If
            Next

        End If

        ' The score is recomputed on every save, so the stored score follows the latest selection.
        calculate_testletscore()

    End Sub
    Private Sub calculate_testletscore()

        Dim rdr, rdr1 As OleDbDataReader
        Dim score, cansid, csansel As Integer
        If subqtype = "S" Then 'single choice

            Dim cmd As OleDbCommand = New OleDbCommand("select AnsId,AnsSel from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and CorrectAns =Yes", con)
            rdr = cmd.ExecuteReader
            If rdr.HasRows Then
                rdr.Read()
                cansid = rdr.Item(0)
                csansel = rdr.Item(1)
                ' save_Testlettypequesans writes AnsSel equal to AnsId, so the two match only when
                ' the correct option was saved as selected. With no correct row, score stays 0 and
                ' 0 is still written.
                If cansid = csansel Then
                    score = 1
                Else
                    score = 0
                End If
            End If
            cmd = New OleDbCommand("update Testlet_ScsubQus set score=" & score & " where Qid=" & gintqid & " and SubQid=" & scsubqid, con)
            cmd.ExecuteNonQuery()
            rdr.Close()

        ElseIf subqtype = "M" Then 'multiple choice

            Dim cmd As OleDbCommand = New OleDbCommand("select AnsId,AnsSel from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and CorrectAns =Yes", con)
            rdr = cmd.ExecuteReader
            ' Score starts at 1 and drops to 0 at the first correct option whose AnsSel is 0. Only
            ' correct options are checked, and a sub-question with no correct rows scores 1.
            score = 1
            While rdr.Read

                Dim cmd1 As OleDbCommand = New OleDbCommand("select count(*) from Testlet_ScAns where Qid=" & gintqid & "and SubQid=" & scsubqid & " and AnsId= " & rdr.Item(0) & " and AnsSel<>0", con)
                rdr1 = cmd1.ExecuteReader
                rdr1.Read()
                If rdr1.Item(0) = 0 Then
                    score = 0
                    rdr1.Close()
                    Exit While
                End If
                rdr1.Close()
            End While

            cmd = New OleDbCommand("update Testlet_ScsubQus set score=" & score & " where Qid=" & gintqid & " and SubQid=" & scsubqid, con)
            cmd.ExecuteNonQuery()
            rdr.Close()

        End If

    End Sub

    Private Sub save_Simlettypequesans()

        Dim i, anssel As Integer

        Dim cmdclr As New OleDbCommand("update Simlet_Ans set AnsSel=0 where Qid=? and SubQid=?", con)
        cmdclr.Parameters.AddWithValue("@Qid", gintqid)
        cmdclr.Parameters.AddWithValue("@SubQid", simsubqid)
        cmdclr.ExecuteNonQuery()

        If simsubqtyp = "S" Then 'if subquestion type is single choice

            For i = 0 To UBound(rdotestsim) 'Check which of the answer is selected of all the radio option array rdotestsim and store that answer selected
                If rdotestsim(i).Checked Then
                    anssel = Val(rdotestsim(i).Tag)
                    ' AnsSel is set to the option's AnsId, which the simlet scoring compares
                    ' against.
                    Dim cmd = New OleDbCommand("update Simlet_Ans set AnsSel =" & anssel & " where Qid=" & gintqid & " and SubQid = " & simsubqid & " and AnsId=" & anssel, con)
                    cmd.ExecuteNonQuery()
                End If

            Next

        ElseIf simsubqtyp = "M" Then 'if subquestion type is multiple choice

            For i = 0 To UBound(chktestsim) 'Check which of the answer is selected of all the option array chktestsim and store that answer selected
                If chktestsim(i).CheckState = CheckState.Checked Then
                    anssel = Val(chktestsim(i).Tag)
                    Dim cmd = New OleDbCommand("update Simlet_Ans set AnsSel =" & anssel & " where Qid=" & gintqid & " and SubQid = " & simsubqid & " and AnsId=" & anssel, con)
                    cmd.ExecuteNonQuery()
                End If
            Next

        End If

        ' The simlet score is refreshed after every save.
        calculate_simletscore()

    End Sub
    Private Sub calculate_simletscore()


        Dim rdr, rdr1 As OleDbDataReader
        Dim score, cansid, csansel As Integer
        If simsubqtyp = "S" Then 'single choice

            Dim cmd As OleDbCommand = New OleDbCommand("select AnsId,AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and CorrectAns =Yes", con)
            rdr = cmd.ExecuteReader
            If rdr.HasRows Then
                rdr.Read()
                cansid = rdr.Item(0)
                csansel = rdr.Item(1)
                ' Same rule as the testlet single-choice score, applied to Simlet_Ans and
                ' Simlet_SubQus.
                If cansid = csansel Then
                    score = 1
                Else
                    score = 0
                End If
            End If
            cmd = New OleDbCommand("update Simlet_SubQus set score=" & score & " where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
            cmd.ExecuteNonQuery()
            rdr.Close()

        ElseIf simsubqtyp = "M" Then 'multiple choice

            Dim cmd As OleDbCommand = New OleDbCommand("select AnsId,AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and CorrectAns =Yes", con)
            rdr = cmd.ExecuteReader
            ' Same all-correct-options rule as the testlet multiple-choice score.
            score = 1
            While rdr.Read

                Dim cmd1 As OleDbCommand = New OleDbCommand("select count(*) from Simlet_Ans where Qid=" & gintqid & "and SubQid=" & simsubqid & " and AnsId= " & rdr.Item(0) & " and AnsSel<>0", con)
                rdr1 = cmd1.ExecuteReader
                rdr1.Read()
                If rdr1.Item(0) = 0 Then
                    score = 0
                    rdr1.Close()
                    Exit While
                End If
                rdr1.Close()
            End While

            cmd = New OleDbCommand("update Simlet_SubQus set score=" & score & " where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
            cmd.ExecuteNonQuery()
            rdr.Close()

        End If
    End Sub

    Private Sub save_dragtype2ans()

        Dim tagval As Short
        Dim tagvalstatic As Short
        Dim svans, svdragans As String
        Dim rdr As OleDbDataReader

        tagvalstatic = 0

        ' Rows are paired with lbldragtype2ans by read position, so their count must not exceed
        ' the number of labels.
        Dim cmd = New OleDbCommand("Select AnsSrno,Question from DragNDrop where QID=" & gintqid & " and Quesctlvisible=yes", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then

            While rdr.Read
                tagval = Val(lbldragtype2ans(tagvalstatic).Tag)
                svdragans = Trim(lbldragtype2ans(tagvalstatic).Text)
                svans = rdr("Question")

                svans = Trim(svans)

                If svdragans = svans Then
                    'update the answer submitted to the table
                    Dim cmd1 = New OleDbCommand("update DragNDrop set AnsSel=" & rdr.Item("AnsSrno") & " where QID=" & gintqid & " and AnsSrno=" & tagvalstatic + 1, con)
                    cmd1.ExecuteNonQuery()
                ElseIf svdragans <> rdr("Question") Then
                    Dim cmd1 = New OleDbCommand("update DragNDrop set AnsSel=" & tagval & " where QID=" & gintqid & " and AnsSrno=" & tagvalstatic + 1, con)
                    cmd1.ExecuteNonQuery()
                End If
                tagvalstatic = tagvalstatic + 1
            End While

        End If
        rdr.Close()

    End Sub

    Private Sub save_dragtype3ans()
        Dim strdragans As String
        Dim ctr As Integer
        ' Exactly ten labels are examined, and hidden ones are skipped.
        For ctr = 0 To 9
            If lbldragtype2ans(ctr).Visible Then
                strdragans = lbldragtype2ans(ctr).Text
                ' Empty labels are not written, so their stored Anssel is left unchanged.
                If strdragans <> "" Then
                    Dim cmd As OleDbCommand
                    ' The answer text goes in as a parameter. AnsInd is 1-based, so label 0 maps
                    ' to AnsInd 1.
                    cmd = New OleDbCommand("update DragNDrop1 set Anssel=? where Qid=" & gintqid & " and AnsInd=" & ctr + 1, con)
                    cmd.Parameters.AddWithValue("@Anssel", strdragans)
                    cmd.ExecuteNonQuery()
                End If
            End If
        Next


    End Sub

    Private Sub insert_bookmarktable()

        If chkbookmarkques.CheckState = CheckState.Checked Then
            'if tick mark is set in bookmark checkbox then look for whether the question id is already in the table			

            Dim cmd = New OleDbCommand("SELECT count(*) FROM BookMarkExam where QId = " & gintqid, con)
            Dim rdr = cmd.ExecuteReader
            rdr.Read()
            ' The count check keeps a question from being bookmarked twice.
            If rdr.Item(0) = 0 Then 'if not insert else do not insert
                cmd = New OleDbCommand("INSERT INTO BookMarkExam (QId) VALUES (" & gintqid & ")", con)
                cmd.ExecuteNonQuery()
            End If
            rdr.Close()
        ElseIf chkbookmarkques.CheckState = CheckState.Unchecked Then
            'if question is removed then remove from the table
            Dim cmd = New OleDbCommand("Delete from BookMarkExam where QId = " & gintqid, con)
            cmd.ExecuteNonQuery()
            chkbookmarkques.CheckState = CheckState.Unchecked
        End If

    End Sub

    Private Sub dispdefaultansfor_dragtype2ques()
        'this sub displays the default answers for drop box
        Dim ans As String
        Dim ctr As Integer
        Dim rdr As OleDbDataReader

        ' Ordered by AnsSrno so label k shows the k-th answer, matching how save_dragtype2ans
        ' numbers rows.
        Dim cmd As OleDbCommand = New OleDbCommand("select * from DragNDrop where Qid=" & gintqid & " and Ansctlvisible=yes order by AnsSrno", con)
        rdr = cmd.ExecuteReader

        ctr = 0
        While rdr.Read

            ans = rdr("Answer")


            If lbldragtype2ans(ctr).Visible = False Then
                lbldragtype2ans(ctr).Visible = True
                lbldragtype2ans(ctr).Text = ""
            End If

            lbldragtype2ans(ctr).Text = ans
            ' A Tag of 0 marks a label whose answer has not been placed.
            lbldragtype2ans(ctr).Tag = 0

            lbldragtype2ans(ctr).BackColor = Color.LightGray
            ctr = ctr + 1
        End While
        rdr.Close()

        ' The stored selections are reset to 0 so the database matches the labels just reset to
        ' their default answers.
        cmd = New OleDbCommand("update DragnDrop set AnsSel=0 where Qid=" & gintqid & " and Ansctlvisible=yes", con)
        cmd.ExecuteNonQuery()

        ' Tooltips are set after the label texts change so they show the new text.
        settooltipfordragtypeanswers()

    End Sub

    Private Sub dispdefaultansfor_dragtype3ques()
        'clears all the labels in drag and drop type 3
        Dim ctr As Integer
        For ctr = 0 To 9
            If lbldragtype2ans(ctr).Visible Then
                ' Only the visible labels are cleared.
                lbldragtype2ans(ctr).Text = ""
                lbldragtype2ans(ctr).BackColor = Color.LightGray
            End If
        Next
        ' The stored answers are cleared too: save_dragtype3ans does not write empty labels, so they
        ' would otherwise come back.
        Dim cmd As New OleDbCommand("update DragNDrop1 set AnsSel=Null where Qid=?", con)
        cmd.Parameters.AddWithValue("@Qid", gintqid)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub show_singletypeans()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("SELECT [Index] FROM Answers WHERE QId = " & gintqid & " and CorrectAns = yes ", con)
        Dim rdr, rdr1 As OleDbDataReader
        Dim i As Integer

        i = 0
        rdr = cmd.ExecuteReader
        While rdr.Read 'if correct answer exists update the option selected by the student to ansselected table
            ' The position of the correct AnsId among the AnsIds rows is used as the index into
            ' rdomcsa and lblmcsaans.
            cmd = New OleDbCommand("select AnsId FROM AnsIds WHERE Qid = " & gintqid, con)
            rdr1 = cmd.ExecuteReader
            While rdr1.Read
                If rdr1.Item(0) = rdr.Item(0) Then
                    rdomcsa(i).Checked = True
                    lblmcsaans(i).BackColor = Color.PaleGreen
                    ' The panel scrolls to the bottom only when both flags are False and the
                    ' option extends past the panel's height.
                    If gblnResOpen = False And gblnrevbutclk = False Then
                        If rdomcsa(i).Top + rdomcsa(i).Height > panelques.Height Then
                            panelques.VerticalScroll.Value = panelques.VerticalScroll.Maximum
                        End If
                    End If
                    Exit While
                End If
                i = i + 1
            End While
            rdr1.Close()
            ' Only the first correct answer is shown for a single-answer question.
            Exit While
        End While
        rdr.Close()

    End Sub


    Private Function checksingtypeansin_resmode(ByVal anssel As Integer) As Boolean
        Dim cmd = New OleDbCommand("SELECT Index FROM Answers where QId = " & gintqid & " and CorrectAns = yes", con)
        Dim rdr = cmd.ExecuteReader
        ' Only the first correct row is compared. At least one correct row must exist, or reading
        ' Item fails.
        rdr.Read()

        If rdr.Item(0) = anssel Then
            checksingtypeansin_resmode = True
        Else
            checksingtypeansin_resmode = False
        End If
        rdr.Close()
    End Function
    Private Function checkmultipletypeansin_resmode(ByVal anssel As Integer) As Boolean
        ' True only when anssel is one of the correct indexes.
        Dim cmd = New OleDbCommand("SELECT Index FROM Answers where QId = " & gintqid & " and CorrectAns = yes and Index=" & anssel, con)
        Dim rdr = cmd.ExecuteReader

        If rdr.HasRows = True Then
            checkmultipletypeansin_resmode = True
        Else
            checkmultipletypeansin_resmode = False
        End If
        rdr.Close()
    End Function

    Private Sub show_multipletypeans()


        Dim i As Integer
        Dim rdr, rdr1 As OleDbDataReader
        ' All boxes are cleared first so that only correct options end up checked.
        For i = 0 To UBound(chkmcma)
            chkmcma(i).CheckState = CheckState.Unchecked
        Next

        Dim cmd As OleDbCommand = New OleDbCommand("SELECT [Index] FROM Answers WHERE QId = " & gintqid & " and CorrectAns = yes ", con)
        rdr = cmd.ExecuteReader


        While rdr.Read 'if more than one correct answer update all 
            ' The position restarts for each correct answer, because AnsIds is read again from its
            ' first row.
            i = 0

            cmd = New OleDbCommand("select AnsId FROM AnsIds WHERE Qid = " & gintqid, con)
            rdr1 = cmd.ExecuteReader
            While rdr1.Read
                If rdr1.Item(0) = rdr.Item(0) Then
                    chkmcma(i).CheckState = CheckState.Checked
                    lblmcsaans(i).BackColor = Color.PaleGreen
                    If gblnResOpen = False And gblnrevbutclk = False Then
                        If chkmcma(i).Top + chkmcma(i).Height > panelques.Height Then
                            panelques.VerticalScroll.Value = panelques.VerticalScroll.Maximum
                        End If
                    End If
                    Exit While
                End If
                i = i + 1
            End While
            rdr1.Close()
        End While
        rdr.Close()

    End Sub

    Private Sub show_testlettypequesans()
        Dim rdr As OleDbDataReader
        Dim n As Integer

        n = 0
        ' The row position n is used as the control index, so row order must match the option
        ' controls.
        Dim cmd = New OleDbCommand("select * from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid, con)
        rdr = cmd.ExecuteReader
        While rdr.Read
            If subqtype = "S" Then 'check if single answer type and correct answer is stored as yes in the option answers table
                ' Options before the correct one are set unchecked, and the loop stops at the
                ' correct one.
                rdotestsim(n).Checked = IIf(rdr("CorrectAns") = True, True, False)
                If rdotestsim(n).Checked = True Then 'if correct answer is yes then change color of that option to green
                    rdotestsim(n).BackColor = Color.PaleGreen
                    Exit While
                End If
            ElseIf subqtype = "M" Then
                ' Every option's check state is overwritten to match CorrectAns.
                chktestsim(n).Checked = IIf(rdr("CorrectAns") = True, True, False)
                If chktestsim(n).Checked = True Then 'if correct answer is yes then change color of that option to green
                    chktestsim(n).BackColor = Color.PaleGreen
                End If
            End If
            n = n + 1
        End While
        rdr.Close()

    End Sub


    Private Sub show_simlettypequesans()

        Dim rdr As OleDbDataReader
        Dim n As Integer

        n = 0
        Dim cmd = New OleDbCommand("select * from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
        rdr = cmd.ExecuteReader
        While rdr.Read
            If simsubqtyp = "S" Then 'check if single answer type and correct answer is stored as yes in the option answers table
                ' Same display rule as show_testlettypequesans, using the Simlet_Ans rows for
                ' simsubqid.
                rdotestsim(n).Checked = IIf(rdr("CorrectAns") = True, True, False)
                If rdotestsim(n).Checked = True Then 'if correct answer is yes then change color of that option to green
                    rdotestsim(n).BackColor = Color.PaleGreen
                    Exit While
                End If
            ElseIf simsubqtyp = "M" Then
                chktestsim(n).Checked = IIf(rdr("CorrectAns") = True, True, False)
                If chktestsim(n).Checked = True Then 'if correct answer is yes then change color of that option to green
                    chktestsim(n).BackColor = Color.PaleGreen
                End If
            End If
            n = n + 1
        End While
        rdr.Close()

    End Sub


End Class
