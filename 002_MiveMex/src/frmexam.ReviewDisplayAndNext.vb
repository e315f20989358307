' Handles mouse-wheel scrolling of the question and answer panels, clears testlet answers, shows
' the correct answers of drag-and-drop questions in review and result modes, and moves to the next
' question. Every query runs on the shared connection con for the current question id gintqid. The
' review-display methods count the visible question and answer labels to find the lower column,
' place a wraplabel notice under it, and then build new label columns below the notice from the
' DragNDrop or DragNDrop1 tables. butnext_Click saves the current question's bookmark and answers
' only outside review and result modes, removes its controls, and then picks the next QuestIds row
' by index using whichever review filter flag is set.
Imports System.drawing
Imports System.Drawing.Imaging


Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Default cursor-text settings, typed by gCursorLib enums and colours. Every new form instance
    ''' starts with these values.
    ''' </summary>
    Dim HotSpot As System.Drawing.ContentAlignment = Drawing.ContentAlignment.MiddleCenter
    Dim TextAlign As System.Drawing.ContentAlignment = Drawing.ContentAlignment.MiddleCenter
    Dim TextAutoFit As gCursorLib.gCursor.eTextAutoFit = gCursorLib.gCursor.eTextAutoFit.Stretch
    Dim TextType As gCursorLib.gCursor.eType = gCursorLib.gCursor.eType.Label
    Dim TextFill As gCursorLib.gCursor.eTextFade = gCursorLib.gCursor.eTextFade.None
    Dim TextColor As Color = Color.Black
    Dim TextShadowColor As Color = Color.Black
    Dim TextBoxColor As Color = Color.LightGray
    Dim TextBorderColor As Color = Color.Black
    Dim ImageBoxColor As Color = Color.Green
    Dim ImageBorderColor As Color = Color.Black
    Dim TextFont As Font = New Font("Microsoft Sans Serif", 10)

    Dim tmpmaxquslen As Integer = 0
    Dim tmpmaxanslen As Integer = 0
    Dim temp As String = ""

    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each resize copies the window state into mywindowstate, so minimize, maximize and restore
    ''' are all recorded there.
    ''' </summary>
    Private Sub frmexam_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        mywindowstate = Me.WindowState

    End Sub


    ''' <summary>
    ''' Focusing the panel when the pointer enters it makes Windows Forms send wheel messages to
    ''' this panel, because wheel input goes to the focused control.
    ''' </summary>
    Private Sub panelques_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelques.MouseEnter

        panelques.Focus()

    End Sub

    ''' <summary>
    ''' Each wheel event moves the scroll position by 2 units, up for a positive Delta and down
    ''' otherwise. The position is clamped because assigning a value outside Minimum..Maximum
    ''' throws. For example, with Value 1, Minimum 0 and the wheel rolled up, 1-2 is -1, so Value is
    ''' set to 0 instead.
    ''' </summary>
    Private Sub panelques_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelques.MouseWheel

        ' A Delta of zero falls into the downward branch.
        If e.Delta > 0 Then
            If (panelques.VerticalScroll.Value - 2) >= panelques.VerticalScroll.Minimum Then
                panelques.VerticalScroll.Value -= 2
            Else
                panelques.VerticalScroll.Value = panelques.VerticalScroll.Minimum
            End If
        Else
            If (panelques.VerticalScroll.Value + 2) <= panelques.VerticalScroll.Maximum Then
                panelques.VerticalScroll.Value += 2
            Else
                panelques.VerticalScroll.Value = panelques.VerticalScroll.Maximum
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same focus handling as for panelques, applied to the answer-option panel so it receives
    ''' wheel scrolling.
    ''' </summary>
    Private Sub panelansoption_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelansoption.MouseEnter

        panelansoption.Focus()

    End Sub

    ''' <summary>
    ''' Same clamped 2-unit scrolling as panelques_MouseWheel, applied to panelansoption.
    ''' </summary>
    Private Sub panelansoption_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelansoption.MouseWheel

        If e.Delta > 0 Then
            If (panelansoption.VerticalScroll.Value - 2) >= panelansoption.VerticalScroll.Minimum Then
                panelansoption.VerticalScroll.Value -= 2
            Else
                panelansoption.VerticalScroll.Value = panelansoption.VerticalScroll.Minimum
            End If
        Else
            If (panelansoption.VerticalScroll.Value + 2) <= panelansoption.VerticalScroll.Maximum Then
                panelansoption.VerticalScroll.Value += 2
            Else
                panelansoption.VerticalScroll.Value = panelansoption.VerticalScroll.Maximum
            End If
        End If

    End Sub


    ''' <summary>
    ''' Clears the candidate's choice for the current testlet sub-question. For type "S" only the
    ''' first checked radio button is cleared before the loop exits. For type "M" every checked box
    ''' is cleared. A cleared option's back colour is reset only when the panel is Black or Snow;
    ''' with any other panel colour it keeps its current colour.
    ''' </summary>
    Private Sub procto_unchecktestlettypans()

        If subqtype = "S" Then

            For i As Integer = 0 To UBound(rdotestsim)

                If rdotestsim(i).Checked = True Then

                    rdotestsim(i).Checked = False

                    If panelansoption.BackColor = Color.Black Then
                        rdotestsim(i).BackColor = Color.Black
                    ElseIf panelansoption.BackColor = Color.Snow Then
                        rdotestsim(i).BackColor = Color.Snow
                    End If

                    Exit For

                End If

            Next

        ElseIf subqtype = "M" Then

            For i As Integer = 0 To UBound(chktestsim)

                If chktestsim(i).CheckState = CheckState.Checked Then

                    chktestsim(i).CheckState = CheckState.Unchecked

                    If panelansoption.BackColor = Color.Black Then
                        chktestsim(i).BackColor = Color.Black
                    ElseIf panelansoption.BackColor = Color.Snow Then
                        chktestsim(i).BackColor = Color.Snow
                    End If

                End If

            Next

        End If

        ' These two updates run whatever subqtype is, resetting AnsSel and score on every row with
        ' this Qid. OleDb binds the ? placeholders by position, so the "@Qid" name serves only as
        ' a label.
        Dim cmdsc5 As New OleDb.OleDbCommand("update Testlet_ScAns set AnsSel=0 where Qid=?", con)
        cmdsc5.Parameters.AddWithValue("@Qid", gintqid)
        cmdsc5.ExecuteNonQuery()

        Dim cmdsc9 As New OleDb.OleDbCommand("update Testlet_ScsubQus set score=0 where Qid=?", con)
        cmdsc9.Parameters.AddWithValue("@Qid", gintqid)
        cmdsc9.ExecuteNonQuery()

    End Sub


    ''' <summary>
    ''' Hides all ten answer labels, then shows one label for each DragNDrop row marked AnsCor, in
    ''' AnsSrno order, filled with its Question column and tinted PaleGreen. Labels past the last
    ''' row stay hidden, so the visible-label counts taken by the review and result layout methods
    ''' match the row count.
    ''' </summary>
    Private Sub show_dragdroptype2ans()

        Dim cmddragdroptype2ans As New OleDb.OleDbCommand("select Question from DragNDrop where Qid=? and AnsCor=yes order by AnsSrno", con)
        cmddragdroptype2ans.Parameters.AddWithValue("@Qid", gintqid)

        Dim rddragdroptype2ans As OleDb.OleDbDataReader = cmddragdroptype2ans.ExecuteReader

        For i As Integer = 0 To 9
            lbldragtype2ans(i).Visible = False
        Next

        Dim j As Integer = 0

        While rddragdroptype2ans.Read
            lbldragtype2ans(j).Visible = True
            lbldragtype2ans(j).Text = rddragdroptype2ans(0)
            lbldragtype2ans(j).BackColor = Color.PaleGreen

            j += 1
        End While

        rddragdroptype2ans.Close()

    End Sub


    ''' <summary>
    ''' Fills answer labels from index 0 with DragNDrop1 Answer values that are not 'NA', in reader
    ''' order. Unlike the type-2 version, it leaves label visibility unchanged. For example, rows
    ''' "A" and "B" set labels 0 and 1, and expconf then takes "A" from label 0.
    ''' </summary>
    Private Sub show_dragtype3ans()

        Dim i As Integer = 0

        Dim cmddragdroptype3ansper As New OleDb.OleDbCommand("select Answer from DragNDrop1 where Qid=? and Answer<>'NA'", con)
        cmddragdroptype3ansper.Parameters.AddWithValue("@Qid", gintqid)

        Dim rddragdroptype3ansper As OleDb.OleDbDataReader = cmddragdroptype3ansper.ExecuteReader

        While rddragdroptype3ansper.Read()

            lbldragtype2ans(i).Text = rddragdroptype3ansper(0)
            lbldragtype2ans(i).BackColor = Color.PaleGreen
            i = i + 1

        End While

        rddragdroptype3ansper.Close()

        If lbldragtype2ans(0).Text <> "" Then
            expconf = lbldragtype2ans(0).Text
        End If

    End Sub


    ''' <summary>
    ''' Review-mode layout for type-2 questions. The visible labels among the first ten give the
    ''' length of each column. When gblnrevbutclk is set, a new wraplabel notice is created with its
    ''' width capped at the panel width minus 50, so AutoSize wraps long text. The notice is
    ''' left-aligned with the last visible question label.
    ''' </summary>
    Private Sub show_dragtype2ansinrevmode()

        Dim cntqus As Integer
        Dim cntans As Integer

        For i As Integer = 0 To 9
            If lbldragtype2qus(i).Visible = True Then
                cntqus += 1
            End If
        Next

        For i As Integer = 0 To 9
            If lbldragtype2ans(i).Visible = True Then
                cntans += 1
            End If
        Next

        If gblnrevbutclk = True Then

            lblcoransrev = New wraplabel

            lblcoransrev.Visible = True
            lblcoransrev.AutoSize = True
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            lblcoransrev.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)

            panelques.Controls.Add(lblcoransrev)

            lblcoransrev.Text = "The correct answer for this particular question is displayed on the left"
            lblcoransrev.Left = lbldragtype2qus(cntqus - 1).Left

        End If

        ' The notice goes 10 pixels below whichever column is longer; equal counts use the
        ' question column. For example, 3 question labels and 5 answer labels put it under answer
        ' label index 4.
        If cntans > cntqus Then
            lblcoransrev.Top = (lbldragtype2ans(cntans - 1).Top + lbldragtype2ans(cntans - 1).Height) + 10
        Else
            lblcoransrev.Top = lbldragtype2qus(cntqus - 1).Top + lbldragtype2qus(cntqus - 1).Height + 10
        End If


        ' The question column is built first because the answer column takes its left edge from
        ' lbldragtype2qusrev(0). Both columns hang below the notice, so the notice must already be
        ' positioned.
        Call create_labeltodispques_inrevmode()
        Call create_labeltodispans_inrevmode()

    End Sub

    ''' <summary>
    ''' Same layout as show_dragtype2ansinrevmode, but it calls the type-3 column builders, which
    ''' create twelve slots. The counting here still covers only the first ten labels.
    ''' </summary>
    Private Sub show_dragtype3ansinrevmode()

        Dim cnqstype3ans As Integer
        Dim cnansstype3ans As Integer

        For i As Integer = 0 To 9
            If lbldragtype2qus(i).Visible = True Then
                cnqstype3ans += 1
            End If
        Next

        For i As Integer = 0 To 9
            If lbldragtype2ans(i).Visible = True Then
                cnansstype3ans += 1
            End If
        Next

        If gblnrevbutclk = True Then

            lblcoransrev = New wraplabel

            lblcoransrev.Visible = True
            lblcoransrev.AutoSize = True
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            lblcoransrev.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)

            panelques.Controls.Add(lblcoransrev)

            lblcoransrev.Text = "The correct answer for this particular question is displayed on the left"
            lblcoransrev.Left = lbldragtype2qus(cnqstype3ans - 1).Left

        End If

        If cnansstype3ans > cnqstype3ans Then
            lblcoransrev.Top = (lbldragtype2ans(cnansstype3ans - 1).Top + lbldragtype2ans(cnansstype3ans - 1).Height) + 10
        Else
            lblcoransrev.Top = (lbldragtype2qus(cnqstype3ans - 1).Top + lbldragtype2qus(cnqstype3ans - 1).Height) + 10
        End If


        Call create_labeltodispdragtype3ques_inrevmode()
        Call create_labeltodispdragtype3ans_inrevmode()

    End Sub

    ''' <summary>
    ''' Matches show_dragtype2ansinrevmode except that the notice is created when gblnResOpen is set
    ''' rather than gblnrevbutclk. It reuses the same review-mode column builders.
    ''' </summary>
    Private Sub show_dragtype2ansinresmode()


        Dim cntqus As Integer
        Dim cntans As Integer

        For i As Integer = 0 To 9
            If lbldragtype2qus(i).Visible = True Then
                cntqus += 1
            End If
        Next

        For i As Integer = 0 To 9
            If lbldragtype2ans(i).Visible = True Then
                cntans += 1
            End If
        Next

        If gblnResOpen = True Then

            lblcoransrev = New wraplabel

            lblcoransrev.Visible = True
            lblcoransrev.AutoSize = True
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            lblcoransrev.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)

            panelques.Controls.Add(lblcoransrev)

            lblcoransrev.Text = "The correct answer for this particular question is displayed on the left"
            lblcoransrev.Left = lbldragtype2qus(cntqus - 1).Left

        End If

        If cntans > cntqus Then
            lblcoransrev.Top = (lbldragtype2ans(cntans - 1).Top + lbldragtype2ans(cntans - 1).Height) + 10
        Else
            lblcoransrev.Top = lbldragtype2qus(cntqus - 1).Top + lbldragtype2qus(cntqus - 1).Height + 10
        End If


        Call create_labeltodispques_inrevmode()
        Call create_labeltodispans_inrevmode()

    End Sub

    ''' <summary>
    ''' Result-mode counterpart of show_dragtype3ansinrevmode, gated by gblnResOpen, reusing the
    ''' type-3 review-mode builders.
    ''' </summary>
    Private Sub show_dragtype3ansinresmode()

        Dim cnqstype3ans As Integer
        Dim cnansstype3ans As Integer

        For i As Integer = 0 To 9
            If lbldragtype2qus(i).Visible = True Then
                cnqstype3ans += 1
            End If
        Next

        For i As Integer = 0 To 9
            If lbldragtype2ans(i).Visible = True Then
                cnansstype3ans += 1
            End If
        Next

        If gblnResOpen = True Then

            lblcoransrev = New wraplabel

            lblcoransrev.Visible = True
            lblcoransrev.AutoSize = True
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            lblcoransrev.Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)

            panelques.Controls.Add(lblcoransrev)

            lblcoransrev.Text = "The correct answer for this particular question is displayed on the left"
            lblcoransrev.Left = lbldragtype2qus(cnqstype3ans - 1).Left


        End If

        If cnansstype3ans > cnqstype3ans Then
            lblcoransrev.Top = (lbldragtype2ans(cnansstype3ans - 1).Top + lbldragtype2ans(cnansstype3ans - 1).Height) + 10
        Else
            lblcoransrev.Top = (lbldragtype2qus(cnqstype3ans - 1).Top + lbldragtype2qus(cnqstype3ans - 1).Height) + 10
        End If

        Call create_labeltodispdragtype3ques_inrevmode()
        Call create_labeltodispdragtype3ans_inrevmode()

    End Sub

    ''' <summary>
    ''' ReDim(10) gives eleven slots, and the loop fills slots 0-9 with new hidden, bordered,
    ''' LightGray labels of size mxquswt by mxqusht. Each ReDim replaces the array with new labels,
    ''' and each new label is added to panelques.
    ''' </summary>
    Private Sub create_labeltodispques_inrevmode()

        ReDim lbldragtype2qusrev(10)

        Dim cnt As Integer
        For i As Integer = 0 To 9
            If lbldragtype2qus(i).Visible = True Then
                cnt = cnt + 1
            End If
        Next

        For j As Integer = 0 To 9

            lbldragtype2qusrev(j) = New Label
            lbldragtype2qusrev(j).Name = "lbldragtype2qusrev" & j + 1
            lbldragtype2qusrev(j).Visible = False

            lbldragtype2qusrev(j).Size = New Size(mxquswt, mxqusht)

            lbldragtype2qusrev(j).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2qusrev(j).Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)

            ' Labels stack 10 pixels apart, starting 10 pixels under the notice. For example, if
            ' the notice's Top is 170 and its Height 30, label 0 sits at Top 210, and with mxqusht
            ' 30 label 1 sits at 250.
            If j = 0 Then
                lbldragtype2qusrev(j).Left = lblcoransrev.Left
                lbldragtype2qusrev(j).Top = lblcoransrev.Top + lblcoransrev.Height + 10

            Else
                lbldragtype2qusrev(j).Left = lbldragtype2qusrev(j - 1).Left
                lbldragtype2qusrev(j).Top = lbldragtype2qusrev(j - 1).Top + lbldragtype2qusrev(j - 1).Height + 10
            End If

            lbldragtype2qusrev(j).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2qusrev(j))

        Next


        ' Reveals one label for each correct DragNdrop row in AnsSrno order, so label k pairs with
        ' answer-column label k, which uses the same filter and order.
        Dim cmddragdroptype2ques As New OleDb.OleDbCommand("select Question from DragNdrop where Qid=? and AnsCor=Yes order by AnsSrno", con)
        cmddragdroptype2ques.Parameters.AddWithValue("@Qid", gintqid)

        Dim rddragdroptype2qus As OleDb.OleDbDataReader = cmddragdroptype2ques.ExecuteReader

        Dim k As Integer = 0

        While rddragdroptype2qus.Read

            lbldragtype2qusrev(k).Visible = True
            lbldragtype2qusrev(k).Text = rddragdroptype2qus("Question")
            k = k + 1

        End While

        rddragdroptype2qus.Close()

    End Sub

    ''' <summary>
    ''' Type-3 version of the question column, with twelve labels in a thirteen-slot array. Rows
    ''' come from DragNDrop1 where Question is not 'NA', ordered by AnsInd, and only the Question
    ''' column is read from the select * result.
    ''' </summary>
    Private Sub create_labeltodispdragtype3ques_inrevmode()

        ReDim lbldragtype2qusrev(12)

        Dim cnqsdragtype3ques As Integer
        For i As Integer = 0 To 11
            If lbldragtype2qus(i).Visible = True Then
                cnqsdragtype3ques = cnqsdragtype3ques + 1
            End If
        Next

        For j As Integer = 0 To 11

            lbldragtype2qusrev(j) = New Label
            lbldragtype2qusrev(j).Name = "lbldragtype2qusrev" & j + 1
            lbldragtype2qusrev(j).Visible = False

            lbldragtype2qusrev(j).Size = New Size(mxquswt, mxqusht)

            lbldragtype2qusrev(j).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2qusrev(j).Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)


            If j = 0 Then
                lbldragtype2qusrev(j).Left = lblcoransrev.Left
                lbldragtype2qusrev(j).Top = lblcoransrev.Top + lblcoransrev.Height + 10
            Else
                lbldragtype2qusrev(j).Left = lbldragtype2qusrev(j - 1).Left
                lbldragtype2qusrev(j).Top = lbldragtype2qusrev(j - 1).Top + lbldragtype2qusrev(j - 1).Height + 10
            End If

            lbldragtype2qusrev(j).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2qusrev(j))

        Next


        Dim cmddragdroptype3ques As New OleDb.OleDbCommand("select * from DragNDrop1 where Qid=? and Question<>'NA'  order by AnsInd", con)
        cmddragdroptype3ques.Parameters.AddWithValue("@Qid", gintqid)

        Dim rddragdroptype3qus As OleDb.OleDbDataReader = cmddragdroptype3ques.ExecuteReader

        Dim k As Integer = 0

        While rddragdroptype3qus.Read

            lbldragtype2qusrev(k).Visible = True
            lbldragtype2qusrev(k).Text = rddragdroptype3qus("Question")
            k = k + 1

        End While

        rddragdroptype3qus.Close()

    End Sub

    ''' <summary>
    ''' Builds the type-3 answer column. Its first label sits 100 pixels right of the question
    ''' column's first label, at the same Top, so rows line up side by side; this needs
    ''' lbldragtype2qusrev to have been filled first. For example, a question label at Left 20 and
    ''' Width 150 puts the answers at Left 270.
    ''' </summary>
    Private Sub create_labeltodispdragtype3ans_inrevmode()

        ReDim lbldragtype2ansrev(12)

        Dim cntdragtype3ans As Integer
        For i As Integer = 0 To 11
            If lbldragtype2qus(i).Visible = True Then
                cntdragtype3ans = cntdragtype3ans + 1
            End If
        Next

        For j As Integer = 0 To 11

            lbldragtype2ansrev(j) = New Label
            lbldragtype2ansrev(j).Name = "lbldragtype2ansrev" & j + 1
            lbldragtype2ansrev(j).Visible = False

            lbldragtype2ansrev(j).Size = New Size(mxquswt, mxqusht)

            lbldragtype2ansrev(j).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2ansrev(j).Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)

            If j = 0 Then
                lbldragtype2ansrev(j).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100
                lbldragtype2ansrev(j).Top = lblcoransrev.Top + lblcoransrev.Height + 10

            Else
                lbldragtype2ansrev(j).Left = lbldragtype2ansrev(j - 1).Left
                lbldragtype2ansrev(j).Top = lbldragtype2ansrev(j - 1).Top + lbldragtype2ansrev(j - 1).Height + 10
            End If

            lbldragtype2ansrev(j).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2ansrev(j))

        Next


        ' Answers use the same DragNDrop1 table and AnsInd order as the question column, skipping
        ' 'NA', so row k of each column comes from the same ordering.
        Dim cmddragdroptype3ans As New OleDb.OleDbCommand("select Answer from DragNdrop1 where Qid=? and Answer<>'NA' order by AnsInd", con)
        cmddragdroptype3ans.Parameters.AddWithValue("@Qid", gintqid)

        Dim rddragdroptype3ans As OleDb.OleDbDataReader = cmddragdroptype3ans.ExecuteReader

        Dim k As Integer = 0

        While rddragdroptype3ans.Read

            lbldragtype2ansrev(k).Visible = True
            lbldragtype2ansrev(k).Text = rddragdroptype3ans("Answer")
            k = k + 1

        End While

        rddragdroptype3ans.Close()

    End Sub

    ''' <summary>
    ''' Type-2 answer column, laid out exactly like the type-3 one but with ten labels. It is filled
    ''' from the Answer column of the DragNdrop rows marked AnsCor, in the same AnsSrno order as
    ''' create_labeltodispques_inrevmode.
    ''' </summary>
    Private Sub create_labeltodispans_inrevmode()

        ReDim lbldragtype2ansrev(10)

        Dim cntans As Integer
        For i As Integer = 0 To 9
            If lbldragtype2qus(i).Visible = True Then
                cntans = cntans + 1
            End If
        Next

        For j As Integer = 0 To 9

            lbldragtype2ansrev(j) = New Label
            lbldragtype2ansrev(j).Name = "lbldragtype2ansrev" & j + 1
            lbldragtype2ansrev(j).Visible = False

            lbldragtype2ansrev(j).Size = New Size(mxquswt, mxqusht)

            lbldragtype2ansrev(j).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2ansrev(j).Font = New Font("Microsoft Sans Serif", strsize, FontStyle.Regular)

            If j = 0 Then

                lbldragtype2ansrev(j).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100

                lbldragtype2ansrev(j).Top = lblcoransrev.Top + lblcoransrev.Height + 10
            Else

                lbldragtype2ansrev(j).Left = lbldragtype2ansrev(j - 1).Left

                lbldragtype2ansrev(j).Top = lbldragtype2ansrev(j - 1).Top + lbldragtype2ansrev(j - 1).Height + 10
            End If

            lbldragtype2ansrev(j).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2ansrev(j))

        Next

        Dim cmddragdroptype2ans As New OleDb.OleDbCommand("select Answer from DragNdrop where Qid=? and AnsCor=Yes order by AnsSrno", con)
        cmddragdroptype2ans.Parameters.AddWithValue("@Qid", gintqid)

        Dim rddragdroptype2ans As OleDb.OleDbDataReader = cmddragdroptype2ans.ExecuteReader

        Dim k As Integer = 0

        While rddragdroptype2ans.Read

            lbldragtype2ansrev(k).Visible = True
            lbldragtype2ansrev(k).Text = rddragdroptype2ans("Answer")
            k = k + 1

        End While

        rddragdroptype2ans.Close()

    End Sub

    Public Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click

        Me.Close()

    End Sub


    ''' <summary>
    ''' ShowDialog blocks until the exhibit window closes, so mblnExhClk is True only while that
    ''' dialog is open.
    ''' </summary>
    Private Sub butexhibit_Click(ByVal sender As Object, ByVal e As EventArgs)

        mblnExhClk = True

        frmexhibit.Text = "Exhibit"
        frmexhibit.ShowDialog()

        mblnExhClk = False

    End Sub


    ''' <summary>
    ''' Opens a new flash-card form modally. mblnFlashClk is set True here and remains True after
    ''' the dialog closes.
    ''' </summary>
    Private Sub butflashcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butflashcard.Click

        mblnFlashClk = True

        Dim fchtml As New frmhtmlflashcard

        fchtml.Text = "Flash Card"

        fchtml.ShowDialog()

    End Sub


    ''' <summary>
    ''' Moves to the next question allowed by the active review filter. The Startofsub label comes
    ''' after setdefaultin_navmode, so the retry jump below does not run it again.
    ''' </summary>
    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click

        Call setdefaultin_navmode()

Startofsub:

        ' Prev is re-enabled after moving forward unless blnprevdisabled keeps it off.
        If Not butprev.Enabled And Not blnprevdisabled Then
            butprev.Enabled = True
        End If

        IntPrevQuestionId = mintCurQuesInd

        ' Bookmark and answer saving are skipped in review and result modes, so browsing there
        ' leaves the stored answers as they are.
        If gblnrevbutclk = False And gblnResOpen = False Then
            Call insert_bookmarktable()
        End If


        Call remove_controls(strQuestType)

        If gblnrevbutclk = False And gblnResOpen = False Then
            Call insertupdatetables(strQuestType)
        End If


        Dim cmdquesids As OleDb.OleDbCommand

        ' The first flag that is True picks the filter: bookmarked, unattempted, incorrect, plain
        ' review (also limited to Incorrect = Yes), or otherwise every question. Rows come in
        ' ascending Index, so the first row read is the nearest later question. For example, at
        ' index 4 with bookmarked indexes 2, 7 and 9, the next question is 7.
        If gblnrevbookmarkques = True Then
            cmdquesids = New OleDb.OleDbCommand("SELECT QId,[Index] FROM QuestIds where Bookmarked = Yes and [Index] > ? ORDER BY Index ", con)
        ElseIf gblnrevunans = True Then
            cmdquesids = New OleDb.OleDbCommand("SELECT QId,[Index] FROM QuestIds where Attempted = No and [Index] > ? ORDER BY Index ", con)
        ElseIf gblnrevincorrectques = True Then
            cmdquesids = New OleDb.OleDbCommand("SELECT QId,[Index] FROM QuestIds where Incorrect = Yes and [Index] > ? ORDER BY Index ", con)
        ElseIf gblnrevbutclk = True Then
            cmdquesids = New OleDb.OleDbCommand("SELECT QId,[Index] FROM QuestIds where Incorrect = Yes and [Index] > ? ORDER BY Index ", con)
        Else
            cmdquesids = New OleDb.OleDbCommand("SELECT QId,[Index] FROM QuestIds where [Index] > ? ORDER BY Index ", con)
        End If

        cmdquesids.Parameters.AddWithValue("@Index", mintCurQuesInd)

        Dim rdquesids As OleDb.OleDbDataReader = cmdquesids.ExecuteReader

        If rdquesids.HasRows Then

            rdquesids.Read()

            ' The current index moves to the row's Index, and the review serial number goes up
            ' before the question is displayed.
            mintCurQuesInd = rdquesids(1)

            mintrevquessno = mintrevquessno + 1

            Call procto_dispquesandansoption(rdquesids(0))


        Else
            ' With no later row, Next is disabled and the message shown, then the index and serial
            ' are stepped back by one before jumping to Startofsub. For example, at index 7 the
            ' index becomes 6, the search Index > 6 finds 7 again, and the serial's -1 and +1
            ' cancel out, so the current question is shown again. The second pass also runs the
            ' bookmark and answer saving again when the form is outside review and result modes.
            IntPrevQuestionId = mintCurQuesInd

            butnext.Enabled = False

            MsgBox("You are at the Last Question", MsgBoxStyle.Information, "Exam Questions")

            mintCurQuesInd = IntPrevQuestionId - 1
            mintrevquessno = mintrevquessno - 1

            rdquesids.Close()
            GoTo Startofsub

        End If

        ' Bookmark state and user notes are loaded for the question just displayed.
        Call disp_bookmarkedques()
        Call fetch_usernotes()

        rdquesids.Close()

        ' The colour scheme is reapplied after the question is displayed, so its controls match a
        ' Black or Snow panel; other panel colours are left alone.
        If panelques.BackColor = Color.Black Then
            Call changefrom_whitetoblack()
        ElseIf panelques.BackColor = Color.Snow Then
            Call changefrom_blacktowhite()
        End If

    End Sub


    Private Sub butnotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnotes.Click

        mblnnotesclk = True

        frmnotes.ShowDialog()

        mblnnotesclk = False

    End Sub

    ''' <summary>
    ''' Toggles the exam timer and relabels the button to match. The &amp; in each caption sets the
    ''' Alt-key accelerator letter.
    ''' </summary>
    Private Sub butpausetime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butpausetime.Click

        If tmrexamtime.Enabled = False Then

            tmrexamtime.Enabled = True

            butpausetime.Text = "P&ause Timer"

        Else

            tmrexamtime.Enabled = False

            butpausetime.Text = "&Restart Timer"

        End If

    End Sub

End Class
