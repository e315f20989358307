' Shows saved exam results for the current user in a grid and lets the user open a selected result
' or upload it as a report. On load, the gblnmuser flag decides which table fills dgcandres
' (Muser_ResultsBrief with an email column, or ResultsBrief without one) and whether the send
' button is shown. Opening a result copies the row's name and id into the globals gstrcname and
' gintcid, sets gblncandres, shows frmsavedres and closes this form. Sending writes a text report
' from Muser_ResultsBrief, reads it back, and posts it with its file name and email to a web
' endpoint.
Option Explicit On
Option Infer On

Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Net.NetworkInformation


Public Class frmcandresults

    ''' <summary>
    ''' Email of the selected row, filled only when gblnmuser is set, and sent as the email field of
    ''' the upload.
    ''' </summary>
    Dim stremailid As String
    ''' <summary>
    ''' Report file name set by crtextfile_tosendrep and read by fetch_useremailid, so the writer
    ''' must run before the upload step.
    ''' </summary>
    Dim strfname As String


#Region "Method"

    Private Sub getconn()
    End Sub

#End Region


    Private Sub frmcandresults_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Only a close started by the user clears gblncandres1, and other close reasons leave it
        ' as it was.
        If e.CloseReason = CloseReason.UserClosing Then
            gblncandres1 = False

        End If
    End Sub

    Private Sub frmcandresults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The send button appears only in the branch that loads the email column, which
        ' fetch_useremailid reads as cell 2.
        If gblnmuser = True Then
            butsendrep.Visible = True
            disp_muserdet()

        Else
            butsendrep.Visible = False
            disp_suserdet()
        End If


    End Sub
    Private Sub disp_suserdet()
        Dim stru As String

        stru = gstrsuser
        Dim da As New OleDbDataAdapter("SELECT Index,CandidateName FROM ResultsBrief where UserName = ? order by Index ", con)
        ' OleDb binds the ? placeholder by position, not by the name given, and a Nothing user
        ' name is sent as an empty string rather than a null.
        da.SelectCommand.Parameters.AddWithValue("UserName", If(stru, ""))

        Dim indx As Integer
        Dim ds As New DataSet()
        da.Fill(ds, "ResultsBrief")
        dgcandres.DataSource = ds.Tables("ResultsBrief")

        ' Column indices follow the SELECT order, so 0 is Index and 1 is CandidateName.
        dgcandres.Columns(0).HeaderText = "Candidate Id"
        dgcandres.Columns(0).Width = 120

        dgcandres.Columns(1).HeaderText = "Candidate Name"
        dgcandres.Columns(1).Width = 150

        dgcandres.ColumnHeadersDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        ' Selection colours equal the normal window colours, so a selected row looks like any
        ' other row.
        dgcandres.DefaultCellStyle.SelectionBackColor = (Color.FromKnownColor(KnownColor.Window))
        dgcandres.DefaultCellStyle.SelectionForeColor = (Color.FromKnownColor(KnownColor.ControlText))
        For indx = 0 To dgcandres.Rows.Count - 1
            dgcandres.Rows(indx).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Next indx


    End Sub
    Private Sub disp_muserdet()
        ' This query has no ORDER BY, unlike disp_suserdet, so rows come in whatever order the
        ' provider returns.
        Dim da As New OleDbDataAdapter("SELECT Index,CandidateName,Email_id FROM Muser_ResultsBrief where UserName=?", con)
        da.SelectCommand.Parameters.AddWithValue("UserName", If(gstrmuser, ""))

        Dim indx As Integer

        Dim ds As New DataSet()
        da.Fill(ds, "Muser_ResultsBrief")
        dgcandres.DataSource = ds.Tables("Muser_ResultsBrief")
        dgcandres.Columns(0).HeaderText = "Candidate Id"
        dgcandres.Columns(0).Width = 120

        dgcandres.Columns(1).HeaderText = "Candidate Name"
        dgcandres.Columns(1).Width = 150

        ' Column 2 holds the address that viewreport and fetch_useremailid copy into stremailid.
        dgcandres.Columns(2).HeaderText = "Email-Id"
        dgcandres.Columns(2).Width = 150

        dgcandres.ColumnHeadersDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        dgcandres.DefaultCellStyle.SelectionBackColor = (Color.FromKnownColor(KnownColor.Window))
        dgcandres.DefaultCellStyle.SelectionForeColor = (Color.FromKnownColor(KnownColor.ControlText))
        For indx = 0 To dgcandres.Rows.Count - 1
            dgcandres.Rows(indx).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Next indx

    End Sub

    Private Sub butview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butview.Click
        viewreport()
    End Sub
    Private Sub viewreport()


        If dgcandres.Rows.Count = 0 Then
            MsgBox("Results not found")
            Exit Sub
        End If

        Dim rownum As Integer
        ' The loop takes the first selected row from the top, so if rows 2 and 4 are selected then
        ' i = 2, and i stays -1 when none is selected.
        Dim i As Integer = -1
        For rownum = 0 To dgcandres.Rows.Count - 1 Step 1
            If dgcandres.Rows(rownum).Selected = True Then
                i = rownum
                Exit For
            End If
        Next rownum

        If i = -1 Then
            MsgBox("Please select a row for view report")
            Exit Sub
        End If

        gstrcname = CStr(dgcandres.Rows(i).Cells(1).Value)
        ' CInt needs a numeric Index cell, and a value that can't be converted throws here.
        gintcid = CInt(dgcandres.Rows(i).Cells(0).Value)
        If gblnmuser = True Then
            stremailid = CStr(dgcandres.Rows(i).Cells(2).Value)

        End If
        ' The globals are set before frmsavedres is shown, and this form closes right after.
        gblncandres = True
        Dim frmsavedres As New frmsavedres
        frmsavedres.Show()
        Me.Close()

    End Sub
    Private Sub dgcandres_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgcandres.CellDoubleClick
        If dgcandres.Rows.Count = 0 Then
            MsgBox("Results not found")
            Exit Sub
        End If
        ' The double-clicked current row is used here instead of a scan for a selected row.
        gstrcname = CStr(dgcandres.CurrentRow.Cells(1).Value)
        gintcid = CInt(dgcandres.CurrentRow.Cells(0).Value)
        gblncandres = True
        Dim frmsavedres As New frmsavedres
        frmsavedres.Show()
        Me.Close()

    End Sub
    Private Sub butsendrep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsendrep.Click
        fetch_useremailid()
    End Sub
    Private Sub fetch_useremailid()

        If dgcandres.Rows.Count = 0 Then
            MsgBox("Results not found")
            Exit Sub
        End If

        Dim rownum As Integer
        Dim i As Integer = -1
        For rownum = 0 To dgcandres.Rows.Count - 1 Step 1
            If dgcandres.Rows(rownum).Selected = True Then
                i = rownum
                Exit For
            End If
        Next rownum
        If i = -1 Then
            MsgBox("Please select a row for view report")
            Exit Sub
        End If

        ' When gblnmuser is off, gstrcname and gintcid keep their earlier values and the report is
        ' built from those.
        If gblnmuser = True Then
            gstrcname = CStr(dgcandres.Rows(i).Cells(1).Value)
            gintcid = CInt(dgcandres.Rows(i).Cells(0).Value)
            stremailid = CStr(dgcandres.Rows(i).Cells(2).Value)
        End If
        ' This call must come before the path below is built, because it sets strfname.
        crtextfile_tosendrep()

        Dim strreadtot As String
        Dim strfilerep As String

        strreadtot = ""
        ' For a candidate Cand with id 7, this gives App_path()\Reports\Cand7_rep, a file with no
        ' extension.
        strfilerep = App_path() & "\Reports\" & strfname
        Dim xline As System.IO.FileStream
        If File.Exists(strfilerep) Then

            xline = New FileStream(strfilerep, FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(xline)

            ' ReadToEnd consumes the whole stream, so the body runs at most once, and an empty
            ' file leaves strreadtot empty.
            While sr.Peek <> -1
                strreadtot = sr.ReadToEnd

            End While
            sr.Close()

            Try
                ' This only checks that some network interface is up, not that the server can be
                ' reached, so the request still sits inside Try.
                If NetworkInterface.GetIsNetworkAvailable() Then
                    Dim request As HttpWebRequest = DirectCast(HttpWebRequest.Create(New Uri("http://www.reports.example/write.php")), HttpWebRequest)
                    Dim stremfid As String = ""
                    stremfid = stremailid


                    Dim strrepfname As String = ""
                    strrepfname = strfname & ".txt"
                    ' Each value is URL-encoded so that & or = in the report text can't split
                    ' fields, and the upload name adds .txt, e.g. Cand7_rep.txt.
                    Dim postData As String = "data=" & WebUtility.UrlEncode(strreadtot) & "&filename=" & WebUtility.UrlEncode(strrepfname) & "&email=" & WebUtility.UrlEncode(stremfid)
                    Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
                    request.Method = "POST"
                    request.ContentType = "application/x-www-form-urlencoded"
                    Using xdataStream As Stream = request.GetRequestStream()
                        xdataStream.Write(byteArray, 0, byteArray.Length)
                    End Using
                    Dim strresp As String
                    Using response As WebResponse = request.GetResponse()
                        Using xdataReader As New StreamReader(response.GetResponseStream())
                            strresp = xdataReader.ReadToEnd()
                        End Using
                    End Using
                    ' The server's reply body is shown unchanged.
                    MsgBox(strresp)
                Else
                    MsgBox("You need internet to use this feature", MsgBoxStyle.Information, "No internet connection")

                End If
            Catch ex As Exception
                ' Any exception from the request ends here with the same message, including the
                ' error status that GetResponse raises as a WebException.
                MsgBox("Unable to send report,please check internet connection", MsgBoxStyle.Information, "No internet connection")

            End Try


        End If


    End Sub
    Private Sub crtextfile_tosendrep()
        ' Both the name and the Index must match, and the ten columns are read by position below,
        ' so their order here fixes what each output line prints.
        Dim xcmd As New OleDbCommand("SELECT CandidateName,ExamName,ExDate,ExTime,Score,PassScore,MaxScore,Percentage,Result,ExamNum FROM Muser_ResultsBrief where CandidateName=? and [Index]=?", con)
        xcmd.Parameters.AddWithValue("CandidateName", If(gstrcname, ""))
        xcmd.Parameters.AddWithValue("Index", gintcid)
        Dim objreader As OleDbDataReader = xcmd.ExecuteReader
        Dim strrepfile As String
        ' For example, gstrcname Cand and gintcid 7 give Cand7_rep.
        strfname = gstrcname & CStr(gintcid) & "_rep"


        strrepfile = App_path() & "\Reports\" & strfname
        Dim xfile As System.IO.StreamWriter
        ' StreamWriter replaces any earlier report with the same name.
        xfile = New StreamWriter(strrepfile)
        ' Only the first matching row is written to the file.
        objreader.Read()

        ' Ordinals 0, 2 and 3 are CandidateName, ExDate and ExTime from the SELECT list.
        xfile.WriteLine("Candidate Name : " & objreader(0) & "     Date :" & objreader(2) & "    Time : " & objreader(3))
        xfile.WriteLine("Exam Details")
        xfile.WriteLine(" Exam Title :" & objreader(1))
        xfile.WriteLine(" Exam Code :" & objreader(9))
        xfile.WriteLine(" Result :" & objreader(8))
        xfile.WriteLine("Score Details ")
        xfile.WriteLine(" Max Score :" & objreader(6))
        xfile.WriteLine(" Pass Score :" & objreader(5))
        xfile.WriteLine(" Percentage :" & objreader(7))
        xfile.WriteLine(" Score obtained :" & objreader(4))

        ' Closing the writer flushes the file before fetch_useremailid opens it for reading.
        xfile.Close()
        objreader.Close()

    End Sub

    Private Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()

    End Sub

End Class
