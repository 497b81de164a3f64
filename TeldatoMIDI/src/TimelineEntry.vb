''' <summary>
''' One entry of the Timeline tab's list, which Form1 keeps in its Timeline field.
''' </summary>
Public Class TimelineEntry
End Class
