' Jobs that end in a request to the maker's servers. The stand-in web server (stubs/WebServer) answers
' them here and must be set up and running: stubs/WebServer/setup.sh, then WebServer.exe (see README).
Imports System.IO
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

Public Class WebTests
    ' Where the stand-in server keeps what it receives.
    Const Received As String = "/var/lib/mivemex-web"

    Private Shared Function FilesIn(ByVal folder As String) As String()
        Dim dir As String = Path.Combine(Received, folder)
        Return If(Directory.Exists(dir), Directory.GetFiles(dir), New String() {})
    End Function

    ' Opens Send Feedback as frmexam does (New + ShowDialog), fills it in and presses Send.
    Private Shared Function SendFeedback(ByVal from As String, ByVal body As String) As List(Of String)
        MiveMex.modcon.gintqid = 12
        Dim frm As New MiveMex.frmsendfeedback
        Dim pressed As Boolean = False
        Dim shown As List(Of String) = Answering(Sub()
                                                     MiveMex.modcon.procto_accdatabase()
                                                     frm.ShowDialog()
                                                 End Sub,
                                                 Sub(answered)
                                                     If answered > 0 Then
                                                         frm.Close()
                                                     ElseIf Not pressed AndAlso frm.Visible Then
                                                         pressed = True
                                                         frm.txtfromadd.Text = from
                                                         frm.txtbody.Text = body
                                                         frm.BeginInvoke(New MethodInvoker(AddressOf frm.butsend.PerformClick))
                                                     End If
                                                 End Sub)
        frm.Dispose()
        Return shown
    End Function

    <Fact>
    Public Sub FeedbackReachesServerAndShowsItsAnswer()
        Dim body As String = "Answer B & C are both right = typo " & Guid.NewGuid().ToString()
        Dim shown As List(Of String) = SendFeedback("tester@example.org", body)
        Assert.EndsWith("|Thank you. Your feedback has been received.", shown.Single())
        Dim kept As String = File.ReadAllText(FilesIn("feedback").Single(Function(f) File.ReadAllText(f).Contains(body)))
        Assert.Contains("From: tester@example.org", kept)
        Assert.Contains(" : 12" & vbLf, kept)
    End Sub

    <Fact>
    Public Sub BlankFeedbackIsRefusedBeforeAnyRequest()
        Dim before As Integer = FilesIn("feedback").Length
        Dim shown As List(Of String) = SendFeedback("tester@example.org", "")
        Assert.Equal({"Feedback|Message content cannot be blank"}, shown)
        Assert.Equal(before, FilesIn("feedback").Length)
    End Sub

    ' The crash handler as the application framework runs it on an unhandled exception; the user
    ' answers Yes to "send report?".
    <Fact>
    Public Sub CrashReportArrives()
        Directory.CreateDirectory("/usr/share/MiveMexs.com/ITESetup")
        Dim token As String = Guid.NewGuid().ToString()
        Dim ex As Exception
        Try
            Throw New InvalidOperationException("web test " & token)
        Catch e As Exception
            ex = e
        End Try
        Dim app As WindowsFormsApplicationBase = MiveMex.My.MyProject.Application
        Dim onUnhandled As MethodInfo = GetType(WindowsFormsApplicationBase).GetMethod("OnUnhandledException", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim shown As List(Of String) = Answering(Sub() onUnhandled.Invoke(app, New Object() {New UnhandledExceptionEventArgs(False, ex)}))
        Assert.Equal("Send Error Report|Report Sent.", shown.Last())
        Dim kept As String = File.ReadAllText(FilesIn("errorlogs").Single(Function(f) File.ReadAllText(f).Contains(token)))
        Assert.StartsWith("Title: web test " & token, kept)
        Assert.Contains("StackTrace: ", kept)
        ' The machine's lines come from the WMI stand-in.
        Assert.Matches("OS Version: \d+(\.\d+)+ SP 0\.0", kept)
        Assert.Contains("OS bits: " & IntPtr.Size * 8 & "-bit", kept)
    End Sub
End Class
