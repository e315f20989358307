Imports System.Reflection

''' <summary>
''' Answers the modal message boxes that the code under test shows: a timer on the test's UI thread
''' finds the open message box, records its text and closes it with the given answer.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private ReadOnly tmr As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK)
        Me.Answer = answer
        AddHandler tmr.Tick, AddressOf Tick
        tmr.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Dispose()
    End Sub
End Class
