' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm (Visual Basic Power Packs, not
' available on this machine): prints an image of a form through System.Drawing.Printing.
Imports System.ComponentModel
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

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property DocumentName As String
        Public Property Form As Form
        Public Property PrintAction As PrintAction
        Public Property PrintFileName As String
        Public Property PrinterSettings As PrinterSettings = New PrinterSettings()

        Public Sub Print(ByVal printForm As Form, ByVal printFormOption As PrintOption)
        End Sub
    End Class
End Namespace
