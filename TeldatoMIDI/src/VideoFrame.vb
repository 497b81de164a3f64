''' <summary>
''' The window in which the video that the MTC Sender plays in sync is shown.
''' </summary>
Public Class VideoFrame
    Inherits System.Windows.Forms.Form
End Class
