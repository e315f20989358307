' Colours the answer controls of the current exam question pale green or light red from the
' answers stored in the database, and switches the form between a full-screen layout and its
' normal layout. Each colouring procedure reads the answer rows for gintqid (and scsubqid for
' testlets) on the shared connection con, opening a second reader for each row to look up the
' selection. The position of a row in the outer reader is used as the index into the control array
' (lblmcsaans, rdotestsim or chktestsim), so the row order must match the order of the controls.
' proctosetscreenforfullmode and proctosetdefvalues undo each other's changes to the top layout
' row, the menu, the control box and the caption.
Imports frmMessageBox
Imports Networkplussim.modgen
Imports dllnetworkplus
Imports System.Data.Odbc

Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

#Region "Procedures For CheckAnswer"
    '---category:Procedure
    'GOVT qsubques
    Private Sub checkfor_singleandmultipletypeans_forcolorchange()
        Dim sin_typansid As Integer
        Dim intcursincounter As Integer
        '----------------------------------
        'open correct answer from ansids
        Dim cmdansid As OleDb.OleDbCommand
        Dim dtrAnsId As OleDb.OleDbDataReader

        'open ansselected table
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        ' Answer rows come back in the order the database returns them, and the nth row colours
        ' lblmcsaans(n).
        cmdansid = New OleDb.OleDbCommand("select AnsId from AnsIds WHERE Qid=" & gintqid, con)
        dtrAnsId = cmdansid.ExecuteReader()
        intcursincounter = 0
        Do While dtrAnsId.Read()
            sin_typansid = dtrAnsId(0)
            cmd = New OleDb.OleDbCommand("select count(*) from AnsSelected WHERE QId = " & gintqid & " and Answer = " & sin_typansid, con)
            reader = cmd.ExecuteReader
            reader.Read()
            ' Only answers found in AnsSelected are coloured; unselected labels keep whatever
            ' colour they had.
            If reader(0) <> 0 Then
                If gblnResOpen = True Then
                    ' In result mode the label turns green when checksingtypeansin_resmode accepts
                    ' the answer and red otherwise.
                    If checksingtypeansin_resmode(sin_typansid) = False Then
                        lblmcsaans(intcursincounter).BackColor = Color.FromArgb(255, 106, 106)

                    Else
                        lblmcsaans(intcursincounter).BackColor = Color.PaleGreen
                    End If
                End If
                ' When gblnrevbutclk is True the selected label is set red, which overrides a
                ' green set just above if both flags are on.
                If gblnrevbutclk = True Then
                    lblmcsaans(intcursincounter).BackColor = Color.FromArgb(255, 106, 106)
                End If
            End If
            reader.Close()
            ' The counter advances for every answer row, selected or not, so later rows still line
            ' up with their labels.
            intcursincounter += 1
        Loop
        dtrAnsId.Close()
    End Sub
    '---category:Procedure
    'Purpose:change the color of answer only for single answer testlet
    'GOVT subquestions
    'SINGLE TYPE TESTLET
    Private Sub checkfor_testletansforsingletypeques_colorchange()
        Dim cmdess As OleDb.OleDbCommand
        Dim dtress As OleDb.OleDbDataReader

        Dim cmd1 As OleDb.OleDbCommand
        Dim dtr1 As OleDb.OleDbDataReader

        Dim cmd As OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader

        '----------------------------
        Dim intcurscrationcounter2 As Integer

        ' Ordered by AnsId so that the nth answer by AnsId maps to rdotestsim(n).
        cmdess = New OleDb.OleDbCommand("select * from Testlet_ScAns where Qid=" & gintqid & " and SubQid = " & scsubqid & " order by AnsId ", con)
        dtress = cmdess.ExecuteReader()
        intcurscrationcounter2 = 0
        Do While dtress.Read()
            ' The first column of the outer row is used as the AnsId, and the AnsSel<>0 filter
            ' means HasRows is true only for a selected option.
            cmd1 = New OleDb.OleDbCommand("select AnsSel from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and AnsId=" & dtress(0) & " and AnsSel<>0", con)
            dtr1 = cmd1.ExecuteReader
            If dtr1.HasRows Then
                dtr1.Read()
                'check answer selected with that of correct ans
                cmd = New OleDb.OleDbCommand("select AnsId from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and CorrectAns=Yes order by AnsId", con)
                dtr = cmd.ExecuteReader
                dtr.Read()
                If dtr(0) <> dtr1(0) Then
                    rdotestsim(intcurscrationcounter2).BackColor = Color.FromArgb(255, 106, 106)
                Else
                    rdotestsim(intcurscrationcounter2).BackColor = Color.PaleGreen
                End If
                dtr.Close()
            End If
            dtr1.Close()
            intcurscrationcounter2 += 1


        Loop
        dtress.Close()

    End Sub
    '-----------------------------------------------
    'category:procedures
    'MULTI CHOICE TESTLET
    Private Sub checkfor_testletansformultipletypeques_colorchange()

        Dim cmdess As OleDb.OleDbCommand
        Dim dtress As OleDb.OleDbDataReader

        Dim cmd1 As OleDb.OleDbCommand
        Dim dtr1 As OleDb.OleDbDataReader

        Dim cmd As OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader

        '----------------------------
        Dim intcurscrationcounter As Integer

        ' Same steps as the single-answer testlet, but the colours go to the check boxes in
        ' chktestsim.
        cmdess = New OleDb.OleDbCommand("select * from Testlet_ScAns where Qid=" & gintqid & " and SubQid = " & scsubqid & " order by AnsId ", con)
        dtress = cmdess.ExecuteReader()
        intcurscrationcounter = 0
        Do While dtress.Read()
            cmd1 = New OleDb.OleDbCommand("select AnsSel from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and AnsId=" & dtress(0) & " and AnsSel<>0", con)
            dtr1 = cmd1.ExecuteReader
            If dtr1.HasRows Then
                dtr1.Read()
                'check answer selected with that of correct ans
                cmd = New OleDb.OleDbCommand("select AnsId from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and CorrectAns=Yes order by AnsId", con)
                dtr = cmd.ExecuteReader
                dtr.Read()
                If dtr(0) <> dtr1(0) Then
                    chktestsim(intcurscrationcounter).BackColor = Color.FromArgb(255, 106, 106)
                Else
                    chktestsim(intcurscrationcounter).BackColor = Color.PaleGreen
                End If
                dtr.Close()
            End If
            dtr1.Close()
            intcurscrationcounter += 1
        Loop
        dtress.Close()


    End Sub
#End Region


    Private Sub proctosetscreenforfullmode()
        ' A Percent row of height 0 collapses the top row of the layout.
        TableLayoutPanel1.RowStyles.Item(0).SizeType = SizeType.Percent
        TableLayoutPanel1.RowStyles.Item(0).Height = 0

        ' Clearing the caption, hiding the menu and removing the control box leave a bare window.
        Me.Text = ""

        MenuStrip1.Visible = False
        Me.ControlBox = False

        ' Only a Normal window is maximised; a minimised window keeps its state.
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub proctosetdefvalues()
        ' Restores the top row to a fixed height of 85 pixels, reversing the collapse in full
        ' mode.
        TableLayoutPanel1.RowStyles.Item(0).SizeType = SizeType.Absolute
        TableLayoutPanel1.RowStyles.Item(0).Height = 85

        MenuStrip1.Visible = True


        Me.ControlBox = True

        ' The caption is set from simsubqtyp.
        Me.Text = simsubqtyp
    End Sub
End Class
