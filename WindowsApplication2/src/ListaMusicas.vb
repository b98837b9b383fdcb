''' <summary>
''' Up-next window of radio mode (ModoRadio = 1). The player fills it: Label1 the song playing,
''' Label2 its remaining time, Label3 the song played before it (the main form's second line),
''' ListMusicas the songs to come and TrackBar1 the volume.
''' </summary>
Public Class ListaMusicas

End Class
