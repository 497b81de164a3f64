''' <summary>
''' Sends diagnostic text to System.Diagnostics.Trace. The shared methods and DebugTextWriter write
''' only while the shared DebuggingEnabled flag is set. WriteLine and the string overload of
''' DebugTextWriter.Write put a timestamp and the calling assembly's name before the text. The other
''' writers pass it through unchanged. TextBoxTraceListener receives trace output and moves it onto
''' the thread that owns its TextBox before appending it.
''' </summary>
Public Class Debugging
    Shared Property DebuggingEnabled As Boolean


    Public Shared Sub WriteLine(ByVal Text As String)
        If DebuggingEnabled = False Then Exit Sub
        ' GetCallingAssembly names the assembly whose code called WriteLine, giving lines such as
        ' "14:03:07:1234 - SomeApp - text", where ffff is ten-thousandths of a second.
        Trace.WriteLine(DateTime.Now.ToString("HH:mm:ss:ffff") & " - " & Reflection.Assembly.GetCallingAssembly().GetName().Name & " - " & Text)
    End Sub


    Public Shared Sub Write(ByVal Text As String)
        If DebuggingEnabled = False Then Exit Sub
        ' No prefix is added, so this can continue a line that was started elsewhere.
        Trace.Write(Text)
    End Sub

    Public Class DebugTextWriter
        Inherits System.IO.TextWriter
        Private TraceID = Guid.NewGuid
        Public Overrides Sub Write(ByVal buffer() As Char, ByVal index As Integer, ByVal count As Integer)
            If DebuggingEnabled = False Then Exit Sub
            Trace.Write(New String(buffer, index, count))
        End Sub
        Public Overrides Sub Write(ByVal value As String)
            If DebuggingEnabled = False Then Exit Sub
            Trace.Write(DateTime.Now.ToString("HH:mm:ss:ffff") & " - " & Reflection.Assembly.GetCallingAssembly().GetName().Name & " - " & value)
        End Sub

        Public Overloads Overrides ReadOnly Property Encoding() As System.Text.Encoding
            Get
                Return System.Text.Encoding.Default
            End Get
        End Property

    End Class

    Public Class TextBoxTraceListener
        Inherits TraceListener

        Private _target As TextBox
        Private _invokeWrite As StringSendDelegate


        Public Sub New(ByVal target As TextBox)
            _target = target
            _invokeWrite = New StringSendDelegate(AddressOf SendString)
        End Sub

        Public Overrides Sub Write(ByVal message As String)
            ' BeginInvoke queues SendString on the TextBox's UI thread and returns without
            ' waiting, so trace calls from worker threads never touch the control directly.
            _target.BeginInvoke(_invokeWrite, New Object() {message})
        End Sub

        Public Overrides Sub WriteLine(ByVal message As String)
            ' The newline is added here because SendString only appends.
            _target.BeginInvoke(_invokeWrite, New Object() {message & Environment.NewLine})
        End Sub

        Private Delegate Sub StringSendDelegate(ByVal message As String)

        Private Sub SendString(ByVal message As String)
            _target.AppendText(message)
        End Sub
    End Class

End Class
