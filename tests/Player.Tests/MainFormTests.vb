''' <summary>
''' The player's main form as My.Application creates it, before Form1_Load (the start-up job with the
''' licence gate): InitializeComponent runs through the stand-ins and reads its images and icon.
''' </summary>
Public Class MainFormTests

    <Fact> Public Sub NordevoPlayer_MontaAJanelaComRecursos()
        Using f As New NordevoPlayer()
            Assert.NotNull(f.BackgroundImage)
            Assert.NotNull(f.Icon)
            Assert.NotNull(f.BotaoPause.BackgroundImage)
            Assert.Same(f.RectangleShape1, f.ShapeContainer1.Shapes(0))
            Assert.Equal(Color.Transparent, f.BRitmo.BackColor)
            Assert.Equal(70, f.BVolume.Value)
        End Using
    End Sub

End Class
