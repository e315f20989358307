' The screens around the exam: log in and out, accounts, exam configuration, the choice of exam or
' learn session, help menus and saved results. Each test starts
' behind the licence check on a fresh database and works the forms through their own buttons and menus.
Imports System.IO
Imports System.Reflection
Imports MiveMex
Imports MiveMex.modcon

''' <summary>
''' Helpers for the screen tests, also used by PrintTests. They drive the program's forms through
''' buttons, menus and protected event methods, and read the database. Most helpers open forms that
''' may show a message box, so callers that expect a message run them inside Answering.
''' </summary>
Public Module Screens
    ' The last open and visible form of type T, or Nothing.
    Public Function OpenForm(Of T As Form)() As T
        ' Hidden forms are skipped, so after a screen hides itself and opens the next one,
        ' OpenForm(Of frmmode) finds the new start screen rather than the hidden one. Of several
        ' visible forms of the type, the one last in Application.OpenForms wins.
        Return Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
    End Function

    Public Function Query(ByVal sql As String) As String
        ' Convert.ToString returns an empty string for Nothing or DBNull, so an empty result
        ' compares as "". SQL counts come back as text such as "0", which is why the asserts
        ' compare strings.
        Return Convert.ToString(Db.Scalar(sql))
    End Function

    ' Logs in on the single-user login screen and returns the start screen.
    Public Function Login(Optional ByVal name As String = "Alice") As frmmode
        Dim su As New frmsingleuser
        su.Show()
        su.txtuname.Text = name
        ' When the name is accepted, the start screen opens. When it is refused, OpenForm returns
        ' Nothing, which the refusal test checks.
        su.butenter.PerformClick()
        Return OpenForm(Of frmmode)()
    End Function

    ' Multi-user mode as advanceopt_det gives it when the database opens, with one account (password
    ' pw1); frmmain would open this login screen behind the licence check.
    Public Function MultiUserLogin(Optional ByVal name As String = "bob") As frmmultiuserlogin
        ' The name is spliced into the SQL text as it stands. The account always gets candid 1 and
        ' password pw1, which LoginFirst relies on.
        Db.Execute("update advanceopt_det set multiuser=1, cruserac=1, edituserac=1;" &
                   "insert into multiuser_login (candid,candname,emailid,passwd) values (1,'" & name & "','" & name & "@example.org','pw1')")
        ' Closing and reopening the connection makes the program read advanceopt_det again, since
        ' it takes the multi-user flags when the database opens. Without the reopen, the new flags
        ' would not take effect for this test.
        con.Close()
        procto_accdatabase()
        Dim ml As New frmmultiuserlogin
        ml.Show()
        Return ml
    End Function

    ' Logs the first account in on the multi-user login screen.
    Public Function LoginFirst(ByVal ml As frmmultiuserlogin) As frmmode
        ' Index 0 is the first name in the combo box. With the single account that MultiUserLogin
        ' inserts, that is the account whose password is pw1.
        ml.cbousername.SelectedIndex = 0
        ml.txtpasswd.Text = "pw1"
        ml.butenter.PerformClick()
        Return OpenForm(Of frmmode)()
    End Function

    ' A control that frmmode makes at run time on its "Select by Exam#" tab.
    Public Function Made(Of T As Control)(ByVal fm As frmmode, ByVal name As String) As T
        ' panelselexam.Controls(name) gives Nothing for an unknown name, and CType(Nothing, T)
        ' stays Nothing. A test can therefore assert that a control such as rdoexam4 was not made.
        Return CType(fm.panelselexam.Controls(name), T)
    End Function

    ' Starts Exam1 from the start screen's menu and ends it unanswered; returns the grade sheet.
    Public Function TakeExam1(ByVal fm As frmmode) As frmgrade
        ' The first drop-down item of the exam-mode menu starts Exam1 directly, without the start
        ' screen's Next.
        fm.mnuexammode.DropDownItems(0).PerformClick()
        ' Ending the exam asks "Do you want to end the exam?", so TakeExam1 must run inside
        ' Answering. The grade sheet is open once the answer is given.
        MiveMex.My.Forms.frmexam.butexit.PerformClick()
        Return OpenForm(Of frmgrade)()
    End Function

    Public Sub DoubleClickRow(ByVal grid As DataGridView, ByVal row As Integer)
        ' The current cell is set first, so a handler that reads the current row sees the intended
        ' row, not row 0 left over from loading.
        grid.CurrentCell = grid.Rows(row).Cells(0)
        ' DataGridView has no public way to raise CellDoubleClick. Calling the protected
        ' OnCellDoubleClick through reflection runs the form's own double-click handler with
        ' column 0 of the given row.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, row)})
    End Sub

    ' Saves a result at the start of a second, so that a second save falls in the same second.
    Public Sub SaveTwice(ByVal fg As frmgrade)
        ' Wait until at most 300 ms of the current second have passed. Both clicks then have about
        ' 700 ms to land in the same second. For example, at 12:00:00.250 the two saves share
        ' second 00, while a start at .950 could split them across two seconds.
        Do While DateTime.Now.Millisecond > 300
            Threading.Thread.Sleep(5)
        Loop
        ' The first save stores the result. The second save must be refused, and that refusal is
        ' what the tests read from the messages.
        fg.butsaveres.PerformClick()
        fg.butsaveres.PerformClick()
    End Sub

    ' Answers the administrator login with the next password of the queue.
    Public Function AdminTyping(ByVal ParamArray passwords() As String) As Action(Of Integer)
        ' Each password is used once, in the order given. AdminTyping("wrong", "admin123",
        ' "admin123") answers a refused first attempt and then two successful logins.
        Dim left As New Queue(Of String)(passwords)
        Return Sub(n)
                   Dim fa As frmadminlogin = OpenForm(Of frmadminlogin)()
                   ' A password is typed only into an empty box. A handler call made before the
                   ' queued click has run therefore does not type twice. After a refusal, the next
                   ' password goes in only if the screen has emptied the box.
                   If fa IsNot Nothing AndAlso fa.txtpasswd.Text = "" AndAlso left.Count > 0 Then
                       fa.txtpasswd.Text = left.Dequeue()
                       ' BeginInvoke queues the Enter click, so it runs after this handler
                       ' returns, on the form's thread, and not nested inside it.
                       fa.BeginInvoke(New MethodInvoker(AddressOf fa.butenter.PerformClick))
                   End If
               End Sub
    End Function

    ' Runs act inside a message loop; True when the program ends the loop with Application.Exit (the
    ' loop takes the quit message, which would otherwise end the next dialog at once).
    Public Function Exits(ByVal act As Action) As Boolean
        ' Each tick of the 100 ms timer adds one. Tick 50 comes after about five seconds, so the
        ' program gets that long to end the loop by itself.
        Dim ticks As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                ticks += 1
                ' act runs on the first tick, from inside the message loop that Application.Run
                ' starts below. An Application.Exit from the program then ends this loop.
                If ticks = 1 Then act()
                ' This is the fallback when the program never exits. ExitThread ends the loop at
                ' tick 50, and the result is False.
                If ticks = 50 Then Application.ExitThread()
            End Sub
        t.Start()
        ' Application.Run with no form runs until Exit or ExitThread. The quit message is consumed
        ' here instead of reaching a later dialog.
        Application.Run()
        ' The timer is disposed so that it cannot tick again in the next test's message loop and
        ' call act a second time.
        t.Dispose()
        Return ticks < 50
    End Function
End Module

' A fresh database before each test; afterwards every form closed and the screen flags cleared.
Public MustInherit Class FreshScreens
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new test class instance for each test and disposes it afterwards. Every test
    ''' therefore starts from a fresh database.
    ''' </summary>
    Public Sub New()
        Db.Fresh()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToArray takes a copy, because disposing a form removes it from Application.OpenForms
        ' while the loop is still running.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        ' Clearing the default instance means that the next test's MiveMex.My.Forms.frmexam is a
        ' new exam form, not this test's disposed one.
        MiveMex.My.Forms.frmexam = Nothing
        ' These flags live in the program's shared module and would otherwise carry over between
        ' tests. The saved-result tests check that they are False after the screens close.
        gblnResOpen = False
        gblncandres = False
        gblncandres1 = False
        gblnrevbutclk = False
    End Sub
End Class

''' <summary>
''' Each test logs in and moves from screen to screen the way a user would. Messages come back from
''' Answering as "title|text", and database effects are checked with Query.
''' </summary>
Public Class ScreenTests
    Inherits FreshScreens

    <Fact>
    Public Sub LoginWritesTheNameAndOpensTheStartScreen()
        Dim su As New frmsingleuser
        su.Show()
        ' A new single-user login screen offers "Guest" as the name.
        Assert.Equal("Guest", su.txtuname.Text)
        su.txtuname.Text = "Alice"
        su.butenter.PerformClick()
        Assert.NotNull(OpenForm(Of frmmode)())
        Assert.Equal("Alice", gstrsuser)
        ' group_concat over all rows is exactly "Alice", so the login wrote a single row.
        Assert.Equal("Alice", Query("select group_concat(User_Name) from Singuser_login"))
    End Sub

    <Fact>
    Public Sub GuestIsNotWrittenAndAnEmptyNameIsRefused()
        Dim shown As List(Of String) = Answering(
            Sub()
                Dim su As New frmsingleuser
                su.Show()
                ' The empty name must be refused before any screen opens. The next assert checks
                ' this while the refusal message is being answered.
                su.txtuname.Text = ""
                su.butenter.PerformClick()
                Assert.Null(OpenForm(Of frmmode)())
                ' "gUEST" is treated as the guest whatever its case. The start screen opens and
                ' gstrsuser keeps the name as typed. Singuser_login stays at 0 rows, so no name is
                ' written.
                su.txtuname.Text = "gUEST"
                su.butenter.PerformClick()
            End Sub)
        Assert.Equal({"MiveMex|User Name cannot be empty,Please enter user name"}, shown)
        Assert.NotNull(OpenForm(Of frmmode)())
        Assert.Equal("gUEST", gstrsuser)
        Assert.Equal("0", Query("select count(*) from Singuser_login"))
    End Sub

    ' The login screen's product id is the product code, this machine's volume serial and
    ' its disk part (the last four characters of a disk serial Linux lists), the same on every run.
    <Fact>
    Public Sub ProductIdIsCodeVolumeAndDiskOnEveryRun()
        Dim ids As New List(Of String)
        For run As Integer = 1 To 2
            ' StrPid is cleared before each run, so the value read after Show is the one this
            ' login screen worked out, not a value left from the run before.
            StrPid = ""
            Using su As New frmsingleuser
                su.Show()
                ids.Add(StrPid)
            End Using
        Next
        Assert.Equal(ids(0), ids(1))
        Dim head As String = Query("select Product_Code from CodeInfo") & GetDriveVolumeNumber()
        Assert.StartsWith(head, ids(0))
        ' This takes the first non-empty serial found in each disk's sysfs entries, trying
        ' device/serial, serial and device/wwid in that order under every /sys/block directory.
        Dim serial As String = Directory.GetDirectories("/sys/block").SelectMany(Function(d) {"device/serial", "serial", "device/wwid"}.Select(Function(f) Path.Combine(d, f))).Where(AddressOf File.Exists).Select(Function(f) File.ReadAllText(f).Trim()).FirstOrDefault(Function(t) t <> "")
        ' The expected disk part is the last four characters of that serial with spaces removed,
        ' for example "1234567" gives "4567". When no serial exists, the product id ends in
        ' "AAAA".
        Assert.Equal(If(serial Is Nothing, "AAAA", Right(serial, 4).Replace(" ", "")), ids(0).Substring(head.Length))
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Dim fm As frmmode = Login()
        ' True means the Exit button ended the message loop within about five seconds, and no form
        ' is left afterwards.
        Assert.True(Exits(AddressOf fm.butexit.PerformClick))
        Assert.Empty(Application.OpenForms)
    End Sub

    <Fact>
    Public Sub ExitDuringAnExamNeitherAsksNorGrades()
        Dim shown As List(Of String) = Answering(
            Sub()
                Login().mnuexammode.DropDownItems(0).PerformClick()
                ' The exam's File > Exit ends the program at once. No message is shown, and
                ' incorrectquesexam stays empty because the exam is never graded.
                Assert.True(Exits(AddressOf MiveMex.My.Forms.frmexam.mnuexit.PerformClick))
            End Sub)
        Assert.Empty(shown)
        Assert.Empty(Application.OpenForms)
        Assert.Equal("0", Query("select count(*) from incorrectquesexam"))
    End Sub

    <Fact>
    Public Sub LogoutShowsANewLoginScreen()
        Dim fm As frmmode = Login()
        fm.mnulogout.PerformClick()
        ' Logging out disposes the start screen, not just hides it. The new login screen and
        ' gstrsuser both return to "Guest".
        Assert.True(fm.IsDisposed)
        Assert.Equal("Guest", OpenForm(Of frmsingleuser)().txtuname.Text)
        Assert.Equal("Guest", gstrsuser)
    End Sub

    ' A wrong password is refused; a remembered one is filled in on the next login.
    <Fact>
    Public Sub MultiUserLoginChecksThePassword()
        Dim ml As frmmultiuserlogin = MultiUserLogin()
        Dim shown As List(Of String) = Answering(
            Sub()
                ml.cbousername.SelectedIndex = 0
                ' pw2 is not the password stored for the account, so the only message expected is
                ' the refusal, and no start screen opens.
                ml.txtpasswd.Text = "pw2"
                ml.butenter.PerformClick()
                Assert.Null(OpenForm(Of frmmode)())
                ml.txtpasswd.Text = "pw1"
                ' Ticking "remember" on the successful login is what makes the next login screen
                ' fill in pw1 and tick the box once the account is selected.
                ml.chkrempass.Checked = True
                ml.butenter.PerformClick()
            End Sub)
        Assert.Equal({"MiveMex|Enter correct password of a user"}, shown)
        Assert.NotNull(OpenForm(Of frmmode)())
        Assert.Equal("bob", gstrmuser)
        Assert.Equal("bob@example.org", gstremailid)
        Dim again As New frmmultiuserlogin
        again.Show()
        again.cbousername.SelectedIndex = 0
        Assert.Equal("pw1", again.txtpasswd.Text)
        Assert.True(again.chkrempass.Checked)
        ' File > Exit asks as the Exit button does and ends the program.
        Assert.Equal({"MiveMex|Do you want to exit?"}, Answering(Sub() Assert.True(Exits(AddressOf again.mnuexit.PerformClick))))
    End Sub

    ' Multi-user: Log out opens the multi-user login again, and in exam mode any exam can be picked.
    <Fact>
    Public Sub MultiUserLogoutAndExamChoice()
        ' After the multi-user logout, the multi-user login opens again and no single-user screen
        ' appears.
        LoginFirst(MultiUserLogin()).mnulogout.PerformClick()
        Assert.Null(OpenForm(Of frmsingleuser)())
        Dim fm As frmmode = LoginFirst(OpenForm(Of frmmultiuserlogin)())
        fm.rdoexammode.PerformClick()
        ' The radio names count from zero, so rdoexam1 is the second exam. Its button opens the
        ' exam titled "Exam2".
        Assert.True(Made(Of RadioButton)(fm, "rdoexam1").CanSelect)
        Made(Of RadioButton)(fm, "rdoexam1").PerformClick()
        fm.butnext.PerformClick()
        Assert.Equal("Exam2", MiveMex.My.Forms.frmexam.Text)
    End Sub

    ' The account buttons open their screens only with the administrator's password.
    <Fact>
    Public Sub AccountScreensNeedTheAdministratorPassword()
        Dim ml As frmmultiuserlogin = MultiUserLogin()
        Dim shown As List(Of String) = Answering(
            Sub()
                ' Each account button first opens the administrator login. AdminTyping answers the
                ' first login with "wrong", which gives the single refusal message, then with
                ' "admin123". The edit button's login takes the last "admin123".
                ml.butcruseract.PerformClick()
                ml.butedituseract.PerformClick()
            End Sub, AdminTyping("wrong", "admin123", "admin123"))
        Assert.Equal({"MiveMex|Enter correct password of the administrator"}, shown)
        Assert.NotNull(OpenForm(Of frmcreateuseracount)())
        Assert.NotNull(OpenForm(Of frmeditremoveuseract)())
    End Sub

    ' The new account is offered on the login screen.
    <Fact>
    Public Sub CreatedAccountIsOfferedAtLogin()
        Dim ml As frmmultiuserlogin = MultiUserLogin()
        Dim shown As List(Of String) = Answering(
            Sub()
                ml.butcruseract.PerformClick()
                Dim fc As frmcreateuseracount = OpenForm(Of frmcreateuseracount)()
                fc.txtcandname.Text = "carol"
                fc.txtemailid.Text = "carol@example.org"
                fc.txtpasswd.Text = "pw2"
                ' The success message also asks whether to make another account. The form then
                ' stays open with its name box cleared.
                fc.butcreateuseract.PerformClick()
                Assert.Equal("", fc.txtcandname.Text)
            End Sub, AdminTyping("admin123"))
        Assert.Equal({"MiveMex|User account created successfully" & vbCrLf & "Do you want to create one more user account?"}, shown)
        ' The new account gets candid 2, next after bob's 1, and keeps the e-mail and password as
        ' typed.
        Assert.Equal("2|carol@example.org|pw2", Query("select candid||'|'||emailid||'|'||passwd from multiuser_login where candname='carol'"))
        Dim again As New frmmultiuserlogin
        again.Show()
        ' The combo box lists the accounts in candid order.
        Assert.Equal({"bob", "carol"}, again.cbousername.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub AccountFormRefusesBadEntries()
        Dim cases As String()() = {
            New String() {"", "ann@example.org", "pw", "Candidate name cannot be blank"},
            New String() {"annabelle12", "ann@example.org", "pw", "Candidate name cannot be more than 10 characters"},
            New String() {"ann", "", "pw", "emailid cannot be blank"},
            New String() {"ann", "annexample.org", "pw", "@ symbol to be used atleast once"},
            New String() {"ann", "a.n@mail.example.org", "pw", "for email-id maximumm two dots are allowed"},
            New String() {"ann", "ann@example.org", "", "Password cannot be blank"},
            New String() {"ann", "ann@example.org", "pw3456789", "Password cannot be more than 8 characters"}}
        Using fc As New frmcreateuseracount
            fc.Show()
            For Each c As String() In cases
                fc.txtcandname.Text = c(0)
                fc.txtemailid.Text = c(1)
                fc.txtpasswd.Text = c(2)
                ' Every case produces exactly one message, and the loop reuses the same form for
                ' all of them.
                Assert.Equal({"MiveMex|" & c(3)}, Answering(AddressOf fc.butcreateuseract.PerformClick))
            Next
        End Using
        ' No refused entry reached the table.
        Assert.Equal("0", Query("select count(*) from multiuser_login"))
    End Sub

    <Fact>
    Public Sub AccountsAreEditedAndRemoved()
        Dim ml As frmmultiuserlogin = MultiUserLogin()
        ' Rows 2 and 3 are added after the login screen is shown, so they appear in the edit grid
        ' without appearing in the login screen's list.
        Db.Execute("insert into multiuser_login (candid,candname,emailid,passwd) values (2,'carol','carol@example.org','pw2'),(3,'dave','dave@example.org','pw3')")
        Dim shown As List(Of String) = Answering(
            Sub()
                ml.butedituseract.PerformClick()
                Dim fe As frmeditremoveuseract = OpenForm(Of frmeditremoveuseract)()
                Dim grid As DataGridView = fe.dgeditremuseract
                Assert.Equal(3, grid.Rows.Count)
                ' Column 3 holds the password. A blank one is refused, and bob's stored password
                ' stays pw1.
                grid.Rows(0).Cells(3).Value = ""
                fe.butedit.PerformClick()
                Assert.Equal("pw1", Query("select passwd from multiuser_login where candid=1"))
                ' Saving with a non-empty password writes it, which the final query shows as new1.
                grid.Rows(0).Cells(3).Value = "new1"
                fe.butedit.PerformClick()
                ' The row header picks the row while its name cell is still being edited.
                grid.CurrentCell = grid.Rows(1).Cells(1)
                ' The name cell of row 1 (carol) stays in edit mode while the row is selected, as
                ' it would after a click on the row header. Delete must still remove that row.
                grid.BeginEdit(False)
                grid.ClearSelection()
                grid.Rows(1).Selected = True
                fe.butdelete.PerformClick()
                Assert.Equal({"bob", "dave"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
                ' Deleting only removes the row from the grid. This second save is what takes
                ' carol's row out of multiuser_login.
                fe.butedit.PerformClick()
            End Sub, AdminTyping("admin123"))
        Assert.Equal({"MiveMex|Password cannot be blank", "MiveMex|User account updated successfully", "MiveMex|Do you want to delete a row", "MiveMex|User account updated successfully"}, shown)
        Assert.Equal("1|bob|bob@example.org|new1,3|dave|dave@example.org|pw3", Query("select group_concat(candid||'|'||candname||'|'||emailid||'|'||passwd) from multiuser_login"))
    End Sub

    ' Shows the stored values, "Show defaults" brings back AdminDef's, OK saves; the new start
    ' screen offers as many exams as 20 questions give at 5 a piece.
    <Fact>
    Public Sub ExamConfigurationIsSaved()
        Dim fm As frmmode = Login()
        Dim seen As String = Nothing
        fm.rdoexamconf.Checked = True
        Dim shown As List(Of String) = Answering(AddressOf fm.butnext.PerformClick,
            Sub(n)
                Dim fc As frmexamconf = OpenForm(Of frmexamconf)()
                ' The form is configured only on the first call that finds it open. Later calls,
                ' such as while the success message is shown, return at once.
                If fc Is Nothing OrElse seen IsNot Nothing Then Return
                ' The stored values read 2 exams, 10 questions each, 70 %, 90 minutes, score 900
                ' and review on. "Show defaults" then turns the typed 7 back into 10.
                seen = String.Join(",", fc.txtnoofexams.Text, fc.txtnoofqusperexam.Text, fc.txtpasspercentage.Text, fc.txtmaxtime.Text, fc.txtmaxscore.Text, fc.chkreview.Checked)
                fc.txtnoofqusperexam.Text = "7"
                fc.butshowdef.PerformClick()
                seen &= "," & fc.txtnoofqusperexam.Text
                ' With 5 questions per exam, the 20 questions give 20 / 5 = 4 exams. The saved
                ' Exams value is 4, and the new start screen makes rdoexam0 to rdoexam3.
                fc.txtnoofqusperexam.Text = "5"
                fc.txtpasspercentage.Text = "80"
                fc.chkreview.Checked = False
                fc.chklearnmode.Checked = False
                ' The OK click, which shows the confirmation, is queued to run after this handler
                ' returns instead of inside it.
                fc.BeginInvoke(New MethodInvoker(AddressOf fc.butok.PerformClick))
            End Sub)
        Assert.Equal("2,10,70,90,900,True,10", seen)
        Assert.Equal({"Update|Configuration Updated Successfully"}, shown)
        ' The saved row has NofQues 5, pass 80, 4 exams and review 0.
        Assert.Equal("5|80|4|0", Query("select NofQues||'|'||PassPercentage||'|'||Exams||'|'||Review from AdminConfig"))
        ' OK hides the old start screen and shows a new one. Exactly one start screen is visible,
        ' and it is the one that lists the new exam count.
        Assert.False(fm.Visible)
        Dim shownMode As frmmode = OpenForm(Of frmmode)()
        Assert.NotNull(Made(Of RadioButton)(shownMode, "rdoexam3"))
        Assert.Null(Made(Of RadioButton)(shownMode, "rdoexam4"))
        Assert.Single(Application.OpenForms.OfType(Of frmmode)(), Function(f) f.Visible)
        ' Learn Mode is off: the start screen opens in Exam Mode.
        Assert.True(shownMode.rdoexammode.Checked AndAlso Not shownMode.rdolearnmode.Enabled AndAlso shownMode.panelselexam.Enabled)
    End Sub

    <Fact>
    Public Sub ExamConfigurationRefusesValuesOutOfRange()
        Dim cases As String()() = {
            New String() {"txtnoofqusperexam", "21", "Exam Questions|Number of questions per exam cannot be greater than total question"},
            New String() {"txtpasspercentage", "101", "Pass Percentage|Pass Percentage should be Less than or Equal to 100"},
            New String() {"txtmaxscore", "1001", "Maximim Score|Maximum score cannot be greater than 1000"},
            New String() {"txtmaxtime", "1000", "Exam Time|Please Specify the Time Less than 1000 Minutes"},
            New String() {"txtbegscore", "0", "Beginner Score|Beginner score cannot be zero"}}
        Dim fm As frmmode = Login()
        fm.rdoexamconf.Checked = True
        Dim k As Integer = 0
        Dim shown As List(Of String) = Answering(AddressOf fm.butnext.PerformClick,
            Sub(n)
                Dim fc As frmexamconf = OpenForm(Of frmexamconf)()
                ' Cases are entered one at a time. Each call that finds the form and has n at
                ' least k handles case k, then advances k.
                If fc Is Nothing OrElse n < k Then Return
                ' After the last case, Cancel is queued and k moves past cases.Length, so no
                ' further branch runs and the form closes without saving.
                If k = cases.Length Then
                    fc.BeginInvoke(New MethodInvoker(AddressOf fc.butcancel.PerformClick))
                    k += 1
                ElseIf k < cases.Length Then
                    ' Restoring the defaults before each case means only the one field of that
                    ' case is out of range.
                    fc.butshowdef.PerformClick()
                    fc.Controls.Find(cases(k)(0), True)(0).Text = cases(k)(1)
                    fc.BeginInvoke(New MethodInvoker(AddressOf fc.butok.PerformClick))
                    k += 1
                End If
            End Sub)
        ' Each case produces exactly its own message, in table order.
        Assert.Equal(cases.Select(Function(c) c(2)), shown)
        Assert.Single(Application.OpenForms.OfType(Of frmmode)(), Function(f) f.Visible)
        ' Nothing was saved: AdminConfig keeps 10 questions, 70 %, score 900, 90 minutes, beginner
        ' score 300 and 2 exams.
        Assert.Equal("10|70|900|90|300|2", Query("select NofQues||'|'||PassPercentage||'|'||MaxScore||'|'||MaxTime||'|'||BeginScore||'|'||Exams from AdminConfig"))
        ' Pasted text that is no number leaves the exam count as it was when the box is left.
        Using fc As New frmexamconf
            fc.Show()
            fc.txtnoofqusperexam.Text = "5x"
            ' Raise is given the protected OnLeave, the method that fires Leave. With "5x" as
            ' input, the exam count stays 2, the 20 questions at 10 per exam.
            Raise(fc.txtnoofqusperexam, "OnLeave", EventArgs.Empty)
            Assert.Equal("2", fc.txtnoofexams.Text)
        End Using
    End Sub

    ' Exam side: the start screen's Clear buttons.
    <Fact>
    Public Sub StartScreenClearsBookmarkedAndIncorrectLists()
        ' One bookmarked and two incorrect rows give both Clear buttons something to clear.
        Db.Execute("insert into BookMarkExam values (6); insert into incorrectquesexam values (11); insert into incorrectquesexam values (12)")
        Dim fm As frmmode = Login()
        Dim clears As Button() = {Made(Of Button)(fm, "butclearbookmark"), Made(Of Button)(fm, "butclearincorques")}
        ' Both Clear buttons stay disabled until Exam Mode is chosen, and they are enabled then
        ' because the lists are not empty.
        Assert.False(clears.Any(Function(b) b.Enabled))
        fm.rdoexammode.PerformClick()
        Assert.True(clears.All(Function(b) b.Enabled))
        Dim shown As List(Of String) = Answering(
            Sub()
                For Each b As Button In clears
                    ' The clearing is driven through a left mouse-down. OnMouseDown is protected,
                    ' so it is called by reflection.
                    GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                Next
            End Sub)
        Assert.Equal({"MiveMex|Do you want to clear all Bookmarked Questions?", "MiveMex|Do you want to clear all Incorrect Questions?"}, shown)
        ' After clearing, both buttons are disabled again and both tables are empty.
        Assert.False(clears.Any(Function(b) b.Enabled))
        Assert.Equal("0|0", Query("select (select count(*) from BookMarkExam)||'|'||(select count(*) from incorrectquesexam)"))
    End Sub

    ' Learn side: frmsettings' Clear buttons; the bookmarked choice then has nothing to take.
    <Fact>
    Public Sub LearnSettingsClearBookmarkedAndIncorrectLists()
        Db.Execute("insert into BookMarkExam values (3); insert into incorrectques values (4)")
        ' Next with the default choice opens the learn settings, frmsettings.
        Login().butnext.PerformClick()
        Dim fs As frmsettings = OpenForm(Of frmsettings)()
        Assert.True(fs.butclearbookmark.Enabled AndAlso fs.butclearincorrectques.Enabled)
        fs.rdobookmarkques.Checked = True
        Dim shown As List(Of String) = Answering(
            Sub()
                fs.butclearbookmark.PerformClick()
                fs.butclearincorrectques.PerformClick()
                ' With the lists cleared, Next on the bookmarked choice is refused with the third
                ' message, and no exam opens.
                fs.butnext.PerformClick()
            End Sub)
        Assert.Equal({"MiveMex|Do you want to clear all Bookmarked Questions?", "MiveMex|Do you want to clear all Incorrect Questions?",
                      "MiveMex|BookMarked questions are not available"}, shown)
        Assert.False(fs.butclearbookmark.Enabled OrElse fs.butclearincorrectques.Enabled)
        Assert.Equal("0|0", Query("select (select count(*) from BookMarkExam)||'|'||(select count(*) from incorrectques)"))
        Assert.Null(OpenForm(Of frmexam)())
    End Sub

    ' Exam2 takes the second block of NofQues (10) questions.
    <Fact>
    Public Sub NumberedExamTakesItsBlockOfQuestions()
        Dim fm As frmmode = Login()
        fm.rdoexammode.PerformClick()
        ' rdoexam1 is the second exam. With NofQues 10, it takes questions 11 to 20: (2 - 1) × 10
        ' + 1 up to 2 × 10.
        Made(Of RadioButton)(fm, "rdoexam1").Checked = True
        fm.butnext.PerformClick()
        Assert.Same(MiveMex.My.Forms.frmexam, OpenForm(Of frmexam)())
        Assert.Equal("Exam2", MiveMex.My.Forms.frmexam.Text)
        Assert.Equal("11,12,13,14,15,16,17,18,19,20", Query("select group_concat(QId) from (select QId from QuestIds order by QId)"))
        ' The exam time is the stored maximum of 90 minutes.
        Assert.Equal(90, gintExamTime)
    End Sub

    <Fact>
    Public Sub FinalExamDrawsFromTheWholeBank()
        Dim fm As frmmode = Login()
        fm.rdoexammode.PerformClick()
        Made(Of RadioButton)(fm, "rdofinalexam").Checked = True
        fm.butnext.PerformClick()
        Assert.Equal("Final Exam", OpenForm(Of frmexam)().Text)
        ' This yields 10 rows, all distinct and all within the bank's QIds 1 to 20. The comparison
        ' in SQLite gives 1 when it holds.
        Assert.Equal("10|10|1", Query("select count(*)||'|'||count(distinct QId)||'|'||(min(QId)>=1 and max(QId)<=20) from QuestIds"))
    End Sub

    ' None bookmarked is refused; a question bookmarked in an exam is retaken, still bookmarked.
    <Fact>
    Public Sub BookmarkedExamRetakesTheBookmarkedQuestion()
        Dim bookmarked As Short
        Dim shown As List(Of String) = Answering(
            Sub()
                Dim fm As frmmode = Login()
                fm.rdoexammode.PerformClick()
                Made(Of RadioButton)(fm, "rdobookmarkexam").Checked = True
                fm.butnext.PerformClick()
                ' No question is bookmarked yet, so the first attempt is refused and no exam
                ' opens.
                Assert.Null(OpenForm(Of frmexam)())
                fm.mnuexammode.DropDownItems(0).PerformClick()
                MiveMex.My.Forms.frmexam.chkbookmarkques.Checked = True
                ' gintqid is the question on screen when the box is ticked. The later bookmarked
                ' exam must consist of that single QId.
                bookmarked = gintqid
                MiveMex.My.Forms.frmexam.butexit.PerformClick()
                ' The grade sheet's Close returns to a start screen, which is fetched anew because
                ' it may not be the earlier form.
                OpenForm(Of frmgrade)().butclose.PerformClick()
                fm = OpenForm(Of frmmode)()
                fm.rdoexammode.PerformClick()
                Made(Of RadioButton)(fm, "rdobookmarkexam").Checked = True
                fm.butnext.PerformClick()
            End Sub)
        Assert.Equal("MiveMex|Bookmarked questions are not available", shown(0))
        Assert.Equal("Bookmarked Questions Exam", OpenForm(Of frmexam)().Text)
        Assert.Equal(CStr(bookmarked), Query("select group_concat(QId) from QuestIds"))
        Assert.True(MiveMex.My.Forms.frmexam.chkbookmarkques.Checked)
    End Sub

    ' The questions left unanswered in Exam1 come back as the incorrect-questions exam.
    <Fact>
    Public Sub IncorrectExamRetakesTheQuestionsGradedWrong()
        Answering(
            Sub()
                ' Every question of Exam1 is left unanswered, and each is counted as incorrect.
                TakeExam1(Login()).butclose.PerformClick()
                Dim fm As frmmode = OpenForm(Of frmmode)()
                fm.rdoexammode.PerformClick()
                Made(Of RadioButton)(fm, "rdoincorrectexam").Checked = True
                fm.butnext.PerformClick()
            End Sub)
        Assert.Equal("Incorrectly Answered Questions Exam", OpenForm(Of frmexam)().Text)
        ' The incorrect-questions exam holds QIds 1 to 10, the whole of Exam1, with Index equal to
        ' QId.
        Assert.Equal("1:1,2:2,3:3,4:4,5:5,6:6,7:7,8:8,9:9,10:10", Query("select group_concat([Index]||':'||QId) from QuestIds"))
        Assert.Equal(10, gintExTotQues)
    End Sub

    ' Three questions of category 1 from its second, all of category 4, in question order; 15 minutes.
    <Fact>
    Public Sub CategoryExamTakesTheChosenRows()
        Dim fm As frmmode = Login()
        fm.rdoexammode.PerformClick()
        fm.TabControl1.SelectedTab = fm.selcat
        Dim grid As DataGridView = fm.datagrdcustomize
        ' Column 2 gives each category's question count. The counts 6, 5, 5 and 4 add up to the 20
        ' questions of the bank.
        Assert.Equal("6,5,5,4", String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value)))
        ' Three questions are taken from category 1, starting at its second. Ticking column 5 of
        ' row 3 takes all four of category 4.
        grid.Rows(0).Cells(3).Value = 3
        grid.Rows(0).Cells(4).Value = 2
        grid.Rows(3).Cells(5).Value = True
        fm.txtexamduration.Text = "15"
        ' With random order off, the questions come in QId order. That gives 2, 5 and 7 from
        ' category 1 and 8, 13, 14 and 18 from category 4, for 7 questions in total.
        fm.chkrandques.Checked = False
        fm.butnext.PerformClick()
        Assert.Equal("Category wise Exam", OpenForm(Of frmexam)().Text)
        Assert.Equal("1:2,2:5,3:7,4:8,5:13,6:14,7:18", Query("select group_concat([Index]||':'||QId) from QuestIds"))
        Assert.Equal(15, gintExamTime)
        Assert.Equal(7, gintExTotQues)
    End Sub

    <Fact>
    Public Sub CategoryExamRefusesImpossibleRows()
        ' count, start, duration, message
        Dim cases As String()() = {
            New String() {"7", "1", "15", "MiveMex|Number of question selected cannot be greater than total number of question in row 1" & vbCrLf & "of column 4"},
            New String() {"2", "0", "15", "MiveMex|Starting from question cannot be 0 in row 1 of column 5"},
            New String() {"3", "5", "15", "MiveMex|Sufficient questions are not available check row 1 of column 4 and 5"},
            New String() {"3", "1", "", "Exam Questions|Please Enter the Duration of the exam"},
            New String() {"3", "1", "1000", "Exam TIme|Please Specify the Time Less than 1000 Minutes"},
            New String() {"0", "1", "15", "MiveMex|Total Question cannot be zero, select question from at least one category"}}
        Dim fm As frmmode = Login()
        fm.rdoexammode.PerformClick()
        fm.TabControl1.SelectedTab = fm.selcat
        For Each c As String() In cases
            fm.datagrdcustomize.Rows(0).Cells(3).Value = CInt(c(0))
            fm.datagrdcustomize.Rows(0).Cells(4).Value = CInt(c(1))
            fm.txtexamduration.Text = c(2)
            ' Every case gives one message, the row values are replaced for the next case, and no
            ' exam is opened.
            Assert.Equal({c(3)}, Answering(AddressOf fm.butnext.PerformClick))
        Next
        Assert.Null(OpenForm(Of frmexam)())
    End Sub

    ' Four questions from the third, in order; the bookmarked one is flagged in the session.
    <Fact>
    Public Sub LearnSessionTakesTheChosenQuestions()
        Db.Execute("insert into BookMarkExam values (4)")
        Login().butnext.PerformClick()
        Dim fs As frmsettings = OpenForm(Of frmsettings)()
        ' Four questions from the third give QIds 3 to 6. QId 4 is bookmarked, so only its
        ' Bookmarked column is 1.
        fs.rdoselectnoofques.Checked = True
        fs.txtnoofques.Text = "4"
        fs.txtstartfrom.Text = "3"
        fs.chkrandques.Checked = False
        fs.txtexamduration.Text = "20"
        fs.butnext.PerformClick()
        ' No handle means the settings form was disposed rather than hidden.
        Assert.False(fs.IsHandleCreated)
        Assert.Same(MiveMex.My.Forms.frmexam, OpenForm(Of frmexam)())
        ' The learn session runs outside exam mode, so Show Answer is available.
        Assert.False(gblnExamMode)
        Assert.True(MiveMex.My.Forms.frmexam.butshowans.Enabled)
        Assert.Equal(20, gintExamTime)
        Assert.Equal("1:3:0,2:4:1,3:5:0,4:6:0", Query("select group_concat([Index]||':'||QId||':'||Bookmarked) from QuestIds"))
    End Sub

    <Fact>
    Public Sub LearnSessionRefusesSetsItCannotFill()
        Login().butnext.PerformClick()
        Dim fs As frmsettings = OpenForm(Of frmsettings)()
        Dim shown As List(Of String) = Answering(
            Sub()
                fs.rdobookmarkques.Checked = True
                fs.butnext.PerformClick()
                fs.rdoincorrectques.Checked = True
                fs.butnext.PerformClick()
                fs.rdoselectnoofques.Checked = True
                ' Five questions from the 17th would need QIds 17 to 21, but the bank ends at 20,
                ' so this is refused.
                fs.txtnoofques.Text = "5"
                fs.txtstartfrom.Text = "17"
                fs.butnext.PerformClick()
                ' Start 1 now fits, so the only fault left for the last Next is the 1000-minute
                ' duration.
                fs.txtstartfrom.Text = "1"
                fs.txtexamduration.Text = "1000"
                fs.butnext.PerformClick()
            End Sub)
        Assert.Equal({"MiveMex|BookMarked questions are not available", "MiveMex|Incorrect questions are not available",
                      "Exam Questions|Sufficient Questions not available", "Exam TIme|Please Specify the Time Less than 1000 Minutes"}, shown)
        Assert.Null(OpenForm(Of frmexam)())
    End Sub

    ' Cancel keeps every question; Save keeps the ticked categories (2 and 4), which the session takes.
    <Fact>
    Public Sub CustomisedSessionTakesTheTickedCategories()
        Login().butnext.PerformClick()
        Dim fs As frmsettings = OpenForm(Of frmsettings)()
        Dim choose As Action(Of Boolean) =
            Sub(save)
                ' Checking the customise option opens frmcustomizeques. The handler ticks grid
                ' rows 1 and 3 and then saves or cancels.
                Answering(Sub() fs.rdocustques.Checked = True,
                    Sub(n)
                        Dim fc As frmcustomizeques = OpenForm(Of frmcustomizeques)()
                        If fc Is Nothing Then Return
                        fc.datagrdcustomize.Rows(1).Cells(3).Value = True
                        fc.datagrdcustomize.Rows(3).Cells(3).Value = True
                        If save Then fc.butsaveclose.PerformClick() Else fc.butcancel.PerformClick()
                    End Sub)
            End Sub
        choose(False)
        ' Cancel leaves Cust_Ques with all 20 questions.
        Assert.Equal("20", Query("select count(*) from Cust_Ques"))
        ' Moving to another option first makes the next Checked = True on rdocustques a change
        ' again. Without that, its CheckedChanged would not fire and the customise form would not
        ' reopen.
        fs.rdoselallques.Checked = True
        choose(True)
        fs.chkrandques.Checked = False
        fs.butnext.PerformClick()
        ' The session takes the nine questions of the two ticked categories in QId order, since
        ' random order is off.
        Assert.Equal("3,4,5,6,10,13,14,17,18", Query("select group_concat(QId) from QuestIds"))
        Assert.Equal(9, gintExTotQues)
    End Sub

    ' Help > About and Help > Register from the start screen, learn settings, exam, review and grade sheet.
    <Fact>
    Public Sub HelpMenusOpenAboutAndRegister()
        Dim seen As New List(Of String)
        ' The review screen is driven through this queue: About first, then Register, then Close.
        ' Each step is queued with BeginInvoke on the review form.
        Dim inReview As New Queue(Of String)({"about", "register", "close"})
        Answering(
            Sub()
                Dim fm As frmmode = Login()
                fm.mnuabt.PerformClick()
                fm.mnureg.PerformClick()
                fm.butnext.PerformClick()
                Dim fs As frmsettings = OpenForm(Of frmsettings)()
                fs.mnuabout.PerformClick()
                fs.mnuregister.PerformClick()
                fs.butnext.PerformClick()
                Dim fe As frmexam = MiveMex.My.Forms.frmexam
                fe.mnuabout.PerformClick()
                fe.mnureg.PerformClick()
                fe.butreview.PerformClick()
                fe.butexit.PerformClick()
                Dim fg As frmgrade = OpenForm(Of frmgrade)()
                fg.mnuabout.PerformClick()
                fg.mnureg.PerformClick()
            End Sub,
            Sub(n)
                Dim fa As frmabout = OpenForm(Of frmabout)()
                Dim fh As frmhelpregister = OpenForm(Of frmhelpregister)()
                Dim fr As frmreview = OpenForm(Of frmreview)()
                ' About is closed with OK and the registration screen with Close. What each showed
                ' is recorded first, so every screen adds the pair of About text and "User
                ' Registration".
                If fa IsNot Nothing Then
                    seen.Add(fa.lbltitle.Text & " " & fa.lblversion.Text)
                    fa.butok.PerformClick()
                ElseIf fh IsNot Nothing Then
                    seen.Add(fh.Text)
                    fh.Close()
                ElseIf fr IsNot Nothing AndAlso inReview.Count > 0 Then
                    Select Case inReview.Dequeue()
                        Case "about" : fr.BeginInvoke(New MethodInvoker(AddressOf fr.mnuabt.PerformClick))
                        Case "register" : fr.BeginInvoke(New MethodInvoker(AddressOf fr.mnuregister.PerformClick))
                        Case Else : fr.Close()
                    End Select
                End If
            End Sub)
        ' The About screen shows the product name and a three-part version, major.minor.build.
        Dim about As String = MiveMex.My.Application.Info.ProductName & " Version : " & MiveMex.My.Application.Info.Version.ToString(3)
        ' Five screens each add one About and one Register entry: start screen, learn settings,
        ' exam, review and grade sheet.
        Assert.Equal(Enumerable.Repeat({about, "User Registration"}, 5).SelectMany(Function(x) x), seen)
    End Sub

    ' The results file lists the exam's questions in order; its row goes to ResultsBrief; a
    ' second save in the same second is refused.
    <Fact>
    Public Sub SavedResultHasItsFileAndOneRow()
        Dim shown As List(Of String) = Answering(Sub() SaveTwice(TakeExam1(Login())))
        Assert.Equal({"MiveMex|Do you want to end the exam?", "Results|Result Saved", "Result|Result already saved"}, shown)
        Dim name As String = Query("select FileName from ResultsBrief")
        ' The file name is the user name and two groups of digits, which is what lets a second
        ' save in the same second be refused.
        Assert.Matches("^Alice_\d{4}_\d{6}$", name)
        ' App_path is turned into a path with forward slashes before the results folder is joined,
        ' so the file is found on Linux.
        Dim lines As String() = File.ReadAllLines(Path.Combine(CStr(App_path()).Replace("\", "/"), "results", name))
        ' The "qid : " lines of the file give the exam's QIds in the same order as QuestIds'
        ' Index.
        Assert.Equal(Query("select group_concat(QId) from (select QId from QuestIds order by [Index])"), String.Join(",", lines.Where(Function(l) l.StartsWith("qid : ")).Select(Function(l) l.Substring(6))))
        ' No answers give score 0, below the pass score of 630, which is 70 % of the maximum 900,
        ' so the result is Fail.
        Assert.Equal("1|Alice|Alice|0|630|900|0|Fail|N10-009", Query("select group_concat([Index]||'|'||CandidateName||'|'||UserName||'|'||Score||'|'||PassScore||'|'||MaxScore||'|'||Percentage||'|'||Result||'|'||ExamNum) from ResultsBrief"))
    End Sub

    ' In multi-user mode the result goes to Muser_ResultsBrief with the e-mail address, also once only.
    <Fact>
    Public Sub MultiUserResultIsSavedOnceUnderItsUser()
        Dim ml As frmmultiuserlogin = MultiUserLogin()
        Dim shown As List(Of String) = Answering(Sub() SaveTwice(TakeExam1(LoginFirst(ml))))
        Assert.Equal("Result|Result already saved", shown.Last())
        Assert.Equal("1|bob|bob|bob@example.org", Query("select group_concat([Index]||'|'||CandidateName||'|'||UserName||'|'||Email_id) from Muser_ResultsBrief"))
        ' The multi-user save writes nothing to the single-user table.
        Assert.Equal("0", Query("select count(*) from ResultsBrief"))
    End Sub

    ' The saved result reopens from its file on the grade sheet, whose Review opens a
    ' read-only exam; closing goes back through the list to the start screen.
    <Fact>
    Public Sub SavedResultReopensReadOnly()
        Dim fm As frmmode = Nothing
        Dim order As String = Nothing
        Dim shown As List(Of String) = Answering(
            Sub()
                Dim fg As frmgrade = TakeExam1(Login())
                fg.butsaveres.PerformClick()
                fg.butclose.PerformClick()
                order = Query("select group_concat(QId) from (select QId from QuestIds order by [Index])")
                ' Emptying QuestIds means the reopened result can only get its questions back from
                ' the saved file. The final order check depends on this.
                Db.Execute("delete from QuestIds")
                fm = OpenForm(Of frmmode)()
                fm.rdoprevreport.Checked = True
                fm.butnext.PerformClick()
                DoubleClickRow(OpenForm(Of frmcandresults)().dgcandres, 0)
                DoubleClickRow(OpenForm(Of frmsavedres)().dgsavedres, 0)
                fg = OpenForm(Of frmgrade)()
                Assert.True(gblnResOpen)
                Assert.Equal("Score Obtained :0 Fail", fg.lblscoreobt.Text & " " & fg.lblresult.Text)
                ' On a reopened result, this button opens the read-only exam and saves nothing, so
                ' no second "Result Saved" is shown.
                fg.butsaveres.PerformClick()
                Dim fx As frmexam = OpenForm(Of frmexam)()
                Assert.False(fx.tmrexamtime.Enabled OrElse fx.butreview.Enabled OrElse fx.butshowans.Enabled)
                fx.butexit.PerformClick()
                OpenForm(Of frmgrade)().butclose.PerformClick()
                OpenForm(Of frmsavedres)().butclose.PerformClick()
            End Sub)
        Assert.Equal({"MiveMex|Do you want to end the exam?", "Results|Result Saved"}, shown)
        Assert.Equal(order, Query("select group_concat(QId) from (select QId from QuestIds order by [Index])"))
        ' Closing the screens clears the result flags, and the same start screen is shown again.
        Assert.False(gblnResOpen OrElse gblncandres OrElse gblncandres1)
        Assert.Same(fm, OpenForm(Of frmmode)())
    End Sub

    <Fact>
    Public Sub DeletedResultLosesFileAndRow()
        Dim file As String = Nothing
        Dim fs As frmsavedres = Nothing
        Dim shown As List(Of String) = Answering(
            Sub()
                Dim fg As frmgrade = TakeExam1(Login())
                fg.butsaveres.PerformClick()
                fg.butclose.PerformClick()
                ' The results file named in ResultsBrief exists before the deletion.
                file = Path.Combine(CStr(App_path()).Replace("\", "/"), "results", Query("select FileName from ResultsBrief"))
                Assert.True(IO.File.Exists(file))
                OpenForm(Of frmmode)().mnumanagesavedres.PerformClick()
                Dim fc As frmcandresults = OpenForm(Of frmcandresults)()
                fc.dgcandres.Rows(0).Selected = True
                fc.butview.PerformClick()
                fs = OpenForm(Of frmsavedres)()
                fs.dgsavedres.Rows(0).Selected = True
                ' Deleting asks for confirmation, then removes both the file and the ResultsBrief
                ' row, and the grid is left empty.
                fs.butdelete.PerformClick()
            End Sub)
        Assert.Equal("MiveMex|Do you want to delete a row", shown.Last())
        Assert.False(IO.File.Exists(file))
        Assert.Equal("0", Query("select count(*) from ResultsBrief"))
        Assert.Equal(0, fs.dgsavedres.Rows.Count)
    End Sub
End Class

' Sending a candidate report ends in a request to the maker's report server, which the stand-in web
' server answers (it must be running, as for WebTests).
Public Class ReportWebTests
    Inherits FreshScreens

    <Fact>
    Public Sub ReportOfASavedResultReachesTheServer()
        ' A new random name each run keeps this run's report file apart from files left in the
        ' server's reports folder by earlier runs.
        Dim name As String = "r" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The saved result is inserted directly with Index 1, so the report is named after the
        ' name plus that Index, "1_rep.txt".
        Db.Execute("insert into Muser_ResultsBrief values (1,'" & name & "','" & name & "','Network+','1 Jan 2026',' 10:00:00',900,630,900,100,'Pass','f','N10-009','" & name & "@example.org')")
        Dim ml As frmmultiuserlogin = MultiUserLogin(name)
        Dim shown As List(Of String) = Answering(
            Sub()
                Dim fm As frmmode = LoginFirst(ml)
                fm.rdoprevreport.Checked = True
                fm.butnext.PerformClick()
                Dim fc As frmcandresults = OpenForm(Of frmcandresults)()
                fc.dgcandres.Rows(0).Selected = True
                fc.butsendrep.PerformClick()
            End Sub)
        Assert.Equal({"MiveMex|Report " & name & "1_rep.txt has been received."}, shown)
        ' Exactly one file in the server's reports folder ends in this run's report name, and it
        ' starts with the candidate's e-mail and name.
        Dim kept As String = File.ReadAllText(Directory.GetFiles("/var/lib/mivemex-web/reports", "*_" & name & "1_rep.txt").Single())
        Assert.StartsWith("Email: " & name & "@example.org" & vbLf & vbLf & "Candidate Name : " & name, kept)
        Assert.Contains(" Score obtained :900", kept)
    End Sub
End Class
