' Stand-in for the Dotnetrix.Controls TrackBar (BVolume, Volume0, Volume1 on the player's form):
' the framework TrackBar, which also takes the Transparent BackColor the designer sets.
Namespace Global.Dotnetrix.Controls

    Public Class TrackBar
        Inherits System.Windows.Forms.TrackBar

        Public Sub New()
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub

    End Class

End Namespace
