' Stand-in for the maker's simulation control Networkplussim.NetworkplusSimulator (hosted by
' frmflashsim1). The maker's simulation engine is not rebuilt: this control only says that the
' simulation is not available here, so the code around it runs.
Imports System.Windows.Forms

Namespace Networkplussim
    Public Class NetworkplusSimulator
        Inherits UserControl

        Private ReadOnly lblinfo As New Label With {.Dock = DockStyle.Fill, .TextAlign = Drawing.ContentAlignment.MiddleCenter}

        Public Property get_applicationpath As String

        Public Sub New()
            Controls.Add(lblinfo)
        End Sub

        Public Sub call_simulator()
            lblinfo.Text = "The simulation is not available on this machine."
        End Sub
    End Class

    ' The maker's module of shared routines; the program imports it and uses nothing from it.
    Public Module modgen
    End Module
End Namespace
