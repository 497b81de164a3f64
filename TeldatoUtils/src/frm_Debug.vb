' Shows trace output in a text box while the form is open. Loading turns debugging on and adds a
' listener writing to TextBox1; closing turns it off, then removes and disposes that listener.
Option Compare Text

Public Class frm_Debug
    Private listener As Debugging.TextBoxTraceListener

    Private Sub frm_Debug_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Debugging.DebuggingEnabled = False
        Trace.Listeners.Remove(listener)
        listener.Dispose()
    End Sub

    Private Sub frm_Debug_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Debugging.DebuggingEnabled = True
        Me.listener = New Debugging.TextBoxTraceListener(TextBox1)
        Trace.Listeners.Add(listener)
    End Sub
End Class
