' Checks registration on load: reads the "Network+" product code from CodeInfo, then passes it
' with the app path and drive letter to clsReg; if it is valid, a login form opens, otherwise the
' app exits.
Imports System.Data.OleDb
Imports clsRegMain.clsReg
Public Class frmmain

    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run first, because the lookup below queries through con.
        Call procto_accdatabase()
        Call procto_calldll()
    End Sub

    Private Sub procto_calldll()
        Dim strProductName As String = "Network+"

        Try
            Dim Cmd As OleDbCommand = New OleDbCommand("select Product_Code" & " from CodeInfo where Product_Name=?", con)
            Cmd.Parameters.AddWithValue("@Product_Name", strProductName)

            Dim dr As OleDbDataReader

            dr = Cmd.ExecuteReader()

            ' The return of Read is ignored, so with no matching row dr(0) throws and the Catch
            ' shows the message.
            dr.Read()

            Dim M_strCode As String = dr(0)

            Dim dllform As New clsRegMain.clsReg
            ' First character of the install folder, e.g. "C" for C:\Apps\MiveMex.
            Dim strDrive As String = My.Application.Info.DirectoryPath.Substring(0, 1)
            If dllform.IsMainValid(M_strCode, App_path(), strDrive) = True Then
                ' gblnmuser selects the multi-user login over the single-user form.
                Dim newfrm As Form = If(gblnmuser, CType(New frmmultiuserlogin, Form), New frmsingleuser)
                newfrm.Show()
                Me.Dispose(False)
            Else
                Application.Exit()
            End If

            dr.Close()
        Catch exp As Exception
            MsgBox(exp.Message, , "Registration dll error")
        End Try

    End Sub
End Class
