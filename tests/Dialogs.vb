Imports System.Reflection

' The message boxes that the code under test shows are modal; the tests answer them from a timer.
Public Module Dialogs
    ' Runs act on this thread while a WinForms timer records each message box that opens as
    ' "caption|text" and presses its first button (Mono shows MsgBox as a MessageBoxForm among the open
    ' forms). [step] runs on the other ticks with the number of boxes answered, to work inside a modal
    ' dialog. Ticks do not nest under Mono, so a step must post (BeginInvoke) what may open a box.
    Public Function Answering(ByVal act As Action, Optional ByVal [step] As Action(Of Integer) = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If f.GetType().Name = "MessageBoxForm" AndAlso answered.Add(f) Then
                                       shown.Add(f.Text & "|" & CStr(f.GetType().GetField("msgbox_text", flags).GetValue(f)))
                                       CType(f.GetType().GetField("buttons", flags).GetValue(f), Button())(0).PerformClick()
                                       Exit Sub
                                   End If
                               Next
                               If [step] IsNot Nothing Then [step](shown.Count)
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Return shown
    End Function
End Module
