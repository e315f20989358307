' Stand-in for the maker's network simulator DLL dllnetworkplus.clsnetworkplus (SIM2 questions,
' frmexam.populate_simulator2typequestion). The simulation engine is not rebuilt: callingmainform
' shows a modal window with the instructions and the explanation it was handed, and writes no
' result file, so SIM2 answers stay unattempted.
Imports System.Windows.Forms

Namespace dllnetworkplus
    Public Class clsnetworkplus
        Public Property getdatabase_path As String
        Public Property fetch_curqid As Integer
        Public Property fetch_curfontsize As Integer
        Public Property fetch_userresultstatus As Boolean
        Public Property fetch_userresultstatus1 As Boolean
        Public Property fetch_expfilepath As String
        Public Property fetch_networkinstructions As String
        Public Property fetch_networkexplanation As String
        Public Property fetch_corans As Boolean
        Public Property fetch_curwindowstate As Integer
        Public Property getfiles_path As String

        Public Sub callingmainform()
            Using frm As New Form With {.Text = "Network Simulator", .StartPosition = FormStartPosition.CenterScreen, .Size = New Drawing.Size(520, 360)}
                Dim txt As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical}
                txt.Text = "The network simulator is not available on this machine." & vbCrLf & vbCrLf &
                    "Instructions: " & fetch_networkinstructions & vbCrLf & vbCrLf &
                    "Explanation: " & fetch_networkexplanation
                frm.Controls.Add(txt)
                frm.WindowState = CType(fetch_curwindowstate, FormWindowState)
                frm.ShowDialog()
            End Using
        End Sub
    End Class
End Namespace
