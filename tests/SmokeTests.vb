Public Class SmokeTests
    <Fact>
    Public Sub LicenceStandInRefuses()
        Assert.False(New clsRegMain.clsReg().IsMainValid("X", "/tmp", "/"))
    End Sub

    <Fact>
    Public Sub AboutBoxShowsProduct()
        Dim frm As New MiveMex.frmabout
        frm.Show()
        Assert.Contains("Network+", frm.lbltitle.Text)
        frm.Close()
    End Sub
End Class
