Partial Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents MyPanel1 As WindowsApplication2.MyPanel
    Friend WithEvents BotaoAprovado As WindowsApplication2.MyPanel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents BotaoQuarentena As WindowsApplication2.MyPanel
    Friend WithEvents Barra1 As WindowsApplication2.MyPanel
    Friend WithEvents BotaoPause As WindowsApplication2.MyPanel
    Friend WithEvents BotaoAvancar As WindowsApplication2.MyPanel
    Friend WithEvents Barra2 As WindowsApplication2.MyPanel
    Friend WithEvents BotaoVolume As WindowsApplication2.MyPanel
    Friend WithEvents BotaoFechar As WindowsApplication2.MyPanel
    Friend WithEvents BotaoFerramentas As WindowsApplication2.MyPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyPanel3 As WindowsApplication2.MyPanel
    Friend WithEvents Album1 As WindowsApplication2.MyPanel
    Friend WithEvents BMusica1 As WindowsApplication2.MyPanel
    Friend WithEvents BMusica2 As WindowsApplication2.MyPanel
    Friend WithEvents BMusica3 As WindowsApplication2.MyPanel
    Friend WithEvents Espelho As WindowsApplication2.MyPanel
    Friend WithEvents Album2 As WindowsApplication2.MyPanel
    Friend WithEvents Album3 As WindowsApplication2.MyPanel
    Friend WithEvents PainelVolume As WindowsApplication2.MyPanel
    Friend WithEvents TimerVol As System.Windows.Forms.Timer
    Friend WithEvents BVolume As Dotnetrix.Controls.TrackBar
    Friend WithEvents PainelVolume2 As WindowsApplication2.MyPanel
    Friend WithEvents BRitmo As WindowsApplication2.MyTrackBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
