Option Compare Text

Imports System.Runtime.InteropServices

Public Class IdleTime
    ''' <summary>
    ''' Returns the time since the last keyboard or mouse input, or Nothing when GetLastInputInfo
    ''' fails.
    ''' </summary>
    Public Shared Function GetInactiveTime() As TimeSpan?
        Dim info As New LASTINPUTINFO()
        ' cbSize must hold the structure size, 8 bytes, before the call.
        info.cbSize = Marshal.SizeOf(info)

        If GetLastInputInfo(info) Then
            ' Both values are milliseconds since system start, in 32 bits that wrap after about
            ' 49.7 days; the masked difference stays right across the wrap.
            Return TimeSpan.FromMilliseconds((CLng(Environment.TickCount) - info.dwTime) And &HFFFFFFFFL)
        Else
            Return Nothing
        End If
    End Function

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure LASTINPUTINFO
        <MarshalAs(UnmanagedType.U4)> _
        Public cbSize As Integer
        <MarshalAs(UnmanagedType.U4)> _
        Public dwTime As Integer
    End Structure

    <DllImport("user32.dll")> _
    Private Shared Function GetLastInputInfo(ByRef plii As LASTINPUTINFO) As Boolean
    End Function
End Class
