''' <summary>
''' Read-only information dialog: on load the text box caret moves to the start, and OK closes it.
''' </summary>
Public Class frminfo
    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        Me.Close()
    End Sub

    Private Sub frminfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtinfo.SelectionStart = 0
        txtinfo.ReadOnly = True
    End Sub
End Class
