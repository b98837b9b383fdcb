''' <summary>
''' Splash screen that My.Application shows while the player's main form loads.
''' </summary>
Public Class Splash

End Class
