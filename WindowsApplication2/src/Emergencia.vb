''' <summary>
''' Emergency message, opened by FormSenhaEmergencia once its password is right. Button1 turns it
''' on: TocandoEmergencia = 1 makes MusicaTocar play especial\emergencia.wav on WMP3 over the music,
''' now and again each time it ends. Button2 turns it off and stops the message.
''' </summary>
Public Class Emergencia

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        TocandoEmergencia = 1
        NordevoPlayer.MusicaTocar()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        TocandoEmergencia = 0
        TocandoEmergenciaAtivo = 0
        NordevoPlayer.WMP3.controls.stop()
    End Sub
End Class
