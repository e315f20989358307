' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm (Visual Basic Power Packs, not
' available on this machine): prints an image of a form's client area through System.Drawing.Printing
' with the PrinterSettings (paper, orientation, margins) and DocumentName it holds, to the printer, a
' print preview or the file PrintFileName, as PrintAction says (Mono also sends a job printed to a
' file to the printer). The image is copied from the screen: Mono's Control.DrawToBitmap paints a
' form without the controls on it.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks.Printing
    Public Class PrintForm
        Inherits Component

        Public Enum PrintOption
            CompatibleModeClientAreaOnly
            CompatibleModeFullWindow
            ClientAreaOnly
            FullWindow
            Scrollable
        End Enum

        Private settings As New PrinterSettings()

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property DocumentName As String
        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrintFileName As String

        Public Property PrinterSettings As PrinterSettings
            Get
                Return settings
            End Get
            Set(ByVal value As PrinterSettings)
                ' The designers assign a resource that is not there (Nothing): the settings held stay.
                If value IsNot Nothing Then settings = value
            End Set
        End Property

        Public Sub Print(ByVal printForm As Form, ByVal printFormOption As PrintOption)
            ' Repaints what a closed menu or dialog left on the form before the copy.
            printForm.Refresh()
            Application.DoEvents()
            Using img As New Bitmap(printForm.ClientSize.Width, printForm.ClientSize.Height), g As Graphics = Graphics.FromImage(img), doc As New PrintDocument()
                g.CopyFromScreen(printForm.PointToScreen(Point.Empty), Point.Empty, printForm.ClientSize)
                doc.DocumentName = DocumentName
                doc.PrinterSettings = settings
                doc.DefaultPageSettings = settings.DefaultPageSettings
                AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                              ' At its size on screen (the page counts in hundredths of an inch), made
                                              ' smaller if it does not fit in the margins.
                                              Dim r As Rectangle = e.MarginBounds
                                              Dim w As Single = img.Width * 100 / g.DpiX
                                              Dim h As Single = img.Height * 100 / g.DpiY
                                              Dim k As Single = Math.Min(1.0!, Math.Min(r.Width / w, r.Height / h))
                                              e.Graphics.DrawImage(img, r.X, r.Y, w * k, h * k)
                                          End Sub
                If PrintAction = PrintAction.PrintToPreview Then
                    Using dlg As New PrintPreviewDialog()
                        dlg.Document = doc
                        dlg.ShowDialog()
                    End Using
                Else
                    settings.PrintToFile = (PrintAction = PrintAction.PrintToFile)
                    If settings.PrintToFile Then settings.PrintFileName = PrintFileName
                    doc.Print()
                End If
            End Using
        End Sub
    End Class
End Namespace
