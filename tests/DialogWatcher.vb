Imports System.Reflection

' Answers the dialogs that a screen opens while a test drives it, and keeps what the message boxes said.
' Message boxes get the first of Answers that they offer (else their first button); each other modal form
' is handed once to OnDialog, which acts on it and may close it.
Public Class DialogWatcher
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public Answers As DialogResult() = {DialogResult.OK, DialogResult.Yes}
    Public OnDialog As Action(Of Form)
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents ticker As New Timer With {.Interval = 100}

    Public Sub New(Optional onDialog As Action(Of Form) = Nothing)
        Me.OnDialog = onDialog
        ticker.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not form.Modal OrElse seen.Contains(form) Then Continue For
            seen.Add(form)
            If form.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
                Dim buttons = form.Controls.OfType(Of Button)().ToList()
                ' Mono's Yes and No buttons carry no DialogResult of their own: their text tells them apart.
                Dim chosen = buttons.FirstOrDefault(Function(b) Answers.Contains(b.DialogResult) OrElse Answers.Any(Function(a) a.ToString() = b.Text.Replace("&", "")))
                If chosen Is Nothing Then chosen = buttons.First()
                chosen.PerformClick()
            ElseIf OnDialog IsNot Nothing Then
                OnDialog(form)
            Else
                form.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class
