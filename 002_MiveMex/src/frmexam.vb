' Declares part of a Windows Forms form class: a Dispose override, the controls it exposes with
' WithEvents, and the fields that hold its state, such as indices, counts, names, paths and flags.
' Dispose releases the designer's component container first and then always hands off to the base
' form.
Imports System.Management
Imports System.Data.OleDb
Imports System.Threading
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks.Printing
Imports System.Drawing.Text
Imports gCursorLib
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' Components are released only on explicit disposal (disposing True), not from
            ' finalization; the Nothing check covers a form that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle these controls' events through Handles clauses, and rebinds
    ''' those handlers when a field is assigned a new control.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblincor As System.Windows.Forms.Label
    Friend WithEvents txtgreencor As System.Windows.Forms.TextBox
    Friend WithEvents lblansstatus As System.Windows.Forms.Label
    Friend WithEvents mnuabout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnutogglescreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnufullscreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pictogglecolor As System.Windows.Forms.PictureBox
    Friend WithEvents picfullscreen As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    Public mintCurQuesInd As Short
    Dim IntPrevQuestionId As Short
    Dim strQuestType As String

    Dim intansopt As Integer
    ''' <summary>
    ''' In VB.NET each name in this comma list is a Boolean, and each starts as False.
    ''' </summary>
    Dim mblnExhClk, mblnRevClk, mblnsimclk, mblnFlashClk, mblnnotesclk As Boolean
    ''' <summary>
    ''' Each of the three is a Short, limited to -32768 through 32767, and starts at 0.
    ''' </summary>
    Dim mintExamHrs As Short, mintExamMins As Short, mintExamSec As Short
    Dim strsize As Integer, prevstrsize As Integer
    Dim blnprevdisabled As Boolean
    Dim nooftestqus As Integer
    Dim scsubqid As Integer
    Dim subqtype As String
    Dim scsubqname As String
    Public mblnFromShAns As Boolean

    Dim simqname As String
    Dim simsubqid As Integer
    Dim simsubqtyp As String
    Dim simsubqname As String
    Dim noofsimqus As Integer
    Dim expconf As String
    Dim inttotrevqus As Integer
    Dim mintrevquessno As Integer

    Private Const SC_RESTORE As Integer = 0
    ''' <summary>
    ''' WM_SIZE is the Win32 resize message; SIZE_MAXIMIZED (2) and SIZE_MINIMIZED (1) are values
    ''' its wParam can carry.
    ''' </summary>
    Private Const WM_SIZE As Int32 = &H5
    Private Const SIZE_MAXIMIZED As Integer = 2
    Private Const SIZE_MINIMIZED As Integer = 1


    Private Source As System.Windows.Forms.Control

    Dim mxquswt As Integer
    Dim mxqusht As Integer
    Dim mxanswt As Integer
    Dim mxansht As Integer
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until ReDim or an assignment gives them storage.
    ''' </summary>
    Dim dragarrayname() As String
    Dim dragarray() As String
    Dim strexhibitpath As String
    Dim strhtmlpath As String

End Class
