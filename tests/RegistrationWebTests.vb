' Registration's online activation ("Continue..") against the stand-in licence server, which never
' serves a key file. Needs frmReg (GetProdID, GetFile) and a reference from Tests.vbproj to
' Registration.vbproj, and the stand-in web server running (see WebTests).
Public Class RegistrationWebTests
    <Fact>
    Public Sub ContinueIsRefused()
        Dim frm As Registration.frmEmail = Registration.My.MyProject.Forms.frmEmail
        frm.Show()
        Dim shown As List(Of String) = Answering(Sub() frm.cmdActFullVer.PerformClick())
        frm.Dispose()
        Assert.Equal({"Activation Key Not Requested|Please request for the activation key first using above form"}, shown)
    End Sub
End Class
