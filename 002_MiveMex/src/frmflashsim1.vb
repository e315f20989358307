Public Class frmflashsim1
    
    Private Sub butclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
    End Sub

    Private Sub frmflashsim1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = e.Cancel
        ' The form is shown with ShowDialog, which only hides it on close. It is not disposed
        ' here: under Mono a modal form disposed while closing never ends its modal loop.
    End Sub

    Private Sub frmflashsim1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Starts the simulation when the form loads, before it is first shown.
        NetworkplusSimulator1.call_simulator()
    End Sub
End Class
