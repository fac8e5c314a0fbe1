''' <summary>
''' The track bar that shows one axis of the accelerometer.
''' </summary>
Public Class FusionTrackBar
    Inherits TrackBar

End Class
