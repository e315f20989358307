Public Class frmabout

    Private Sub frmabout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbltitle.Text = My.Application.Info.ProductName
        lblversion.Text = "Version : " & My.Application.Info.Version.ToString(3)
        lblcopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        Me.Close()
    End Sub
End Class
