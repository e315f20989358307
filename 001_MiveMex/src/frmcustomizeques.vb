' Lists each category that has at least one question, with its question count, beside a column of
' checkboxes that all start checked. Save refills Cust_Ques with every question from the checked
' categories, and Cancel refills it with every question from all categories. Checkbox i is matched
' to grid row i only by position, so the grid must be filled before the boxes are made. All
' queries use the connection con.
Imports System.Data.OleDb
Public Class frmcustomizeques

    ''' <summary>
    ''' Starts empty and grows one slot per grid row; with zero rows it stays empty, UBound returns
    ''' -1 and the save loop runs no times.
    ''' </summary>
    Dim chkcust() As CheckBox = New CheckBox() {}

    Private Sub getconn()

    End Sub

    Private Sub frmcustomizeques_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must run first, because the number of checkboxes comes from the grid's row count.
        Call fetch_categorydet()
        Call procto_createcheckbox()


    End Sub
    Private Sub fetch_categorydet()
        Dim cmdcat As OleDbCommand, rdrcat As OleDbDataReader
        Dim totrows As Integer = 0
        Dim rdrchk As OleDbDataReader
        Dim categoryno As Integer = 0

        datagrdcustomize.Rows.Clear()
        cmdcat = New OleDbCommand("select Index,CatName from Categories order by [Index]", con)
        rdrcat = cmdcat.ExecuteReader
        Do While rdrcat.Read = True
            categoryno = rdrcat(0)

            Dim cmdcheck As OleDbCommand
            cmdcheck = New OleDbCommand("select count(Qid) from Questions where CatInd=?", con)
            cmdcheck.Parameters.AddWithValue("@CatInd", categoryno)
            ' This second reader is opened while rdrcat is still open on the same connection.
            rdrchk = cmdcheck.ExecuteReader
            rdrchk.Read()

            ' Categories with no questions get no row, so column 0 holds a running number, not the
            ' category Index: with categories 1, 2 and 3 where 2 is empty, the rows are numbered 1
            ' and 2 for categories 1 and 3.
            If CInt(rdrchk(0)) <> 0 Then
                datagrdcustomize.Rows.Add()
                datagrdcustomize.Rows(totrows).Cells(0).Value = totrows + 1
                datagrdcustomize.Rows(totrows).Cells(1).Value = rdrcat(1)
                datagrdcustomize.Rows(totrows).Cells(2).Value = rdrchk(0)
                totrows += 1
            End If
            rdrchk.Close()
        Loop

        rdrcat.Close()

    End Sub

    Private Sub procto_createcheckbox()

        Dim frmcount As Integer
        For frmcount = 0 To datagrdcustomize.Rows.Count - 1
            ReDim Preserve chkcust(frmcount)
            chkcust(frmcount) = New CheckBox
            chkcust(frmcount).AutoSize = True
            chkcust(frmcount).Size = New Size(81, 17)
            chkcust(frmcount).Name = "chkcust" & frmcount + 1
            chkcust(frmcount).CheckState = Windows.Forms.CheckState.Checked
            chkcust(frmcount).Font = New Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)

            ' The first box sits at (607, 94), and each later one is 8 pixels below the bottom of
            ' the one before: with a box height of 17, the second box's top is 94 + 17 + 8 = 119.
            If frmcount = 0 Then
                chkcust(frmcount).Location = New Point(607, 94)
            Else
                chkcust(frmcount).Top = chkcust(frmcount - 1).Top + chkcust(frmcount - 1).Height + 8

                chkcust(frmcount).Left = chkcust(frmcount - 1).Left
            End If
            Me.Controls.Add(chkcust(frmcount))
        Next frmcount

    End Sub


    ''' <summary>
    ''' Recounts questions using column 0 as the CatInd, writes the counts to column 2, then
    ''' renumbers column 0 from 1.
    ''' </summary>
    Private Sub disp_numques()
        Dim cmd As OleDbCommand, rdr As OleDbDataReader
        For p As Integer = 0 To datagrdcustomize.Rows.Count - 1

            cmd = New OleDbCommand("select count(Qid) from Questions where CatInd=?", con)
            cmd.Parameters.AddWithValue("@CatInd", datagrdcustomize.Rows(p).Cells(0).Value)
            rdr = cmd.ExecuteReader
            rdr.Read()
            datagrdcustomize.Rows(p).Cells(2).Value = rdr(0)
            rdr.Close()
        Next p

        For p As Integer = 0 To datagrdcustomize.Rows.Count - 1
            datagrdcustomize.Rows(p).Cells(0).Value = p + 1
        Next p
    End Sub
    Private Sub butsaveclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsaveclose.Click
        Call proctosave_custques()
        Me.Close()
        Me.Dispose(False)
    End Sub


    Private Sub proctosave_custques()
        Dim cmdcust As OleDbCommand

        ' Clearing the whole table first means the saved set reflects only the current selection.
        cmdcust = New OleDbCommand("delete * from Cust_Ques", con)
        cmdcust.ExecuteNonQuery()

        For i As Integer = 0 To UBound(chkcust)

            If chkcust(i).CheckState = CheckState.Checked Then

                Dim cmdcat As OleDbCommand
                Dim rdrcat As OleDbDataReader

                ' The grid row is found by the checkbox's index, and its category name picks the
                ' questions; two categories with the same name would both be added.
                cmdcat = New OleDbCommand("select QId,categories.Index from Questions inner join Categories on Categories.Index = Questions.CatInd where Categories.CatName=?", con)
                cmdcat.Parameters.AddWithValue("@CatName", datagrdcustomize.Rows(i).Cells(1).Value())

                rdrcat = cmdcat.ExecuteReader

                While rdrcat.Read
                    Dim cmdcustinsert As OleDbCommand

                    cmdcustinsert = New OleDbCommand("insert into Cust_Ques(Qid,catind)values(?,?)", con)
                    cmdcustinsert.Parameters.AddWithValue("@Qid", rdrcat(0))
                    cmdcustinsert.Parameters.AddWithValue("@catind", rdrcat(1))
                    cmdcustinsert.ExecuteNonQuery()
                End While

                rdrcat.Close()
            End If

        Next

    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Dim cmdcust As OleDbCommand

        ' Cancel does not keep the old selection; it rebuilds Cust_Ques with every question that
        ' is joined to a category.
        cmdcust = New OleDbCommand("delete * from Cust_Ques", con)
        cmdcust.ExecuteNonQuery()

        Dim cmdcat As OleDbCommand
        Dim rdrcat As OleDbDataReader

        cmdcat = New OleDbCommand("select QId,categories.Index from Questions inner join Categories on Categories.Index = Questions.CatInd", con)
        rdrcat = cmdcat.ExecuteReader

        While rdrcat.Read
            Dim cmdcustinsert As OleDbCommand

            cmdcustinsert = New OleDbCommand("insert into Cust_Ques(Qid,catind)values(?,?)", con)
            cmdcustinsert.Parameters.AddWithValue("@Qid", rdrcat(0))
            cmdcustinsert.Parameters.AddWithValue("@catind", rdrcat(1))
            cmdcustinsert.ExecuteNonQuery()
        End While

        rdrcat.Close()

        Me.Close()

    End Sub
End Class
