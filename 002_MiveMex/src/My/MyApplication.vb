' Handles exceptions that escape the application: it gathers the host name, the OS version with
' service pack and the processor address width through WMI, appends a formatted report to a log
' file under the common application data folder, then asks the user whether to send it. The same
' fields are built once into data and written line by line to the log, so the log and the sent
' report share one layout. Yes passes data to SendErrorReport, which posts it over HTTPS and
' returns success as a Boolean. No ends the process.
Imports System.Management
Imports System.IO
Imports System.Net
Imports System.Net.WebRequest
Imports System.Net.HttpWebResponse
Imports System.Text
Imports System.Net.NetworkInformation
Namespace My
Partial Class MyApplication

    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        Dim t As Exception = e.Exception
        ' Resolves the local host name through DNS to get its full host entry name, before
        ' anything is logged.
        Dim MachineName As String = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName).HostName

        Dim OsVersion As String = ""
        Dim OSBits As String = ""
        Dim query As String = "SELECT * FROM Win32_OperatingSystem"
        Dim searcher As ManagementObjectSearcher = New ManagementObjectSearcher(query)

        ' A query can return several objects and each pass overwrites the string, so the last
        ' object enumerated wins. For example, Version "10.0.19045" with service pack 0.0 gives
        ' "10.0.19045 SP 0.0".
        For Each os As ManagementObject In searcher.Get()

            OsVersion = os.Properties("Version").Value.ToString & " SP " & os.Properties("ServicePackMajorVersion").Value().ToString & "." & os.Properties("ServicePackMinorVersion").Value.ToString

        Next
        Dim querye As String = "SELECT * FROM Win32_Processor"
        Dim searchert As ManagementObjectSearcher = New ManagementObjectSearcher(querye)
        For Each oss As ManagementObject In searchert.Get()

            ' An AddressWidth of 64 gives "64-bit".
            OSBits = oss.Properties("AddressWidth").Value.ToString & "-bit"

        Next
        Dim fileName As String
        fileName = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\MiveMexs.com\ITESetup\ITELogFile.log"
        Dim data As String = ""
        data = "Title: " & t.Message & vbNewLine & "Source: " & t.Source & vbNewLine & "StackTrace: " & t.StackTrace & vbNewLine & "Date/Time: " & DateTime.Now.ToString() & vbNewLine & "Host Name: " & MachineName & vbNewLine & "OS Version: " & OsVersion & vbNewLine & "OS bits: " & OSBits & vbNewLine & "Product Name : SE- " & System.Windows.Forms.Application.ProductName & vbNewLine & "Product Version : " & System.Windows.Forms.Application.ProductVersion & vbNewLine & "================================================" & vbNewLine
        ' FileMode.Append creates the file if it is absent and places each report after earlier
        ' ones, separated by the line of equals signs.
        Using writer As StreamWriter = New StreamWriter(File.Open(fileName, FileMode.Append))

            writer.Write("Title: " & t.Message & vbNewLine)

            writer.Write("Source: " & t.Source & vbNewLine)
            writer.Write("StackTrace: " & t.StackTrace & vbNewLine)
            writer.Write("Date/Time: " & DateTime.Now.ToString() & vbNewLine)
            writer.Write("Host Name: " & MachineName & vbNewLine)
            writer.Write("OS Version: " & OsVersion & vbNewLine)
            writer.Write("OS bits: " & OSBits & vbNewLine)
            writer.Write("Product Name : SE- " & System.Windows.Forms.Application.ProductName & vbNewLine)
            writer.Write("Product Version : " & System.Windows.Forms.Application.ProductVersion & vbNewLine)
            writer.Write("================================================" & vbNewLine)

            writer.Close()

        End Using

        Dim result As Integer = MessageBox.Show("An unexcpected error occured. Application will be terminated. Do you want to send report?", "Report Error", MessageBoxButtons.YesNo)

        If result = DialogResult.No Then

            End

        ElseIf result = DialogResult.Yes Then

            ' A missing network and a failed request both return False, so both show the same
            ' message.
            If SendErrorReport(data) = True Then
                MsgBox("Report Sent.", , "Send Error Report")
            Else
                MsgBox("Internet connection was not Found", , "No Internet Connection")
            End If
        End If


    End Sub

    Function SendErrorReport(ByVal data As String) As Boolean

        ' GetIsNetworkAvailable only checks that some interface is up, not that the server is
        ' reachable, so the request below can still fail.
        If NetworkInterface.GetIsNetworkAvailable() Then
            ' ServicePointManager is process-wide, so this sets TLS 1.2 for all later requests in
            ' the process.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            Dim req As HttpWebRequest = CType(HttpWebRequest.Create(New System.Uri("https://www.errorreports.example/SendLogFile.php")), HttpWebRequest)
            ' Each ampersand becomes "#", then the whole report is URL-encoded as the single log
            ' field. For example, "a&b" is sent as log=a%23b.
            Dim postData As String = "log=" & WebUtility.UrlEncode(data.Replace("&", "#"))
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)

            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"
            ' Only WebException is caught. Any other exception from the request propagates to the
            ' caller.
            Try
                Using dataStream As Stream = req.GetRequestStream()
                    dataStream.Write(byteArray, 0, byteArray.Length)
                End Using

                Using resp As WebResponse = req.GetResponse()
                    Using reader As New StreamReader(resp.GetResponseStream())
                        ' The reply body is read but not inspected. Success depends only on no
                        ' WebException being thrown.
                        Dim responseFromServer As String = reader.ReadToEnd()
                    End Using
                End Using
            Catch ex As WebException
                Return False
            End Try
            Return True
        Else
            Return False

        End If


    End Function
End Class
End Namespace
