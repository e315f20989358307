Imports System.Data.OleDb
Public Class frmcustomizeques
    Dim chkcust() As CheckBox
    Private Sub getconn()
    End Sub

    ''' <summary>
    ''' Fills the grid as soon as the form opens.
    ''' </summary>
    Private Sub frmcustomizeques_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fetch_categorydet()
    End Sub
    ''' <summary>
    ''' Lists categories in index order and runs one count query per category. Only categories with
    ''' at least one question get a row. The row counter i advances separately from the category
    ''' loop, so display numbers stay 1..n with no gaps. For example, categories 1, 2 and 3 with
    ''' counts 5, 0 and 2 give two rows, numbered 1 and 2, tagged 1 and 3.
    ''' </summary>
    Private Sub fetch_categorydet()
        Dim rs1 As OleDbDataReader
        Dim rs2 As OleDbDataReader
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Dim i As Integer = 0
        Dim i1 As Integer = 0
        datagrdcustomize.Rows.Clear()
        cmd = New OleDbCommand("select Index,CatName from Categories order by [Index]", con)
        rs1 = cmd.ExecuteReader
        While rs1.Read
            i1 = rs1.Item(0)
            cmd1 = New OleDbCommand("select count(Qid) from Questions where CatInd=" & i1, con)
            rs2 = cmd1.ExecuteReader
            rs2.Read()
            If CInt(rs2.Item(0)) <> 0 Then
                datagrdcustomize.Rows.Add()
                datagrdcustomize.Rows(i).Cells(0).Value = i + 1
                ' The category index is kept in the Tag, while the cell itself shows the display
                ' number; disp_numques reads this Tag back to recount.
                datagrdcustomize.Rows(i).Cells(0).Tag = i1
                datagrdcustomize.Rows(i).Cells(1).Value = rs1.Item(1)
                datagrdcustomize.Rows(i).Cells(2).Value = rs2.Item(0)
                i = i + 1
            End If
            ' The count reader is closed on every pass, whether or not a row was added, before the
            ' next category's command runs.
            rs2.Close()
        End While
        rs1.Close()
    End Sub
    ''' <summary>
    ''' Builds one checkbox per grid row, each checked by default. The first sits at (607, 94), and
    ''' each later box is placed 8 pixels below the bottom of the previous one, at the same left
    ''' edge.
    ''' </summary>
    Private Sub procto_createcheckbox()
        Dim i As Integer

        For i = 0 To datagrdcustomize.Rows.Count - 1
            ' ReDim Preserve grows the array one slot per row and keeps the boxes already created.
            ReDim Preserve chkcust(i)
            chkcust(i) = New CheckBox
            chkcust(i).AutoSize = True
            chkcust(i).Size = New System.Drawing.Size(81, 17)
            chkcust(i).Name = "chkcust" & (i + 1)
            chkcust(i).CheckState = CheckState.Checked
            chkcust(i).Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            If i = 0 Then
                chkcust(i).Location = New System.Drawing.Point(607, 94)
            Else
                chkcust(i).Top = chkcust(i - 1).Top + chkcust(i - 1).Height + 8
                chkcust(i).Left = chkcust(i - 1).Left
            End If
            Controls.Add(chkcust(i))
        Next

    End Sub
    ''' <summary>
    ''' Refreshes each row's question count using the category index held in the Tag of cell 0, then
    ''' renumbers the rows from 1.
    ''' </summary>
    Private Sub disp_numques()

        Dim i As Integer
        Dim rs As OleDbDataReader
        Dim cmd As OleDbCommand


        For i = 0 To datagrdcustomize.Rows.Count - 1

            cmd = New OleDbCommand("select count(Qid) from Questions where CatInd=" & datagrdcustomize.Rows(i).Cells(0).Tag, con)
            rs = cmd.ExecuteReader
            rs.Read()
            datagrdcustomize.Rows(i).Cells(2).Value = rs.Item(0)
            rs.Close()
        Next
        For i = 0 To datagrdcustomize.Rows.Count - 1
            datagrdcustomize.Rows(i).Cells(0).Value = i + 1
        Next
    End Sub

    Private Sub butsaveclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsaveclose.Click
        proctosave_custques()
        Close()
        Dispose(False)
    End Sub
    ''' <summary>
    ''' Rebuilds Cust_Ques from scratch: first deletes every row, then inserts one (Qid, catind)
    ''' pair for each question whose category row is ticked in column 3. If no row is ticked, the
    ''' table ends up empty.
    ''' </summary>
    Private Sub proctosave_custques()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("delete * from Cust_Ques", con)
        cmd.ExecuteNonQuery()
        Dim i As Integer
        Dim rs As OleDbDataReader
        Dim cmd1 As OleDbCommand
        For i = 0 To datagrdcustomize.Rows.Count - 1
            ' An empty cell converts to False, so a row the user never touched counts as unticked.
            If Convert.ToBoolean(datagrdcustomize.Rows(i).Cells(3).Value) = True Then
                ' The category is matched by its name text, so every category with that name
                ' contributes its questions.
                cmd = New OleDbCommand("select QId,categories.Index from Questions inner join Categories on Categories.Index = Questions.CatInd where Categories.CatName=?", con)
                cmd.Parameters.AddWithValue("@CatName", Convert.ToString(datagrdcustomize.Rows(i).Cells(1).Value))
                rs = cmd.ExecuteReader
                While rs.Read
                    cmd1 = New OleDbCommand("insert into Cust_Ques(Qid,catind)values(" & rs.Item(0) & "," & rs.Item(1) & ")", con)
                    cmd1.ExecuteNonQuery()
                End While
                rs.Close()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Cancel ignores the grid and refills Cust_Ques with every question joined to its category,
    ''' then closes.
    ''' </summary>
    Private Sub butcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("delete * from Cust_Ques", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("select QId,categories.Index from Questions inner join Categories on Categories.Index = Questions.CatInd", con)
        Dim rs As OleDbDataReader
        rs = cmd.ExecuteReader
        While rs.Read
            Dim cmd1 As OleDbCommand
            cmd1 = New OleDbCommand("insert into Cust_Ques(Qid,catind)values(" & rs.Item(0) & "," & rs.Item(1) & ")", con)
            cmd1.ExecuteNonQuery()
        End While
        rs.Close()
        Close()
    End Sub
End Class
