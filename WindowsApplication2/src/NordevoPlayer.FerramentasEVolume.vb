Imports WindowsApplication2.libZPlay
Imports System.Resources


Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

#Region "Volume"

    Private Sub Album1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Album1.Paint

    End Sub

    Private Sub BotaoFerramentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotaoFerramentas.Click
        ' The button images are handled only by the mouse handlers below, not by this click.
        ' Config opens only when FormSenha set OpSenha on the right password; shown modeless, it is
        ' a new form, loaded afresh, each time.
        OpSenha = False
        FormSenha.ShowDialog()
        If OpSenha = True Then Config.Show()
    End Sub

    Private Sub BotaoFerramentas_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoFerramentas.MouseDown
        ' Pressing shows the Down image.
        BotaoFerramentas.BackgroundImage = My.Resources.Botao_Ferramentas_Down
    End Sub

    Private Sub BotaoFerramentas_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoFerramentas.MouseEnter
        BotaoFerramentas.BackgroundImage = My.Resources.Botao_Ferramentas_Over
    End Sub

    Private Sub BotaoFerramentas_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoFerramentas.MouseLeave
        BotaoFerramentas.BackgroundImage = My.Resources.Botao_Ferramentas
    End Sub

    Private Sub BotaoFerramentas_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoFerramentas.MouseUp
        ' Releasing goes back to the Over image, not the normal one, because the pointer is still
        ' over the button.
        BotaoFerramentas.BackgroundImage = My.Resources.Botao_Ferramentas_Over
    End Sub

    Private Sub BotaoFerramentas_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BotaoFerramentas.Paint

    End Sub

#End Region

    Private Sub BRitmo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BRitmo.Click
    End Sub

    ''' <summary>
    ''' Play/pause and Play keys call AcaoPause, and the next-track key calls MusicaAvancar; all
    ''' other keys are ignored.
    ''' </summary>
    Private Sub BRitmo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BRitmo.KeyDown
        If e.KeyCode = Keys.MediaPlayPause Or e.KeyCode = Keys.Play Or e.KeyCode = Keys.MediaPlayPause Then
            AcaoPause()
        End If
        If e.KeyCode = Keys.MediaNextTrack Then
            MusicaAvancar()
        End If
    End Sub

    Private Sub BRitmo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BRitmo.MouseUp

    End Sub

    Private Sub MPlayer_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BVolume.ValueChanged
        ' While Carregado is False, nothing runs, not even the WMP3 and playlist updates at the
        ' end.
        If Carregado = False Then
            Exit Sub
        End If

        ' During a fade no engine level is set here, but WMP3, VolumeAtual and the playlist are
        ' still updated below.
        If EfeitoFade = False Then
            ' SEngine 0 sends the level to the libZPlay players; any other value sends it to the
            ' WMP players.
            If SEngine = 0 Then
                Select Case EstadoPlayer
                    Case 0
                    Case 1
                    Case 2
                        ' Errors from the engine call are caught and ignored, so the updates after
                        ' the Select still run.
                        Try
                            If CanalAtual = 0 Then
                                'Setando o volume de acordo com a trackbar
                                ZPlayer.SetPlayerVolume(GetVolume(BVolume.Value), GetVolume(BVolume.Value))
                            Else
                                ZPlayer2.SetPlayerVolume(GetVolume(BVolume.Value), GetVolume(BVolume.Value))
                            End If
                        Catch ex As Exception
                        End Try


                    Case 3
                        Try
                            If CanalAtual = 0 Then
                                'Setando o volume de acordo com a trackbar
                                ZPlayer.SetPlayerVolume(GetVolume(BVolume.Value), GetVolume(BVolume.Value))
                            Else
                                ZPlayer2.SetPlayerVolume(GetVolume(BVolume.Value), GetVolume(BVolume.Value))
                            End If
                        Catch ex As Exception

                        End Try


                    Case 4


                End Select
            Else
                Select Case EstadoPlayer
                    Case 0
                    Case 1
                    Case 2
                        Try
                            If CanalAtual = 0 Then
                                ' For example, when SEngine is nonzero, EstadoPlayer is 2 and
                                ' CanalAtual is 0, only WMP gets the value, and WMP2 keeps its old
                                ' level.
                                WMP.settings.volume = GetVolume(BVolume.Value)

                            Else
                                WMP2.settings.volume = GetVolume(BVolume.Value)
                            End If
                        Catch ex As Exception

                        End Try


                    Case 3
                        Try
                            If CanalAtual = 0 Then
                                WMP.settings.volume = GetVolume(BVolume.Value)
                            Else
                                WMP2.settings.volume = GetVolume(BVolume.Value)
                            End If
                        Catch ex As Exception

                        End Try


                    Case 4


                End Select

            End If
        End If

        ' Once Carregado is True, WMP3 follows the slider whatever the fade, engine or state.
        WMP3.settings.volume = GetVolume(BVolume.Value)
        VolumeAtual = BVolume.Value
        If ModoRadio = 1 Then
            ' The playlist trackbar gets the raw slider value. For example, a slider at 40 sets it
            ' to 40.
            ListaMusicas.TrackBar1.Value = BVolume.Value
        End If
    End Sub

End Class
