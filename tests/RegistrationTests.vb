' The activation program (003): its main form frmReg, and frmEmail's input rules.
' Tests that read ProductInfo.mdb need the OleDb stand-in and the installed database.
Public Class RegistrationTests
    ' A new default frmReg, shown as the program shows it (a missing database only costs a message).
    Private Shared Function ShowReg() As Registration.frmReg
        Registration.My.Forms.frmEmail = Nothing
        Registration.My.Forms.frmReg = Nothing
        Dim frm As Registration.frmReg = Registration.My.Forms.frmReg
        Answering(Sub() frm.Show())
        Return frm
    End Function

    <Fact>
    Public Sub StartShowsProductIdAndEndsCleanly()
        ' The program's own start: My.Application makes the default frmReg its main form. The timer
        ' reads the shown form and closes it, which ends the program.
        Registration.My.Forms.frmReg = Nothing
        Dim shown As String = Nothing
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim frm As Registration.frmReg = Application.OpenForms.OfType(Of Registration.frmReg).FirstOrDefault()
                               If frm IsNot Nothing AndAlso frm.Visible Then
                                   Assert.Same(Registration.My.Forms.frmReg, frm)
                                   shown = frm.txtProduct.Text
                                   frm.Close()
                               End If
                           End Sub
        t.Start()
        Try
            Assert.Empty(Answering(Sub() Registration.My.Application.Run(New String() {})))
        Finally
            t.Dispose()
        End Try
        ' Exiting leaves no form open and does not make a new default frmReg.
        Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) TypeOf f Is Registration.frmReg OrElse TypeOf f Is Registration.frmEmail))
        Assert.True(Registration.My.Forms.m_frmReg.IsDisposed)
        ' Product code first, then the volume and disk parts.
        Using email As New Registration.frmEmail
            Dim code As String = email.GetPID()
            Assert.StartsWith(code, shown)
            Assert.True(shown.Length > code.Length + 4 AndAlso Not shown.Contains(" "), shown)
        End Using
    End Sub

    <Fact>
    Public Sub ProductIdIsMiveMexs()
        ' Both programs must give the vendor the same ID for this machine.
        Db.Fresh()
        Using frm As New Registration.frmReg
            Assert.Equal(MiveMex.modcon.GetProdID(), frm.GetProdID())
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseNextShowsEmailForm()
        Dim frm As Registration.frmReg = ShowReg()
        Assert.False(frm.SelRegInfo.Enabled OrElse frm.TextBox1.Enabled OrElse frm.cmdActivate.Enabled)
        frm.optPurchase.Checked = True
        Assert.True(frm.SelRegInfo.Enabled AndAlso frm.TextBox1.Enabled AndAlso frm.cmdActivate.Enabled)
        frm.cmdNext.PerformClick()
        Assert.True(Registration.My.Forms.frmEmail.Visible)
        Assert.False(frm.Visible)
        ' Closing frmEmail brings frmReg back.
        Registration.My.Forms.frmEmail.Close()
        Assert.True(frm.Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DemoNextWithoutExamProgramSaysSoAndComesBack()
        Dim frm As Registration.frmReg = ShowReg()
        Dim seen As List(Of String) = Answering(Sub() frm.cmdNext.PerformClick())
        Assert.Single(seen)
        Assert.EndsWith("networkplus-Examsim-User.exe", seen(0))
        Assert.True(frm.Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub TypedKeyIsRefused()
        Dim frm As Registration.frmReg = ShowReg()
        frm.optPurchase.Checked = True
        frm.TextBox1.Text = "AB12"
        frm.TextBox2.Text = "CD34"
        frm.TextBox3.Text = "EF56"
        frm.TextBox4.Text = "GH78"
        Dim seen As List(Of String) = Answering(Sub() frm.cmdActivate.PerformClick())
        Assert.Equal({"Activation key Error|Activation Key Error.You can use 'Print To File' option for manual activation"}, seen)
        Assert.True(frm.Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub EmailFormInputRules()
        Using f As New Registration.frmEmail
            ' Order reference: letters, digits, "_" and "-" only.
            Assert.True(f.ValidateString("ORD_2024-x9"))
            Assert.False(f.ValidateString("ORD 2024"))
            Assert.False(f.ValidateString("ORD#2024"))
            ' E-mail: one "@", a dot after it, no "..", no "@." or ".@", no trailing dot, allowed characters.
            Assert.True(f.IsValidEmail("jane.doe@mail.example.com"))
            For Each bad As String In {"jane@mail@example.com", "jane@.example.com", "jane.@example.com", "jane@examplecom",
                                       "jane@example..com", "jane@example.com.", "jane.example.com", "jane!@example.com"}
                Assert.False(f.IsValidEmail(bad), bad)
            Next
            ' "All characters the same" compares the length with the count of the first character (case counts).
            Assert.Equal(4L, f.CountChars("AAAA", "A"))
            Assert.Equal(2L, f.CountChars("AaA1", "A"))
            Assert.Equal(0L, f.CountChars("", "A"))
        End Using
    End Sub
End Class
