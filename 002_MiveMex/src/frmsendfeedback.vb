' Lets a user send feedback on the current question to a web endpoint. On load, the recipient is
' fixed and the subject is built from the exam name in the AdminConfig table plus gintqid. On
' send, the inputs are checked in order: sender not blank, body not blank, then a valid sender
' address. The fields are then posted as a URL-encoded form and the server's reply text is shown.
' fetch_examname uses the shared connection con, so it must already be open when the form loads.
Imports System.Text
Imports System.IO
Imports System.Net
Public Class frmsendfeedback

    Private Sub frmsendfeedback_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtfromadd.Text = ""
        txtbody.Text = ""
        txttoadd.Text = "question_feedback@vendor.example"
        Dim exmname As String = fetch_examname()
        ' For example, exam name "X" and gintqid 7 give the subject "SE - X : 7".
        txtsubject.Text = "SE - " + exmname + " : " & gintqid
    End Sub

    Private Function fetch_examname() As String
        Dim strexmname As String = ""
        Dim cmdgetexmname As OleDb.OleDbCommand
        Dim drexmname As OleDb.OleDbDataReader

        cmdgetexmname = New OleDb.OleDbCommand("select ExamName from AdminConfig", con)
        drexmname = cmdgetexmname.ExecuteReader
        ' Only the first row is read; with no rows the subject gets an empty exam name.
        If drexmname.HasRows Then
            drexmname.Read()
            strexmname = drexmname.Item(0)
        End If
        drexmname.Close()
        Return strexmname
    End Function


    Function IsAlphaNum(ByVal sString As String) As Boolean
        ' In Like, [!...] matches any one character outside the set, so a single space or other
        ' symbol gives False. An empty string has no such character and returns True.
        If sString Like "*[!0-9A-Za-z.@_-]*" Then
            Return (False)
        Else
            Return (True)
        End If
    End Function

    Function IsValidEmail(ByVal Email As String) As Boolean
        If IsAlphaNum(Email) Then
            Dim intSpaceAt As Integer    'Checks for a space
            Dim intAt As Integer         'Checks for an @
            Dim intDot As Integer        'Checks for a .
            Dim intAtPosition As Integer 'Checks for an @ in the wrong position
            Dim intDotPosition As Integer 'Checks for a wrongly positioned .
            Dim intDuplicateDots As Integer
            Dim intAtDot As Integer
            ' Assumes the address is valid, then any one failed check sets it to False.
            IsValidEmail = True
            intSpaceAt = InStr(1, Email, " ", vbTextCompare)
            ' InStrRev finds the last "@" and InStr the first, so they differ exactly when there
            ' are two or more.
            intAtPosition = InStrRev(Email, "@", -1, vbTextCompare)
            intAt = InStr(1, Email, "@", vbTextCompare)
            intAtDot = InStr(1, Email, "@.", vbTextCompare)
            intDotPosition = InStr(1, Email, ".@", vbTextCompare)
            intDot = InStr(intAt + 2, Email, ".", vbTextCompare)
            intDuplicateDots = InStr(intAt + 2, Email, "..", vbTextCompare)
            If intAtDot > 0 Or intDotPosition > 0 Or intAtPosition <> intAt Or intSpaceAt > 0 Or intAt = 0 Or intDot = 0 Or intDuplicateDots > 0 Or Strings.Right(Email, 1) = "." Then
                IsValidEmail = False
            End If
        Else
            IsValidEmail = False
        End If
    End Function


    Private Sub butsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsend.Click
        If txtfromadd.Text = "" Then
            MsgBox("From address cannot be blank", MsgBoxStyle.Information, "Feedback")
            txtfromadd.Focus()
            Exit Sub
        End If
        If txtbody.Text = "" Then
            MsgBox("Message content cannot be blank", MsgBoxStyle.Information, "Feedback")
            txtbody.Focus()
            Exit Sub
        End If
        If IsValidEmail(txtfromadd.Text) = False Then
            MsgBox("Please check the email id", MsgBoxStyle.Exclamation, "Invalid Email id")
            txtfromadd.Focus()
            Exit Sub
        End If

        Try
            If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
                ' ServicePointManager is process-wide, so this protocol choice also applies to
                ' later requests from the application.
                System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls Or System.Net.SecurityProtocolType.Tls11 Or System.Net.SecurityProtocolType.Tls12

                Dim sURL As String = "https://www.vendor-registration.example/Feedback.php"
                Dim sRequest As HttpWebRequest = WebRequest.Create(New Uri(sURL))
                Dim sResponse As WebResponse
                Dim sReader As StreamReader
                Dim sData As String
                Dim sStream As Stream
                Dim sPostData As String = ""
                Dim buffer() As Byte
                ' Each value is percent-escaped so "&", "=" and non-ASCII text in the body cannot
                ' break the form fields.
                sPostData = "&from=" + Uri.EscapeDataString(txtfromadd.Text) + "&to=" + Uri.EscapeDataString(txttoadd.Text) + "&sub=" + Uri.EscapeDataString(txtsubject.Text) + "&body=" + Uri.EscapeDataString(txtbody.Text)
                buffer = System.Text.Encoding.UTF8.GetBytes(sPostData)
                'save the post data in request stream
                sRequest.Method = "POST"
                sRequest.ContentType = "application/x-www-form-urlencoded"

                sStream = sRequest.GetRequestStream()
                Try
                    sStream.Write(buffer, 0, buffer.Length)
                Finally
                    ' The request stream must be closed before GetResponse so the body is complete
                    ' when sent.
                    sStream.Close()
                End Try

                'Get the response from server

                sResponse = sRequest.GetResponse()
                Try

                    sStream = sResponse.GetResponseStream()

                    sReader = New StreamReader(sStream)

                    'read the response data

                    sData = sReader.ReadToEnd()

                    'close the objects

                    sReader.Close()

                    sStream.Close()
                    MsgBox(sData)
                Finally
                    sResponse.Close()
                End Try
                ' The form closes only after a reply has been read, so a failed send leaves the
                ' user's text in place.
                Me.Close()
            Else
                MsgBox("You need internet connection to use this feature", MsgBoxStyle.Information, "No internet connection")
            End If
        Catch ex As Exception
            ' GetResponse throws a WebException for HTTP error statuses too, so server errors also
            ' show this connection message.
            MsgBox("Unable to send feedback,please check internet connection", MsgBoxStyle.Information, "No internet connection")
        End Try

    End Sub

 
End Class
