Namespace Global.Teldato.Aeon

    ''' <summary>
    ''' The MIDI connection of the MTC Sender window, which Form1 holds in its midi field.
    ''' </summary>
    Public Class MidiFunctions
    End Class

End Namespace
