Imports System.IO
Imports MiveMex

' The grade sheet prints through the print dialog to the printer (CUPS' PDF printer here).
Public Class PrintTests
    Inherits FreshScreens

    <Fact>
    Public Sub GradeSheetPrintsToThePrinter()
        Dim pdfs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before As Integer = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0)
        Dim fg As frmgrade = Nothing
        ' The print dialog is answered with its own accept button.
        Answering(Sub()
                      fg = TakeExam1(Login())
                      fg.butprint.PerformClick()
                  End Sub,
                  Sub(n)
                      Dim dlg As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.AcceptButton IsNot Nothing AndAlso f.Visible)
                      If dlg IsNot Nothing Then dlg.AcceptButton.PerformClick()
                  End Sub)
        Dim waited As Integer = 0
        Do While waited < 100 AndAlso (Not Directory.Exists(pdfs) OrElse Directory.GetFiles(pdfs).Length = before)
            Threading.Thread.Sleep(100)
            waited += 1
        Loop
        Assert.Equal(before + 1, Directory.GetFiles(pdfs).Length)
    End Sub
End Class
