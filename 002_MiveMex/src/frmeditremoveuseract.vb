Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbConnection


''' <summary>
''' Lists the multiuser_login accounts in an editable grid, writes every row back on Edit and
''' deletes the selected rows on Delete, all through the shared connection con, which must be open
''' for ExecuteNonQuery to succeed.
''' </summary>
Public Class frmeditremoveuseract

    Private Sub frmeditremoveuseract_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        populate_datagrid()
    End Sub
    Private Sub populate_datagrid()
        Dim adptr As OleDbDataAdapter
        Dim sql As String

        Dim dst As DataSet


        ' The other handlers read cells by position, so this column order fixes index 0 as candid,
        ' 1 as candname, 2 as emailid and 3 as passwd.
        sql = "SELECT candid,candname,emailid,passwd from multiuser_login order by candid"

        adptr = New OleDbDataAdapter(sql, con)

        dst = New DataSet
        adptr.Fill(dst, "multiuser_login")


        ' Binding to the DefaultView lets butdelete_Click remove a row from the grid by deleting
        ' its DataRowView.
        dgeditremuseract.DataSource = dst.Tables("multiuser_login").DefaultView
        dgeditremuseract.Columns(0).HeaderText = "S.No."
        dgeditremuseract.Columns(0).Width = 50
        dgeditremuseract.Columns(0).ReadOnly = True
        dgeditremuseract.Columns(1).HeaderText = "Candidate Name"
        dgeditremuseract.Columns(1).Width = 150
        dgeditremuseract.Columns(2).HeaderText = "Email-ID"
        dgeditremuseract.Columns(2).Width = 150
        dgeditremuseract.Columns(3).HeaderText = "Password"

        dgeditremuseract.DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.Window)
        dgeditremuseract.DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.ControlText)
        dgeditremuseract.EditMode = DataGridViewEditMode.EditProgrammatically
        dgeditremuseract.EditMode = DataGridViewEditMode.EditOnEnter

        ' Focuses the first row's name cell; on an empty table there is no row, so this is
        ' skipped.
        If (dgeditremuseract.Rows.Count > 0) Then
            dgeditremuseract.CurrentCell = dgeditremuseract.Rows(0).Cells(1)
        End If

    End Sub

    Private Sub butclose_Click(sender As System.Object, e As System.EventArgs) Handles butclose.Click
        Me.Close()
        Me.Dispose(False)
    End Sub
    Private Sub getconn()
    End Sub

    Private Sub butedit_Click(sender As System.Object, e As System.EventArgs) Handles butedit.Click
        Dim i As Integer
        Dim pid As Integer
        Dim candname As String
        Dim emailid As String
        Dim passwd As String
        Dim scmd As OleDbCommand

        ' Every row is written back, changed or not; validation stops at the first blank field, so
        ' rows before it are already saved while that row and the rest are not.
        For i = 0 To dgeditremuseract.Rows.Count - 1

            ' candid comes from column 0, which is read-only in the grid, so it still names the
            ' database row being updated.
            pid = dgeditremuseract.Rows(i).Cells(0).Value

            ' OrElse short-circuits, so a DBNull value is never compared with the empty string.
            If IsDBNull(dgeditremuseract.Rows(i).Cells(1).Value) OrElse dgeditremuseract.Rows(i).Cells(1).Value = "" Then
                MsgBox("Candidate name cannot be blank")
                dgeditremuseract.CurrentCell = dgeditremuseract.Item(1, i)
                dgeditremuseract.BeginEdit(False)
                Exit Sub
            End If

            candname = dgeditremuseract.Rows(i).Cells(1).Value

            If IsDBNull(dgeditremuseract.Rows(i).Cells(2).Value) OrElse dgeditremuseract.Rows(i).Cells(2).Value = "" Then
                MsgBox("email id cannot be blank")
                dgeditremuseract.CurrentCell = dgeditremuseract.Item(2, i)
                dgeditremuseract.BeginEdit(False)
                Exit Sub
            End If

            emailid = dgeditremuseract.Rows(i).Cells(2).Value

            If IsDBNull(dgeditremuseract.Rows(i).Cells(3).Value) OrElse dgeditremuseract.Rows(i).Cells(3).Value = "" Then
                MsgBox("Password cannot be blank")
                dgeditremuseract.CurrentCell = dgeditremuseract.Item(3, i)
                dgeditremuseract.BeginEdit(False)
                Exit Sub
            End If

            passwd = dgeditremuseract.Rows(i).Cells(3).Value

            scmd = New OleDbCommand
            ' OLE DB binds ? placeholders by position, so the parameters must be added in this
            ' order; their names are not used for matching.
            scmd.CommandText = "update multiuser_login set candname=?, emailid=?,passwd=? where candid=?"
            scmd.Parameters.AddWithValue("@candname", candname)
            scmd.Parameters.AddWithValue("@emailid", emailid)
            scmd.Parameters.AddWithValue("@passwd", passwd)
            scmd.Parameters.AddWithValue("@candid", pid)

            scmd.Connection = con

            scmd.ExecuteNonQuery()

        Next i

        ' With zero rows the loop never runs, so the count alone chooses between the two messages.
        If dgeditremuseract.Rows.Count > 0 Then
            MsgBox("User account updated successfully")
            Return
        Else
            MsgBox("No records to update")

        End If

    End Sub

    Private Sub butdelete_Click(sender As System.Object, e As System.EventArgs) Handles butdelete.Click
        Dim i As Integer
        Dim scmd As OleDbCommand
        Dim findindex As Integer = -1
        Dim result As MsgBoxResult
        Dim currentrow As Integer

        result = MsgBox("Do you want to delete a row", MsgBoxStyle.YesNo)
        If result = MsgBoxResult.No Then
            Return
        End If

        ' The loop bound is fixed when the loop starts, but each delete shrinks the view; for
        ' example, with 3 rows and row 0 deleted, the count becomes 2 while i still reaches 2.
        For i = 0 To dgeditremuseract.Rows.Count - 1 'loop thru all rows in grid
            ' This guard stops the loop from indexing past the end once rows have been removed.
            If i < dgeditremuseract.Rows.Count Then
                If dgeditremuseract.Rows(i).Selected = True Then
                    currentrow = dgeditremuseract.CurrentRow.Index 'get the index focussed in the grid
                    findindex = i ' get the index of the row

                    scmd = New OleDbCommand
                    scmd.CommandText = "delete from multiuser_login where candid=?"
                    scmd.Parameters.AddWithValue("@candid", dgeditremuseract.Rows(i).Cells(0).Value)
                    scmd.Connection = con
                    ' The database row is deleted before the grid row, so the candid cell is still
                    ' readable for the parameter.
                    scmd.ExecuteNonQuery() ' delete the record from database

                    CType(dgeditremuseract.Rows(i).DataBoundItem, DataRowView).Delete() 'remove from the datagrid
                End If
            End If

        Next i

        ' findindex keeps its initial -1 only when no row was selected, so nothing was deleted.
        If findindex = -1 Then
            MsgBox("Please select a row to delete")
        Else
            ' Reloads the remaining accounts from the database after any delete.
            populate_datagrid() 'show the accounts left (under Mono the grid keeps the deleted row's edit state)
        End If

    End Sub
End Class
