' The splash opens the database, reads the product code and asks the licence check, which refuses.
Public Class StartTests
    <Fact>
    Public Sub SplashAsksLicenceAndEnds()
        Db.Fresh()
        ' The program's own start; the refused licence ends it without a message.
        Assert.Empty(Answering(Sub() MiveMex.My.Application.Run(New String() {})))
        Application.DoEvents() ' takes the quit message that Application.Exit left for the next loop
        Assert.Equal(ConnectionState.Open, MiveMex.modcon.con.State)
        Assert.Empty(Application.OpenForms.OfType(Of MiveMex.frmsingleuser))
    End Sub

    <Fact>
    Public Sub SplashWithoutProductCodeSaysSoAndStays()
        Db.Fresh()
        Db.Execute("delete from CodeInfo")
        Dim frm As New MiveMex.frmmain
        Assert.Equal({"Registration dll error|No data exists for the row/column."}, Answering(Sub() frm.Show()))
        Assert.True(frm.Visible)
        frm.Close()
    End Sub
End Class
