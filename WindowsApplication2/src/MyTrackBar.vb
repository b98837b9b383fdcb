''' <summary>
''' A TrackBar whose constructor enables transparent background support, so BackColor can be set to
''' Color.Transparent.
''' </summary>
Public Class MyTrackBar
    Inherits TrackBar

    Public Sub New()
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub
End Class
