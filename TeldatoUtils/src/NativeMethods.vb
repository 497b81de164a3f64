' Declares user32 imports for reading the calling thread's active window handle and for activating
' a given window, with handles passed as Integer.
Option Compare Text
Public Class NativeMethods

    Public Class User32
        <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Auto)> _
        Public Shared Function GetActiveWindow() As Integer
        End Function

        <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Auto)> _
        Public Shared Function SetActiveWindow(ByVal hwnd As Integer) As Integer
        End Function
    End Class

End Class
