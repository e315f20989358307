' After the exam: the grade sheet grades every question by type on the exam scale
' (MaxScore) or the learn scale (per cent x 10), and the incorrect questions can be reviewed read-only.
Imports MiveMex
Imports MiveMex.modcon

Public Class GradeTests
    Inherits FreshExam

    ' The grade sheet's score labels, result and category rows.
    Private Shared Function Sheet() As String
        Dim g As frmgrade = Screens.OpenForm(Of frmgrade)()
        Return String.Join(" | ", {g.lblscoreobt.Text, g.lblpassscore.Text, g.lblmaxscore.Text, g.lblresult.Text}.Concat(
            g.dgcatwisescore.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value) & " " & CStr(r.Cells(2).Value))))
    End Function

    <Fact>
    Public Sub ExamModeScoresOnTheMaxScoreScale()
        ' S, SML and DT2 right; M, TL, DT1 and DT3 wrong; SIM, SIM1 and SIM2 cannot be right here.
        Answering(Sub()
                      Dim fe As frmexam = StartExam1()
                      For i As Integer = 1 To 10
                          Answer(fe, {1, 5, 7}.Contains(gintqid))
                          fe.butnext.PerformClick()
                      Next
                      fe.butexit.PerformClick()
                  End Sub, AddressOf Drive)
        Assert.Equal("Score Obtained :270 | Pass Score :630 | Max Score :900 | Fail | Networking Concepts 50 | Network Implementation 0 | " &
                     "Network Operations and Security 0 | Network Troubleshooting 100", Sheet())
        Assert.Equal("2,3,4,6,8,9,10", Screens.Query("select group_concat(Qid) from (select Qid from incorrectquesexam order by Qid)"))
        Assert.Equal("0", Screens.Query("select count(*) from incorrectques"))
    End Sub

    <Fact>
    Public Sub LearnModeScoresOnTheThousandScale()
        ' The whole bank, every question answered right: 14 of 20 can be, 70% is the pass mark.
        Answering(Sub()
                      Dim fe As frmexam = StartLearning()
                      For i As Integer = 1 To 20
                          Answer(fe, True)
                          fe.butnext.PerformClick()
                      Next
                      fe.butexit.PerformClick()
                  End Sub, AddressOf Drive)
        Assert.Equal("Score Obtained :700 | Pass Score :700 | Max Score :1000 | Pass | Networking Concepts 100 | Network Implementation 60 | " &
                     "Network Operations and Security 40 | Network Troubleshooting 75", Sheet())
        Assert.Equal("4,9,10,14,19,20", Screens.Query("select group_concat(Qid) from (select Qid from incorrectques order by Qid)"))
        Assert.Equal("0", Screens.Query("select count(*) from incorrectquesexam"))
    End Sub

    <Fact>
    Public Sub IncorrectQuestionsAreReviewedReadOnly()
        Dim walked As New List(Of String)
        Dim fr As frmexam = Nothing
        Answering(Sub()
                      Dim fe As frmexam = StartExam1()
                      MoveTo(fe, "S")
                      Answer(fe, True)
                      fe.butexit.PerformClick()
                      Screens.OpenForm(Of frmgrade)().butrevincorques.PerformClick()
                      fr = Screens.OpenForm(Of frmexam)()
                      Assert.Equal({"&Close", "False", "False"}, {fr.butexit.Text, CStr(fr.butreview.Enabled), CStr(fr.tmrexamtime.Enabled)})
                      For i As Integer = 1 To 9
                          walked.Add(gintqid & "|" & fr.lblqidslno.Text & "|" & Trim(fr.lblansstatus.Text))
                          ' Browsing the testlet's sub-questions changes nothing stored.
                          If QType(fr) = "TL" Then Press(buttestsimques(1)) : Press(buttestsimques(0))
                          fr.butnext.PerformClick()
                      Next
                      ' The Explanation card fills its page with the question's explanation.
                      Using card As New frmhtmlflashcard
                          card.Show()
                      End Using
                      Dim page As String = IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmhtmlflashcard).Assembly.Location), "testexpln.html"))
                      Assert.Contains(Screens.Query("select Expln from Questions where QId=" & gintqid), page)
                      fr.butexit.PerformClick()
                  End Sub, AddressOf Drive)
        ' The nine others (not the S question), in exam order, each marked unanswered.
        Assert.Equal("2,3,4,5,6,7,8,9,10", String.Join(",", walked.Select(Function(w) CInt(w.Split("|"c)(0))).OrderBy(Function(q) q)))
        Assert.Equal(Enumerable.Range(1, 9).Select(Function(n) n & " of 9|Un-answered"), walked.Select(Function(w) w.Substring(w.IndexOf("|"c) + 1)))
        ' Closing the review grades again: unchanged.
        Assert.True(fr.IsDisposed)
        Assert.StartsWith("Score Obtained :90 |", Sheet())
    End Sub
End Class
