' Shows, edits and deletes the single note stored for the question whose id is in the shared
' gintqid. It reads and writes the User_Notes table through the shared connection con, which must
' already be open. On load, getconn sets the editing controls from gblnResOpen and then
' fetch_usernotes fills the text box with either the saved note or an italic prompt. Clicking the
' box clears that prompt. Saving inserts or updates the row, deleting removes it, and either
' action closes the form when it succeeds.
Imports System.Data.OleDb
Public Class frmnotes

    Private Sub frmnotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getconn()
    End Sub
    Private Sub getconn()
        'viewreview means examination result else gblnResOpen means from the simulation test

        If gblnResOpen = True Then
            txtnotes.ReadOnly = True
            butsave.Enabled = False
            butdel.Enabled = False
            lblnoteqid.Enabled = False
            grpnotesqid.Enabled = False
        Else
            txtnotes.ReadOnly = False
            butsave.Enabled = True
            butdel.Enabled = True
            lblnoteqid.Enabled = True
            grpnotesqid.Enabled = True
        End If
        txtnotes.Text = ""
        ' Shows gintqid so the user can see which question the note belongs to.
        lblnoteqid.Text = gintqid
        fetch_usernotes()
    End Sub
    Private Sub fetch_usernotes()
        Dim cmdfetnotes As OleDbCommand
        Dim drfetnotes As OleDbDataReader
        cmdfetnotes = New OleDbCommand("select notesfor_ques from User_Notes where Qid=" & gintqid, con)
        drfetnotes = cmdfetnotes.ExecuteReader
        ' Only the first matching row is read. A stored value of "NA" gets the same prompt as a
        ' missing row.
        drfetnotes.Read()
        If drfetnotes.HasRows Then
            If drfetnotes(0) <> "NA" Then
                txtnotes.Text = drfetnotes(0)
                txtnotes.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            Else
                txtnotes.Text = "Click here to add notes for this question"
                txtnotes.Font = New Font("Arial", 10, FontStyle.Italic)
            End If
        Else
            txtnotes.Text = "Click here to add notes for this question"
            txtnotes.Font = New Font("Arial", 10, FontStyle.Italic)
        End If
        ' Puts the caret at the start before giving the box focus.
        txtnotes.SelectionStart = 0
        txtnotes.Focus()
        drfetnotes.Close()

    End Sub
    Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub

    Private Sub butsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsave.Click

        Dim cmdsave As OleDbCommand
        Dim drsave As OleDbDataReader
        Dim exresult As OleDbCommand
        Dim strsavenote As String = txtnotes.Text


        ' The prompt text counts as empty, so saving without typing never stores the prompt
        ' itself.
        If strsavenote <> "" And strsavenote <> "Click here to add notes for this question" Then
            cmdsave = New OleDbCommand("select count(*) from User_Notes where Qid=" & gintqid, con)
            drsave = cmdsave.ExecuteReader()
            drsave.Read()
            ' A count of 0 means no row exists yet, so one is inserted. Any other count runs an
            ' update, which changes every row with this Qid.
            If drsave(0) = 0 Then
                exresult = New OleDbCommand("insert into User_Notes(notesfor_ques,Qid) values(?," & gintqid & ")", con)
                ' The note goes in through the positional ? placeholder, so quotes in the text
                ' need no escaping. OleDb matches the value by position, not by this name.
                exresult.Parameters.AddWithValue("@notesfor_ques", strsavenote)
                exresult.ExecuteNonQuery()
                MsgBox("User Notes has been saved")
                Me.Close()
            Else
                exresult = New OleDbCommand("update User_Notes set notesfor_ques=? where Qid=" & gintqid, con)
                exresult.Parameters.AddWithValue("@notesfor_ques", strsavenote)
                exresult.ExecuteNonQuery()
                MsgBox("User Notes has been updated")
                Me.Close()
            End If
        Else
            MsgBox("Please enter some text to save")
            txtnotes.Focus()
            Exit Sub
        End If
        ' Reached only after a save, because the empty-text branch exits before this line.
        drsave.Close()
    End Sub

    Private Sub butdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butdel.Click
        Dim cmddel As OleDbCommand

        ' The row is deleted first; the number of rows removed picks which message is
        ' shown.
        cmddel = New OleDbCommand("delete from User_Notes where Qid=" & gintqid, con)
        Dim intdeleted As Integer = cmddel.ExecuteNonQuery()


        If intdeleted > 0 Then
            MsgBox("User notes for question id " & gintqid & " is deleted")
            txtnotes.Text = ""
            Me.Close()
        Else
            ' Zero rows removed means nothing was stored for this question, so the form stays
            ' open.
            MsgBox("No notes to delete")
            txtnotes.Focus()

            Exit Sub

        End If

    End Sub

    Private Sub txtnotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnotes.Click
        ' Only the exact prompt is cleared, so clicking a real note leaves its text in place. The
        ' font returns to the regular style used for saved notes.
        If txtnotes.Text = "Click here to add notes for this question" Then
            txtnotes.Text = ""
            txtnotes.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End If
    End Sub
End Class
