' Shows the explanation for the current question (gintqid) as HTML in a browser control, lets the
' user highlight selected text through a right-click menu, and stores the whole page per question
' in tblhtmlfilepath. On load, a page saved earlier for the question is written to tempexpln.html
' and shown. Otherwise the Questions table's explanation is put into the question.txt template and
' written to testexpln.html. Highlighting saves the page at once, and a close by the user saves it
' again before deleting tempexpln.html. All queries run on the shared connection con.
Imports System.IO
Public Class frmhtmlflashcard

    Private Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
    End Sub

    Private Sub frmhtmlflashcard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user saves and cleans up; closes started by the application
        ' or by Windows skip both steps.
        If e.CloseReason = CloseReason.UserClosing Then
            save_userhighlightedhtmlfile()
            delete_temphtmlfile()
        End If
    End Sub
    Private Sub delete_temphtmlfile()
        Dim strhtmlfile As String
        ' This is the same file DisplayHtml writes.
        strhtmlfile = My.Application.Info.DirectoryPath & "\tempexpln.html"
        If System.IO.File.Exists(strhtmlfile) = True Then
            System.IO.File.Delete(strhtmlfile)
        End If
    End Sub
    Private Sub frmhtmlflashcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strqtntxt As String, strhtml As String, cmd1 As OleDb.OleDbCommand
        Dim strexpln As String, strrplc As String
        Dim rdr1 As OleDb.OleDbDataReader
        Dim strhtmlpath As String

        ' The template must hold the placeholder <expln></expln>, which receives the explanation
        ' below; ReadAllText throws if the file is missing.
        strqtntxt = File.ReadAllText(My.Application.Info.DirectoryPath & "\question.txt")
        strexpln = ""


        strhtmlpath = fetch_explnfromtblhtmlpathtable()
        ' An empty result means no saved row was found; "NA" is treated the same way.
        If strhtmlpath <> "" And strhtmlpath <> "NA" Then
            DisplayHtml(strhtmlpath)
        Else

            ' gintqid is placed in the SQL unquoted, so it must be a numeric id for the query to
            ' be valid.
            cmd1 = New OleDb.OleDbCommand("select Expln from Questions where QId=" & gintqid, con)
            rdr1 = cmd1.ExecuteReader
            ' With no matching row, strexpln keeps its initial value, and the placeholder is
            ' simply removed from the template.
            If rdr1.HasRows = True Then
                rdr1.Read()
                strexpln = rdr1(0).ToString()
            End If
            rdr1.Close()

            strrplc = strqtntxt.Replace("<expln></expln>", strexpln)

            Dim StrFileName As String
            StrFileName = My.Application.Info.DirectoryPath & "\testexpln.html"
            ' The file is overwritten when it exists and created when it does not.
            Dim objWriter As New System.IO.StreamWriter(StrFileName)
            objWriter.Write(strrplc)
            objWriter.Close()
            WebBrowser1.Refresh()
            WebBrowser1.Navigate(My.Application.Info.DirectoryPath & "\testexpln.html")
        End If
    End Sub
    ''' <summary>
    ''' The argument is the full page markup saved earlier, not a path. It is staged in a file so
    ''' the browser can navigate to it.
    ''' </summary>
    Private Sub DisplayHtml(ByVal strhtml As String)
        Dim strFilename As String
        Dim objwrite As System.IO.StreamWriter
        strFilename = My.Application.Info.DirectoryPath & "\tempexpln.html"
        objwrite = New StreamWriter(strFilename)
        objwrite.Write(strhtml)
        objwrite.Close()
        WebBrowser1.Navigate(My.Application.Info.DirectoryPath & "\tempexpln.html")

    End Sub
    ''' <summary>
    ''' Attached in DocumentCompleted instead of through Handles. The menu opens at a fixed offset
    ''' of (20,20) from the browser's corner, not at the mouse position.
    ''' </summary>
    Private Sub WebBrowser1_click(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs)
        If e.MouseButtonsPressed = Windows.Forms.MouseButtons.Right Then
            Dim pt As New Point(20, 20)
            popupmenu.Show(WebBrowser1, pt)
        End If

    End Sub
    ''' <summary>
    ''' Takes column index 2 of the first matching row from select *, so it depends on the table's
    ''' column order; returns "" when no row has an expln other than 'NA'.
    ''' </summary>
    Private Function fetch_explnfromtblhtmlpathtable() As String
        Dim strexpln As String, rdr As OleDb.OleDbDataReader, cmd As OleDb.OleDbCommand
        strexpln = ""
        cmd = New OleDb.OleDbCommand("select * from tblhtmlfilepath where qid=" & gintqid & " and expln<>'NA'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows = True Then
            rdr.Read()
            strexpln = rdr(2)
        End If
        rdr.Close()
        Return strexpln
    End Function
    ''' <summary>
    ''' Reads the live DOM rather than the file on disk, so highlights added with ExecCommand are
    ''' included; quotes are doubled to fit the SQL string literal.
    ''' </summary>
    Private Sub save_userhighlightedhtmlfile()
        Dim rdr As OleDb.OleDbDataReader, cmd As OleDb.OleDbCommand
        Dim strhtml As String
        strhtml = WebBrowser1.Document.GetElementsByTagName("HTML")(0).OuterHtml
        strhtml = Replace(strhtml, "'", "''")

        cmd = New OleDb.OleDbCommand("select count(*) from tblhtmlfilepath where qid=" & gintqid, con)
        rdr = cmd.ExecuteReader
        rdr.Read()
        ' The count keeps one row per qid: the first save inserts, and later saves update.
        If rdr(0) = 0 Then
            cmd = New OleDb.OleDbCommand("insert into tblhtmlfilepath(Qid,expln) values(" & gintqid & ",'" & strhtml & "')", con)
            cmd.ExecuteNonQuery()
        Else
            cmd = New OleDb.OleDbCommand("update tblhtmlfilepath set expln='" & strhtml & "' where qid=" & gintqid, con)
            cmd.ExecuteNonQuery()

        End If
        rdr.Close()
    End Sub
    ''' <summary>
    ''' Colours the current selection yellow, clears the selection, then stores the page immediately
    ''' with the same insert-or-update steps as save_userhighlightedhtmlfile.
    ''' </summary>
    Private Sub mnuhighlightext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuhighlightext.Click
        Dim strhilite As String, rdr As OleDb.OleDbDataReader, cmd As OleDb.OleDbCommand
        Dim strstmt As String
        strhilite = "#FFFF00"
        WebBrowser1.Document.ExecCommand("BackColor", False, strhilite)
        WebBrowser1.Document.ExecCommand("Unselect", False, "null")
        strstmt = WebBrowser1.Document.GetElementsByTagName("HTML")(0).OuterHtml
        strstmt = Replace(strstmt, "'", "''")

        cmd = New OleDb.OleDbCommand("select count(*) from tblhtmlfilepath where qid=" & gintqid, con)
        rdr = cmd.ExecuteReader
        rdr.Read()
        If rdr(0) = 0 Then
            cmd = New OleDb.OleDbCommand("insert into tblhtmlfilepath(Qid,expln) values(" & gintqid & ",'" & strstmt & "')", con)
            cmd.ExecuteNonQuery()
        Else
            cmd = New OleDb.OleDbCommand("update tblhtmlfilepath set expln='" & strstmt & "' where qid=" & gintqid, con)
            cmd.ExecuteNonQuery()

        End If
        rdr.Close()

    End Sub
    ''' <summary>
    ''' Applies another background colour to the selection, but writes nothing to the database; the
    ''' change is stored only when the user closes the form.
    ''' </summary>
    Private Sub mnuremovehighlights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuremovehighlights.Click
        Dim strunhilite As String
        strunhilite = "#00ffffff"
        WebBrowser1.Document.ExecCommand("BackColor", False, strunhilite)
        WebBrowser1.Document.ExecCommand("Unselect", False, "null")
    End Sub

    ''' <summary>
    ''' Runs after every navigation. "black" gives a black background with white text, "snow" the
    ''' reverse, and any other value leaves the page's own colours.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim strApp As HtmlDocument = Me.WebBrowser1.Document
        AddHandler strApp.Click, AddressOf WebBrowser1_click

        If gstrfontcolor = "black" Then
            strApp.BackColor = Color.Black
            strApp.ForeColor = Color.White
        ElseIf gstrfontcolor = "snow" Then
            strApp.BackColor = Color.White
            strApp.ForeColor = Color.Black
        End If
    End Sub
End Class
