Partial Public Class Form1

    ''' <summary>
    ''' One row of the BPM list: from StartTime on, the beat runs at BPM. The grid binds the
    ''' columns colBPM and colStartTime to these properties.
    ''' </summary>
    Public Class BPMSetting
        ''' <summary>Beats per minute; the grid's editor takes values up to 400.</summary>
        Public Property BPM As Double
        ''' <summary>Start time in milliseconds.</summary>
        Public Property StartTime As Long
    End Class

End Class
