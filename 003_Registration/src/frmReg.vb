Imports System.IO
Imports clsRegistration

Public Class frmReg

    Function App_Path() As String
        Return My.Application.Info.DirectoryPath & "\"
    End Function

    Private Function App_path1()
        Return System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\CalsaTo.com\ITESetup\N10-008(Networkplus)"
    End Function

    'This function builds the machine bound product id: the product code, the volume serial number
    'and the last four characters of the disk serial, with all spaces removed (as MiveMex builds it)
    Public Function GetProdID() As String
        Dim strVolSrNo As String
        Dim objFSO = CreateObject("Scripting.FileSystemObject")
        ' The volume is the one that holds the executable; a drive that is not ready gives "-1".
        Dim DriveSpec = objFSO.GetDrive(objFSO.GetDriveName(Application.ExecutablePath))
        If DriveSpec.IsReady Then
            strVolSrNo = Math.Abs(DriveSpec.SerialNumber)
        Else
            strVolSrNo = -1
        End If
        Return Replace(frmEmail.GetPID() & strVolSrNo & GetHDD(), " ", Nothing)
    End Function

    'The disk serial of the first disk drive, else of the first physical media, else "AAAA"
    Private Function GetHDD() As String
        Dim strHddSer As String = GetSerial("Win32_DiskDrive")
        If strHddSer = "" Then strHddSer = GetSerial("win32_physicalmedia")
        If strHddSer = "" Then Return "AAAA"
        If strHddSer.Length > 4 Then Return strHddSer.Substring(strHddSer.Length - 4)
        Return strHddSer
    End Function

    Private Function GetSerial(ByVal wmiclass As String) As String
        For Each MO As System.Management.ManagementObject In New System.Management.ManagementClass(wmiclass).GetInstances()
            ' Only the first instance is read; a missing serial counts as empty.
            Try
                Return MO("SerialNumber").ToString()
            Catch exc As Exception
                Return ""
            End Try
        Next
        Return ""
    End Function

    'Downloads url to localPath; False when the file could not be fetched
    Public Function GetFile(ByVal url As String, ByVal localPath As String) As Boolean
        Try
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            Using wc As New System.Net.WebClient
                wc.DownloadFile(url, localPath)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Starts the program and waits until it ends
    Public Sub ShellandWait(ByVal exePath As String)
        If Not File.Exists(exePath) Then
            MsgBox("Cannot find " & exePath, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "File Not Found")
            Return
        End If
        Using p As Process = Process.Start(exePath)
            p.WaitForExit()
        End Using
    End Sub

    Private Sub frmReg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without the product database the form still opens, with an empty product id.
        Try
            txtProduct.Text = GetProdID()
        Catch ex As Exception
            MsgBox("Cannot read the product information." & vbNewLine & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Product ID")
        End Try
    End Sub

    Private Sub optPurchase_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPurchase.CheckedChanged
        For Each c As Control In New Control() {lblProduct, SelRegInfo, lblActKey, TextBox1, TextBox2, TextBox3, TextBox4, cmdActivate}
            c.Enabled = optPurchase.Checked
        Next
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Me.Hide()
        If optPurchase.Checked Then
            ' Online activation; closing frmEmail shows this form again.
            frmEmail.Show()
        Else
            ShellandWait(App_Path() & "NetworkplusExamsim\" & "networkplus-Examsim-User.exe")
            Me.Show()
        End If
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        ' The key is checked as frmEmail checks a downloaded key.
        Dim vStr As String = Replace(TextBox1.Text & TextBox2.Text & TextBox3.Text & TextBox4.Text, " ", Nothing)
        Dim RegObj As New RegistrationClass
        Dim ProdID As String = frmEmail.GetPID()
        Dim DriveCH As String = My.Application.Info.DirectoryPath.Substring(0, 1)

        If RegObj.IsKeyValid(vStr, ProdID, DriveCH) Then
            MsgBox("Launching the full version", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Launch Full Version")
            RegObj.WritePassFile(ProdID, App_path1() & "\NetworkplusExamsim", DriveCH)
            Me.Hide()
            ShellandWait(App_Path() & "NetworkplusExamsim\" & "networkplus-Examsim-User.exe")
            Me.Show()
        Else
            MsgBox("Activation Key Error.You can use 'Print To File' option for manual activation", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Activation key Error")
        End If
    End Sub

    Private Sub frmReg_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The program ends with this form: dispose frmEmail first (no FormClosing), so that it cannot
        ' show a new frmReg.
        frmEmail = Nothing
    End Sub
End Class
