' Stand-in for the maker's web servers: the usage count (myphp.php), question feedback (Feedback.php),
' report upload (write.php), error report (SendLogFile.php) and the activation-key server (KeysNew/).
' setup.sh points their host names at 127.0.0.1 and makes the certificate served here. It listens on
' the loopback address only, https on port 443 and http on port 80, and keeps what it receives as
' files under DataFolder. The key server always refuses: key files, like every other path, get 404.
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Web

Module WebServer
    Public Const DataFolder As String = "/var/lib/mivemex-web"
    Const CertFile As String = "/etc/mivemex-web/server.pfx"
    Dim cert As X509Certificate2
    Dim seq As Integer

    Sub Main()
        cert = New X509Certificate2(CertFile, "")
        Dim plain As New Thread(Sub() Listen(80, False))
        plain.Start()
        Listen(443, True)
    End Sub

    ' One connection at a time per port, one request per connection.
    Sub Listen(ByVal port As Integer, ByVal secure As Boolean)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    client.ReceiveTimeout = 10000
                    Dim stream As Stream = client.GetStream()
                    If secure Then
                        Dim ssl As New SslStream(stream)
                        ssl.AuthenticateAsServer(cert, False, SslProtocols.Tls Or SslProtocols.Tls11 Or SslProtocols.Tls12, False)
                        stream = ssl
                    End If
                    Serve(stream)
                    stream.Close()
                Catch ex As Exception
                    Console.WriteLine(DateTime.Now & " port " & port & ": " & ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Sub Serve(ByVal stream As Stream)
        ' Request line and headers end with an empty line; the body is Content-Length bytes.
        Dim head As New StringBuilder
        Do Until head.Length >= 4 AndAlso head.ToString(head.Length - 4, 4) = vbCrLf & vbCrLf
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Exit Sub
            head.Append(ChrW(b))
        Loop
        Dim lines() As String = head.ToString().Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim request() As String = lines(0).Split(" "c)
        Dim length As Integer = 0
        For Each line As String In lines
            If line.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = CInt(line.Substring(15))
            If line.StartsWith("Expect:", StringComparison.OrdinalIgnoreCase) AndAlso line.Contains("100-continue") Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
        Next
        Dim body(length - 1) As Byte
        Dim got As Integer = 0
        Do While got < length
            Dim n As Integer = stream.Read(body, got, length - got)
            If n = 0 Then Exit Sub
            got += n
        Loop
        Dim answer As String = Nothing
        If request(0) = "POST" Then answer = Keep(request(1), HttpUtility.ParseQueryString(Encoding.UTF8.GetString(body)))
        Dim status As String = If(answer Is Nothing, "404 Not Found", "200 OK")
        Console.WriteLine(DateTime.Now & " " & lines(0) & " -> " & status)
        Dim text() As Byte = Encoding.UTF8.GetBytes(If(answer, "Not Found"))
        Send(stream, "HTTP/1.1 " & status & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf & "Content-Length: " & text.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(text, 0, text.Length)
        stream.Flush()
    End Sub

    Sub Send(ByVal stream As Stream, ByVal text As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

    ' Stores one posted form and returns the answer text, or Nothing for a path it does not serve.
    Function Keep(ByVal path As String, ByVal form As Specialized.NameValueCollection) As String
        SyncLock cert
            Select Case path
                Case "/myphp.php"
                    ' One line per program exit, in a file per product id; the count is its number of lines.
                    Dim file As String = Store("usercount", "pid_" & SafeName(form("productidvalue")) & ".txt", DateTime.Now & " " & form("hname") & vbLf)
                    Return CStr(IO.File.ReadAllLines(file).Length)
                Case "/Feedback.php"
                    Store("feedback", Stamp() & ".txt", "From: " & form("from") & vbLf & "To: " & form("to") & vbLf & "Subject: " & form("sub") & vbLf & vbLf & form("body") & vbLf)
                    Return "Thank you. Your feedback has been received."
                Case "/write.php"
                    Store("reports", Stamp() & "_" & SafeName(form("filename")), "Email: " & form("email") & vbLf & vbLf & form("data"))
                    Return "Report " & form("filename") & " has been received."
                Case "/SendLogFile.php"
                    Store("errorlogs", Stamp() & ".log", form("log"))
                    Return "Error report received."
            End Select
        End SyncLock
        Return Nothing
    End Function

    Function Store(ByVal folder As String, ByVal name As String, ByVal text As String) As String
        Dim dir As String = Path.Combine(DataFolder, folder)
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, name)
        IO.File.AppendAllText(file, text)
        Return file
    End Function

    Function Stamp() As String
        seq += 1
        Return DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & seq
    End Function

    Function SafeName(ByVal name As String) As String
        Return Regex.Replace(name & "", "[^A-Za-z0-9._-]", "_")
    End Function
End Module
