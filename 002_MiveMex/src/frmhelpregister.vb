''' <summary>
''' Opens a fixed web page in the system's default browser when the form's link label is clicked.
''' </summary>
Public Class frmhelpregister

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.mivemexs.com/share_the_experience.htm")
    End Sub
End Class
