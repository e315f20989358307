' Inside the exam window: answering every question type and its
' dialogs, bookmarks, notes, show answer and reset, the review list, the clock, the display options
' and ending the exam. Each test starts behind the licence check on a fresh database and works the
' forms through their own buttons, menus and handlers; drags go through the program's own
' DragEnter/DragDrop handlers with the dragged label as the data, as a drop would.
Imports System.Reflection
Imports MiveMex
Imports MiveMex.modcon

Public Module ExamDriver
    Private Const Any As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    ' What to do with the next dialog the exam opens; Drive hands it the dialog once it shows.
    Public Plan As Action(Of Form)

    ' A field the program keeps private (the form's state, some of its controls).
    Public Function Field(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetField(name, Any).GetValue(o)
    End Function

    ' Raises a control's event through its own On... method, as a click or key would.
    Public Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, Any).Invoke(c, New Object() {e})
    End Sub

    ' The sub-question buttons of testlets and simlets answer to MouseDown.
    Public Sub Press(ByVal b As Control)
        Raise(b, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    Public Sub Drop(ByVal item As Label, ByVal slot As Label)
        Dim e As New DragEventArgs(New DataObject(item), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Raise(slot, "OnDragEnter", e)
        Raise(slot, "OnDragDrop", e)
    End Sub

    Public Function QType(ByVal fe As frmexam) As String
        Return CStr(Field(fe, "strQuestType"))
    End Function

    ' The tags of the ticked options, e.g. "5,6".
    Public Function Ticked(ByVal options As IEnumerable(Of ButtonBase)) As String
        Return String.Join(",", From o In options Where o IsNot Nothing AndAlso
                                    If(TypeOf o Is RadioButton, DirectCast(o, RadioButton).Checked, DirectCast(o, CheckBox).Checked) Select CStr(o.Tag))
    End Function

    ' Exam1 from the start screen's menu.
    Public Function StartExam1() As frmexam
        Screens.Login().mnuexammode.DropDownItems(0).PerformClick()
        Return MiveMex.My.Forms.frmexam
    End Function

    ' A learn session on the whole bank in bank order (the settings' defaults).
    Public Function StartLearning(Optional ByVal minutes As Integer = 180) As frmexam
        Dim fm As frmmode = Screens.Login()
        fm.rdolearnmode.Checked = True
        fm.butnext.PerformClick()
        Dim fs As frmsettings = Screens.OpenForm(Of frmsettings)()
        fs.txtexamduration.Text = CStr(minutes)
        fs.butnext.PerformClick()
        Return MiveMex.My.Forms.frmexam
    End Function

    ' Next until the question on screen is of the given type.
    Public Sub MoveTo(ByVal fe As frmexam, ByVal kind As String)
        Do Until QType(fe) = kind
            fe.butnext.PerformClick()
        Loop
    End Sub

    ' Lets the clock run out fast: the exam's own countdown, one tick every 5 ms.
    Public Sub RunOut(ByVal fe As frmexam)
        fe.tmrexamtime.Interval = 5
        Dim t0 As Date = Now
        Do Until fe.IsDisposed OrElse (Now - t0).TotalSeconds > 30
            Application.DoEvents()
        Loop
    End Sub

    ' Answers the question on screen, right or wrong, with its own controls and dialogs; a dialog is
    ' left by its Save or Close button. SIM1's exhibit and SIM2's simulator take no answer here.
    Public Sub Answer(ByVal fe As frmexam, ByVal right As Boolean)
        Dim q As Short = gintqid
        Select Case QType(fe)
            Case "S" : Tick(rdomcsa, Correct(q), right)
            Case "M" : Tick(chkmcma, Correct(q), right)
            Case "TL" : SubQuestions("Testlet_ScAns", right)
            Case "DT2" : Fill(lbldragtype2qus, lbldragtype2ans, right, Function(i, n) CInt(i.Tag) = n)
            Case "DT3"
                Dim ans As String() = Screens.Query("select group_concat(Answer, '|') from (select Answer from DragNDrop1 where Qid=" & q & " order by AnsInd)").Split("|"c)
                Fill(lbldragtype2qus, lbldragtype2ans, right, Function(i, n) i.Text = ans(n - 1))
            Case "SML" : Open(fe, Sub(f)
                                      SubQuestions("Simlet_Ans", right)
                                      DirectCast(f, frmsimlet).butclose.PerformClick()
                                  End Sub)
            Case "DT1" : Open(fe, Sub(f)
                                      Fill(CType(Field(f, "lbldragtype1ansoption"), Label()), CType(Field(f, "lbldragans"), Label()), right, Function(i, n) CInt(i.Tag) = n)
                                      DirectCast(f, frmDragandDropImage).cmdSave.PerformClick()
                                  End Sub)
            Case "SIM" : Open(fe, Sub(f) DirectCast(f, frmsimulator).butsave.PerformClick())
            Case Else : Open(fe, Sub(f) f.Close())
        End Select
    End Sub

    ' Presses the question's Simulator / Simlet / Drag && Drop button; act gets the dialog.
    Public Sub Open(ByVal fe As frmexam, ByVal act As Action(Of Form))
        Plan = act
        fe.butsimulator.PerformClick()
    End Sub

    ' The step for Dialogs.Answering that hands the dialog on screen to Plan.
    Public Sub Drive(ByVal answered As Integer)
        Dim f As Form = Dialog()
        If Plan Is Nothing OrElse f Is Nothing Then Exit Sub
        Dim act As Action(Of Form) = Plan
        Plan = Nothing
        f.BeginInvoke(New MethodInvoker(Sub() act(f)))
    End Sub

    ' The exam's dialog on screen: an open form, or a default instance (Mono lists a form among the
    ' open forms only once it has been activated).
    Private Function Dialog() As Form
        Dim defaults As Form() = {MiveMex.My.Forms.m_frmnotes, MiveMex.My.Forms.m_frmreview, MiveMex.My.Forms.m_frmsimlet, MiveMex.My.Forms.m_frmsimulator}
        Return Application.OpenForms.Cast(Of Form)().Concat(defaults).FirstOrDefault(
            Function(f) f IsNot Nothing AndAlso Not f.IsDisposed AndAlso f.Visible AndAlso
                (TypeOf f Is frmnotes OrElse TypeOf f Is frmreview OrElse TypeOf f Is frmsimlet OrElse TypeOf f Is frmsimulator OrElse
                 TypeOf f Is frmDragandDropImage OrElse TypeOf f Is frmflashsim1 OrElse f.Text = "Network Simulator"))
    End Function

    Private Function Correct(ByVal q As Short) As String
        Return Screens.Query("select group_concat(""Index"") from Answers where QId=" & q & " and CorrectAns=1")
    End Function

    ' Ticks the correct options, or when wrong one incorrect radio button / every incorrect box.
    Private Sub Tick(ByVal options As IEnumerable(Of ButtonBase), ByVal correct As String, ByVal right As Boolean)
        For Each o As ButtonBase In options
            Dim fits As Boolean = correct.Split(","c).Contains(CStr(o.Tag)) = right
            If TypeOf o Is CheckBox Then
                DirectCast(o, CheckBox).Checked = fits
            ElseIf fits Then
                DirectCast(o, RadioButton).Checked = True
                Exit For
            End If
        Next
    End Sub

    ' Every sub-question of a testlet or simlet, reached through its numbered button.
    Public Sub SubQuestions(ByVal table As String, ByVal right As Boolean)
        Dim q As Short = gintqid
        For s As Integer = 1 To buttestsimques.Count(Function(b) b IsNot Nothing AndAlso b.Visible)
            If s > 1 Then Press(buttestsimques(s - 1))
            Dim options As IEnumerable(Of ButtonBase) = If(rdotestsim(0) IsNot Nothing, rdotestsim, CType(chktestsim, IEnumerable(Of ButtonBase)))
            Tick(options, Screens.Query("select group_concat(AnsId) from " & table & " where Qid=" & q & " and SubQid=" & s & " and CorrectAns=1"), right)
        Next
    End Sub

    ' Drops into each answer slot the item meant for it, or when wrong the one meant for the next.
    Private Sub Fill(ByVal items As Label(), ByVal slots As Label(), ByVal right As Boolean, ByVal meant As Func(Of Label, Integer, Boolean))
        Dim n As Integer = slots.Count(Function(s) s IsNot Nothing AndAlso s.Visible)
        For k As Integer = 0 To n - 1
            Dim want As Integer = If(right, k, (k + 1) Mod n) + 1
            Drop(items.First(Function(i) i IsNot Nothing AndAlso i.Visible AndAlso meant(i, want)), slots(k))
        Next
    End Sub
End Module

' FreshScreens' fresh database and clean-up, with the display settings a test may change put back.
Public MustInherit Class FreshExam
    Inherits FreshScreens

    Public Sub New()
        gstrfontcolor = ""
        gstrscreenmode = ""
        Plan = Nothing
    End Sub
End Class

Public Class ExamTests
    Inherits FreshExam

    <Fact>
    Public Sub EveryTypeIsAnsweredAndStoredWhenLeavingTheQuestion()
        Dim fe As frmexam = Nothing
        Answering(Sub()
                      fe = StartExam1()
                      For i As Integer = 1 To 10
                          Answer(fe, True)
                          fe.butnext.PerformClick()
                      Next
                      ' Previous brings the stored choice back on screen.
                      Do Until QType(fe) = "S"
                          fe.butprev.PerformClick()
                      Loop
                      Assert.Equal("3", Ticked(rdomcsa))
                  End Sub, AddressOf Drive)
        ' Exam1 drew questions 1-10 once each, at Index 1-10, with the options of 1 and 2 in order.
        Assert.Equal("1,2,3,4,5,6,7,8,9,10", Screens.Query("select group_concat(QId) from (select QId from QuestIds order by QId)"))
        Assert.Equal("55", Screens.Query("select sum(""Index"") from QuestIds"))
        Assert.Equal("1,2,3,4|5,6,7,8", Screens.Query("select group_concat(AnsId) from (select AnsId from AnsIds where Qid=1 order by ""Index"")") & "|" &
                                         Screens.Query("select group_concat(AnsId) from (select AnsId from AnsIds where Qid=2 order by ""Index"")"))
        Assert.Equal("1:3,2:5,2:6", Screens.Query("select group_concat(QId || ':' || Answer) from (select * from AnsSelected order by QId, Answer)"))
        ' Testlet and simlet: the chosen options (AnsSel = AnsId) and a point per sub-question.
        For Each t As String In {"Testlet_ScAns:Testlet_ScSubQus:3", "Simlet_Ans:Simlet_SubQus:5"}
            Dim p As String() = t.Split(":"c)
            Assert.Equal("1:1,2:1,2:" & If(p(2) = "3", 3, 2), Screens.Query("select group_concat(SubQid || ':' || AnsSel) from (select * from " & p(0) & " where Qid=" & p(2) & " and AnsSel<>0 order by SubQid, AnsId)"))
            Assert.Equal("1,1", Screens.Query("select group_concat(score) from (select score from " & p(1) & " where Qid=" & p(2) & " order by SubQid)"))
        Next
        Assert.Equal("1,2,3", Screens.Query("select group_concat(AnsSel) from (select AnsSel from DragDropType1 where QID=6 order by AnsSrNo)"))
        Assert.Equal("1,2,3", Screens.Query("select group_concat(AnsSel) from (select AnsSel from DragNDrop where Qid=7 order by AnsSrno)"))
        Assert.Equal("3", Screens.Query("select count(*) from DragNDrop1 where Qid=8 and AnsSel=Answer"))
        ' The router simulator keeps its (empty) command history in Simures\Sim_4.txt.
        Assert.Equal("Sim_4", Screens.Query("select Simuresfilename from Simulator_Confpath where Qid=4"))
        Assert.True(IO.File.Exists(Db.FilePath().Replace("networkplus-Quatetro.mdb", "Simures/Sim_4.txt")))
    End Sub

    <Fact>
    Public Sub ChangedTestletAndSimletAnswersReplaceTheStoredOnes()
        Answering(Sub()
                      Dim fe As frmexam = StartLearning()
                      For Each t As String In {"TL", "SML"}
                          MoveTo(fe, t)
                          Answer(fe, True)
                          fe.butnext.PerformClick()
                          fe.butprev.PerformClick()
                          Answer(fe, False)
                          fe.butnext.PerformClick()
                      Next
                  End Sub, AddressOf Drive)
        ' Left: the wrong choices only (the wrong option of sub-question 1, the wrong box of 2).
        For Each t As String In {"Testlet_ScAns:Testlet_ScSubQus:3:2", "Simlet_Ans:Simlet_SubQus:5:3"}
            Dim p As String() = t.Split(":"c)
            Assert.Equal("1:2,2:" & p(3), Screens.Query("select group_concat(SubQid || ':' || AnsId) from (select * from " & p(0) & " where Qid=" & p(2) & " and AnsSel<>0 order by SubQid, AnsId)"))
            Assert.Equal("0,0", Screens.Query("select group_concat(score) from (select score from " & p(1) & " where Qid=" & p(2) & " order by SubQid)"))
        Next
    End Sub

    <Fact>
    Public Sub BookmarkIsStoredShownAndRemoved()
        Answering(Sub()
                      Dim fe As frmexam = StartExam1()
                      Dim q As Short = gintqid
                      fe.chkbookmarkques.Checked = True
                      fe.butnext.PerformClick()
                      Assert.Equal(CStr(q), Screens.Query("select group_concat(QId) from BookMarkExam"))
                      Assert.False(fe.chkbookmarkques.Checked)
                      fe.butprev.PerformClick()
                      Assert.True(fe.chkbookmarkques.Checked)
                      fe.chkbookmarkques.Checked = False
                      fe.butnext.PerformClick()
                  End Sub)
        Assert.Equal("0", Screens.Query("select count(*) from BookMarkExam"))
    End Sub

    <Fact>
    Public Sub NoteIsSavedMarkedAndDeleted()
        Dim q As Short
        Dim seen As String = Nothing
        Dim shown As List(Of String) = Answering(
            Sub()
                Dim fe As frmexam = StartExam1()
                q = gintqid
                Plan = Sub(f)
                           DirectCast(f, frmnotes).txtnotes.Text = "Check the mask first"
                           DirectCast(f, frmnotes).butsave.PerformClick()
                       End Sub
                fe.butnotes.PerformClick()
                Assert.Equal("Check the mask first", Screens.Query("select notesfor_ques from User_Notes where Qid=" & q))
                ' Coming back to the question marks its Notes button with correct.gif.
                fe.butnext.PerformClick()
                Assert.Null(fe.butnotes.Image)
                fe.butprev.PerformClick()
                Assert.NotNull(fe.butnotes.Image)
                Plan = Sub(f)
                           seen = DirectCast(f, frmnotes).lblnoteqid.Text & " " & DirectCast(f, frmnotes).txtnotes.Text
                           DirectCast(f, frmnotes).butdel.PerformClick()
                       End Sub
                fe.butnotes.PerformClick()
            End Sub, AddressOf Drive)
        Assert.Equal(q & " Check the mask first", seen)
        Assert.Equal({"MiveMex|User Notes has been saved", "MiveMex|User notes for question id " & q & " is deleted"}, shown)
        Assert.Equal("0", Screens.Query("select count(*) from User_Notes"))
    End Sub

    <Fact>
    Public Sub ShowAnswerAndResetInLearnMode()
        Dim shown As List(Of String) = Answering(
            Sub()
                Dim fe As frmexam = StartLearning()
                ' Question 1 (S): Show Answer ticks the right option, a second press clears it, and
                ' Reset clears the candidate's own choice.
                fe.butshowans.PerformClick()
                Assert.Equal("3", Ticked(rdomcsa))
                fe.butshowans.PerformClick()
                Assert.Equal("", Ticked(rdomcsa))
                Answer(fe, False)
                fe.butreset.PerformClick()
                Assert.Equal("", Ticked(rdomcsa))
                ' The testlet shows the right option of the sub-question on screen.
                MoveTo(fe, "TL")
                fe.butshowans.PerformClick()
                Assert.Equal("1", Ticked(rdotestsim))
                fe.butshowans.PerformClick()
                ' A reset drag-and-drop answer is also gone from the table.
                MoveTo(fe, "DT3")
                ' Holding a drag low on the screen scrolls the question only as far as its end.
                fe.Height = 420
                Application.DoEvents()
                Assert.True(fe.panelques.VerticalScroll.Visible)
                Cursor.Position = New Drawing.Point(300, 650)
                Dim over As New DragEventArgs(New DataObject(lbldragtype2qus(0)), 0, 300, 650, DragDropEffects.Copy, DragDropEffects.Copy)
                For i As Integer = 1 To 100
                    Raise(lbldragtype2ans(0), "OnDragOver", over)
                Next
                Answer(fe, True)
                fe.butnext.PerformClick()
                fe.butprev.PerformClick()
                Assert.Equal("Physical", lbldragtype2ans(0).Text)
                fe.butreset.PerformClick()
                ' Leaving the question takes all its drag labels off the panel.
                Dim labels As Label() = lbldragtype2qus.Take(12).Concat(lbldragtype2ans.Take(12)).ToArray()
                fe.butnext.PerformClick()
                Assert.All(labels, Sub(l) Assert.Null(l.Parent))
            End Sub, AddressOf Drive)
        Assert.Equal(2, Enumerable.Count(shown, Function(s) s = "MiveMex|Do you want to reset the answer?"))
        Assert.Equal("0", Screens.Query("select count(*) from AnsSelected where QId=1"))
        Assert.Equal("0", Screens.Query("select count(*) from Testlet_ScAns where Qid=3 and AnsSel<>0"))
        Assert.Equal("0", Screens.Query("select count(*) from DragNDrop1 where Qid=8 and AnsSel<>''"))
    End Sub

    <Fact>
    Public Sub ShowAnswerAndResetInTheQuestionDialogs()
        Dim simlet As String = Nothing, placeholders As String = Nothing
        Db.Execute("update Simulator_commands set CmdTyped=1 where QId=4")
        Answering(Sub()
                      Dim fe As frmexam = StartLearning()
                      Db.Execute("update QuestIds set Attempted=1 where QId=4")
                      MoveTo(fe, "SIM")
                      Open(fe, Sub(f)
                                   DirectCast(f, frmsimulator).butreset.PerformClick()
                                   DirectCast(f, frmsimulator).butcancel.PerformClick()
                               End Sub)
                      MoveTo(fe, "SML")
                      Open(fe, Sub(f)
                                   Dim sl As frmsimlet = DirectCast(f, frmsimlet)
                                   sl.butshowans.PerformClick()
                                   simlet = Ticked(rdotestsim)
                                   sl.butshowans.PerformClick()
                                   simlet &= "|" & Ticked(rdotestsim)
                                   rdotestsim(0).Checked = True
                                   Press(buttestsimques(1))
                                   chktestsim(0).Checked = True
                                   sl.butreset.PerformClick()
                                   simlet &= "|" & Ticked(chktestsim)
                                   sl.butclose.PerformClick()
                               End Sub)
                      MoveTo(fe, "DT1")
                      Open(fe, Sub(f)
                                   Dim dd As frmDragandDropImage = DirectCast(f, frmDragandDropImage)
                                   Dim slots As Label() = CType(Field(dd, "lbldragans"), Label()).Take(3).ToArray()
                                   dd.cmdShowAns.PerformClick()
                                   placeholders = String.Join(",", slots.Select(Function(l) l.Text))
                                   dd.cmdShowAns.PerformClick()
                                   Drop(CType(Field(dd, "lbldragtype1ansoption"), Label())(0), slots(0))
                                   dd.cmdReset.PerformClick()
                                   placeholders &= "|" & String.Join(",", slots.Select(Function(l) l.Text))
                                   dd.cmdSave.PerformClick()
                               End Sub)
                  End Sub, AddressOf Drive)
        ' Simulator: Reset forgets the typed commands and the attempt.
        Assert.Equal("0", Screens.Query("select count(*) from Simulator_commands where QId=4 and CmdTyped"))
        Assert.Equal("0", Screens.Query("select count(*) from QuestIds where QId=4 and Attempted"))
        ' Simlet: shown, hidden, then the ticked box reset (in the table as well); the reset
        ' keeps sub-question 1's answer and its point.
        Assert.Equal("1||", simlet)
        Assert.Equal("1:1", Screens.Query("select group_concat(SubQid || ':' || AnsSel) from Simlet_Ans where Qid=5 and AnsSel<>0"))
        Assert.Equal("1,0", Screens.Query("select group_concat(score) from (select score from Simlet_SubQus where Qid=5 order by SubQid)"))
        ' Drag onto the picture: the answers shown, then every box back to its placeholder.
        Assert.Equal("Router,Firewall,Switch|Placeholder,Placeholder,Placeholder", placeholders)
        Assert.Equal("0,0,0", Screens.Query("select group_concat(AnsSel) from DragDropType1 where QID=6"))
    End Sub

    <Fact>
    Public Sub ReviewListJumpsAndRetakesBookmarkedUnansweredAndIncorrect()
        Dim grid As String = Nothing
        Dim visits As New List(Of String)
        Answering(Sub()
                      Dim fe As frmexam = StartLearning()
                      Answer(fe, True)
                      fe.chkbookmarkques.Checked = True
                      fe.butnext.PerformClick()
                      Answer(fe, False)
                      Plan = Sub(f)
                                 Dim rows As IEnumerable(Of DataGridViewRow) = DirectCast(f, frmreview).datagrdreview.Rows.Cast(Of DataGridViewRow)().Take(3)
                                 grid = String.Join(" ", rows.Select(Function(r) r.Cells(1).Value & ":" & r.Cells(3).Value & ":" & r.DefaultCellStyle.BackColor.Name))
                                 Screens.DoubleClickRow(DirectCast(f, frmreview).datagrdreview, 4)
                             End Sub
                      fe.butreview.PerformClick()
                      visits.Add(gintqid & " " & fe.lblqidslno.Text)
                      For Each retake As String In {"BookMarked Questions only", "Unanswered Questions only", "Incorrect Questions only"}
                          Plan = Sub(f)
                                     Dim cbo As ComboBox = DirectCast(f, frmreview).cboretake
                                     cbo.SelectedItem = retake
                                     GetType(ComboBox).GetMethod("OnDropDownClosed", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cbo, {EventArgs.Empty})
                                 End Sub
                          fe.butreview.PerformClick()
                          visits.Add(gintqid & " " & fe.lblqidslno.Text)
                          fe.butnext.PerformClick()
                          visits.Add(gintqid & " " & fe.lblqidslno.Text)
                      Next
                  End Sub, AddressOf Drive)
        ' Answered questions show Yes, the bookmarked one its colour.
        Assert.Equal("1:Yes:MistyRose 2:Yes:0 3:No:0", grid)
        ' Row 5 opens question 5; each retake walks only its own questions.
        Assert.Equal({"5 5 of 20", "1 1 of 1", "1 1 of 1", "3 1 of 18", "4 2 of 18", "2 1 of 19", "3 2 of 19"}, visits)
        ' The retakes show each question's own bookmark, so only question 1 stays bookmarked.
        Assert.Equal("1", Screens.Query("select group_concat(QId) from BookMarkExam"))
    End Sub

    <Fact>
    Public Sub ClockPausesAndTimeOutEndsTheExamClosingTheSimlet()
        Db.Execute("update AdminConfig set MaxTime=1")
        Dim fe As frmexam = Nothing
        Dim shown As List(Of String) = Answering(
            Sub()
                fe = StartExam1()
                MoveTo(fe, "SML")
                fe.butpausetime.PerformClick()
                fe.tmrexamtime.Interval = 5
                Dim paused As String = fe.lbltime.Text
                Dim t0 As Date = Now
                Do While (Now - t0).TotalMilliseconds < 300
                    Application.DoEvents()
                Loop
                Assert.Equal({paused, "&Restart Timer"}, {fe.lbltime.Text, fe.butpausetime.Text})
                fe.tmrexamtime.Interval = 1000
                fe.butpausetime.PerformClick()
                ' The simlet is answered and left open; the clock runs out on it.
                Open(fe, Sub(f)
                             SubQuestions("Simlet_Ans", True)
                             fe.tmrexamtime.Interval = 5
                         End Sub)
            End Sub, AddressOf Drive)
        Assert.Equal({"Exam Time...|Sorry! You have exceeded the given time. The exam will end now"}, shown)
        Assert.True(fe.IsDisposed)
        ' The simlet showed the exam's clock to the end, and was closed with its answer saved.
        Assert.Equal("00:00:00", MiveMex.My.Forms.m_frmsimlet.lbltime.Text)
        Assert.False(MiveMex.My.Forms.m_frmsimlet.Visible)
        Assert.Equal("Score Obtained :90", Screens.OpenForm(Of frmgrade)().lblscoreobt.Text)
    End Sub

    <Fact>
    Public Sub TimeOutKeepsTheAnswerOnScreen()
        Db.Execute("update AdminConfig set MaxTime=1")
        Answering(Sub()
                      Dim fe As frmexam = StartExam1()
                      MoveTo(fe, "S")
                      Answer(fe, True)
                      RunOut(fe)
                  End Sub)
        Assert.Equal("1:3", Screens.Query("select QId || ':' || Answer from AnsSelected"))
        Assert.Equal("Score Obtained :90", Screens.OpenForm(Of frmgrade)().lblscoreobt.Text)
    End Sub

    <Fact>
    Public Sub FontSizeColourFullScreenAndPrint()
        Answering(Sub()
                      Dim fe As frmexam = StartExam1()
                      MoveTo(fe, "S")
                      fe.butfont14.PerformClick()
                      Assert.Equal({14.0F, 14.0F}, {lblmcsaques.Font.Size, lblmcsaans(0).Font.Size})
                      fe.mnuincfont.PerformClick()
                      fe.lstsize.SelectedItem = "10"
                      Assert.Equal({10.0F, 10.0F}, {lblmcsaques.Font.Size, lblmcsaans(0).Font.Size})
                      Assert.False(fe.lstsize.Visible)
                      fe.mnusetdeffont.PerformClick()
                      Assert.Equal(12.0F, lblmcsaans(0).Font.Size)
                      ' Toggle colour: white on black, kept by the next question, and back.
                      Raise(fe.pictogglecolor, "OnClick", EventArgs.Empty)
                      Assert.Equal({Drawing.Color.Black, Drawing.Color.White}, {fe.panelques.BackColor, lblmcsaans(0).ForeColor})
                      fe.butnext.PerformClick()
                      Assert.Equal(Drawing.Color.Black, fe.panelques.BackColor)
                      fe.mnutogglescreen.PerformClick()
                      Assert.Equal(Drawing.Color.Snow, fe.panelques.BackColor)
                      ' Full screen hides title and menu; Esc brings them back.
                      Raise(fe.picfullscreen, "OnClick", EventArgs.Empty)
                      Assert.Equal({"", "False"}, {fe.Text, CStr(fe.MenuStrip1.Visible)})
                      Raise(fe, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                      Assert.Equal({"Exam1", "True"}, {fe.Text, CStr(fe.MenuStrip1.Visible)})
                      fe.mnuprintpage.PerformClick()
                  End Sub)
    End Sub

    <Fact>
    Public Sub EndExamSavesTheAnswerOnScreenAndOpensTheGradeSheet()
        Dim fe As frmexam = Nothing
        Dim shown As List(Of String) = Answering(Sub()
                                                     fe = StartExam1()
                                                     MoveTo(fe, "M")
                                                     Answer(fe, True)
                                                     fe.butexit.PerformClick()
                                                 End Sub)
        Assert.Equal("MiveMex|Do you want to end the exam?", shown.Last())
        Assert.True(fe.IsDisposed)
        Assert.Equal("2:5,2:6", Screens.Query("select group_concat(QId || ':' || Answer) from (select * from AnsSelected order by Answer)"))
        Assert.Equal("Score Obtained :90", Screens.OpenForm(Of frmgrade)().lblscoreobt.Text)
    End Sub

    <Fact>
    Public Sub SimletFlashCardShowsTheExplanationAndTheClockReachesTheCard()
        Dim card As frmflashcard = Nothing
        Dim fe As frmexam = Nothing
        Answering(Sub()
                      fe = StartLearning(1)
                      MoveTo(fe, "SML")
                      Open(fe, Sub(f)
                                   DirectCast(f, frmsimlet).butexpln.PerformClick()
                                   ' The card is not modal: it is listed once the window system has activated it.
                                   Dim t0 As Date = Now
                                   Do Until Application.OpenForms.OfType(Of frmflashcard)().Any() OrElse (Now - t0).TotalSeconds > 10
                                       Application.DoEvents()
                                   Loop
                                   card = Application.OpenForms.OfType(Of frmflashcard)().Last()
                                   card.butclose.PerformClick()
                                   DirectCast(f, frmsimlet).butclose.PerformClick()
                               End Sub)
                      ' The exam's Flash Card button leaves this flag set (its own card needs the
                      ' WebBrowser engine): ticks then go to the flash card and time-out closes it.
                      GetType(frmexam).GetField("mblnFlashClk", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(fe, True)
                      RunOut(fe)
                  End Sub, AddressOf Drive)
        Assert.Equal({"Flash Card", Screens.Query("select Expln from Questions where QId=5"), "False"}, {card.Text, card.txtexpln.Text, CStr(card.lbltime.Visible)})
        Assert.StartsWith("The default gateway", card.txtexpln.Text)
        Assert.NotNull(Screens.OpenForm(Of frmgrade)())
    End Sub

    ' A long S question wraps at the width the code gives it and grows to the wrapped text; the first
    ' answer option starts below that text.
    <Fact>
    Public Sub LongQuestionWrapsAndItsOptionsFollowIt()
        Db.Execute("update Questions set QName='" & String.Concat(Enumerable.Repeat("Which device forwards frames by their MAC address? ", 8)) & "' where QId=1")
        Answering(Sub()
                      Dim fe As frmexam = StartExam1()
                      Dim wrapped As Drawing.Size = TextRenderer.MeasureText(lblmcsaques.Text, lblmcsaques.Font, New Drawing.Size(lblmcsaques.MaximumSize.Width, 0), TextFormatFlags.WordBreak)
                      Assert.InRange(lblmcsaques.Height, wrapped.Height, Integer.MaxValue)
                      Assert.InRange(lblmcsaans(0).Top, lblmcsaques.Bottom, Integer.MaxValue)
                      Assert.InRange(rdomcsa(0).Top, lblmcsaques.Bottom, Integer.MaxValue)
                  End Sub)
    End Sub
End Class
