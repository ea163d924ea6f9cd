Imports System.Reflection

''' <summary>
''' Answers the program's modal windows (its dialogs and message boxes) in a test: each handler in
''' turn gets the next modal window that opens, and the texts of the message boxes are kept.
''' </summary>
Module Dialogs

    Private ReadOnly handlers As New Queue(Of Action(Of Form))
    Private lastHandled As Form
    ' a window timer ticks on the thread that made it, so each test thread gets its own
    <ThreadStatic> Private poll As Timer
    Public ReadOnly Messages As New List(Of String)

    Sub Answer(ParamArray actions() As Action(Of Form))
        For Each action In actions
            handlers.Enqueue(action)
        Next
        If poll Is Nothing Then
            poll = New Timer With {.Interval = 50}
            AddHandler poll.Tick, AddressOf poll_Tick
        End If
        poll.Start()
    End Sub

    ''' <summary>Closes the window with the given result, as its button would.</summary>
    Function Reply(result As DialogResult) As Action(Of Form)
        Return Sub(window) window.DialogResult = result
    End Function

    ''' <summary>Only the newest modal window is answered, the one in front.</summary>
    Private Sub poll_Tick(sender As Object, e As EventArgs)
        Dim window As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(w) w.Visible AndAlso w.Modal)
        If handlers.Count > 0 AndAlso window IsNot Nothing AndAlso window IsNot lastHandled Then
            lastHandled = window
            Dim text As FieldInfo = window.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(window)))
            ' run after this tick, so that a window the handler opens is answered by the next ones
            window.BeginInvoke(handlers.Dequeue(), window)
        End If
        If handlers.Count = 0 Then poll.Stop()
    End Sub

End Module
