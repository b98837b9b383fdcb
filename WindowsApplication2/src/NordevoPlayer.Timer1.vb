Imports WindowsApplication2.libZPlay.INCLUDE
Imports System.IO

Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

#Region "Declarações"

#Region "Globais"

   'Declaração

#End Region

#End Region

#Region "MAGICA PUTA"

   ''' <summary>
   ''' Runs in a fixed order: special-mode check, stall recovery by state, debug text, then either
   ''' one fade step or the advance logic, and finally GirarLabels02.
   ''' </summary>
   Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
      '###################################################
      If TocandoEspecial = True Then
         ' WMPLib playState 3 is Playing and 9 is Transitioning, so any other state, such as a
         ' stopped or finished track, ends the special playback flag.
         If Not WMP3.playState = 3 And Not WMP3.playState = 9 Then TocandoEspecial = False
      End If
      '###################################################
      Select Case EstadoPlayer
         Case 0 '- Parado total.
         Case 1 '-
         Case 2 '- Tocando
            ' Recovery for a stream that is not playing but has not finished: a stop at the last
            ' second or at zero is treated as normal and left to the advance logic.
            If SEngine = enumSoundEngine.libZPlay Then
               Try
                  If CanalAtual = 0 Then
                     Dim status As New libZPlay.TStreamStatus
                     ZPlayer.GetStatus(status)
                     ' A stopped stream with IrModoEspecial pending switches modes instead of
                     ' being retried.
                     If (Not status.fPlay) And (IrModoEspecial) Then
                        EntrarModoEspecial()
                     ElseIf Not status.fPlay Then
                        Dim ts As New libZPlay.TStreamTime
                        Dim info As New libZPlay.TStreamInfo
                        ZPlayer.GetPosition(ts)
                        ZPlayer.GetStreamInfo(info)
                        ' Example: length 200 s and position 87 s while not playing counts as a
                        ' stall; position 200 or 0 is skipped.
                        If Not info.Length.sec = ts.sec And Not ts.sec = 0 Then
                           Tentativas += 1
                           ' Attempts 1 to 5 restart the same stream, and attempt 6 moves on
                           ' through MusicaTocar.
                           If Tentativas > 5 Then
                              MusicaTocar()
                           Else
                              ZPlayer.StartPlayback()
                           End If
                        End If
                     End If
                  Else
                     ' Same stall recovery as above, applied to the second libZPlay channel.
                     Dim status As New libZPlay.TStreamStatus
                     ZPlayer2.GetStatus(status)
                     If (Not status.fPlay) And (IrModoEspecial) Then
                        EntrarModoEspecial()
                     ElseIf Not status.fPlay Then
                        Dim ts As New libZPlay.TStreamTime
                        Dim info As New libZPlay.TStreamInfo
                        ZPlayer2.GetPosition(ts)
                        ZPlayer2.GetStreamInfo(info)
                        If Not info.Length.sec = ts.sec And Not ts.sec = 0 Then
                           Tentativas += 1
                           If Tentativas > 5 Then
                              MusicaTocar()
                           Else
                              ZPlayer2.StartPlayback()
                           End If
                        End If
                     End If
                  End If
               Catch ex As Exception
               End Try
            Else
               Try
                  If CanalAtual = 0 Then
                     ' WMPLib playState 10 is Ready: media is loaded but not playing, which is
                     ' treated as a stall and retried like the libZPlay case.
                     If WMP.playState = 10 Then
                        Tentativas += 1
                        If Tentativas > 5 Then
                           MusicaTocar()
                        Else
                           WMP.controls.play()
                        End If
                     End If
                     ' playState 1 is Stopped; a pending special mode is entered only once the
                     ' channel has stopped.
                     If WMP.playState = 1 And IrModoEspecial Then EntrarModoEspecial()
                  Else
                     If WMP2.playState = 10 Then
                        Tentativas += 1
                        If Tentativas > 5 Then
                           MusicaTocar()
                        Else
                           WMP2.controls.play()
                        End If
                     End If
                     If WMP2.playState = 1 And IrModoEspecial Then EntrarModoEspecial()
                  End If
               Catch ex As Exception
               End Try
            End If
         ' A paused player needs no recovery here; resuming is left to other code.
         Case 3 '- Pausado
            If SEngine = enumSoundEngine.libZPlay Then
            Else
            End If
         ' While stopping, a pending special mode takes priority; the advance itself happens in
         ' the second Select.
         Case 4 '- Parando
            If SEngine = enumSoundEngine.libZPlay Then
               If IrModoEspecial Then EntrarModoEspecial()
            Else
               If IrModoEspecial Then EntrarModoEspecial()
            End If

         ' State 5 asks for MusicaTocar on the next tick.
         Case 5
            MusicaTocar()
      End Select
      ' Exceptions are swallowed so a missing or closed debug form cannot interrupt playback
      ' handling.
      Try
         If ModoDebug Then
            If SEngine = enumSoundEngine.libZPlay Then
               If CanalAtual = 0 Then
               Else

               End If
            Else
               ' Debug text is filled only for the Windows Media Player engine; the libZPlay
               ' branch writes nothing.
               If CanalAtual = 0 Then
                  Label2.Text = "D: " & CInt(WMP.playState) & " - Canal: " & CanalAtual & " - Est Player: " & EstadoPlayer & " - Pos: " & PosMusica & " - Ava: " & CliqueAvançar & " - Rit: " & RitmoAtual & " - Esp: " & IrModoEspecial & "/" & ModoEspecial
                  FormDebug.Label1.Text = "D: " & CInt(WMP.playState) & " - Canal: " & CanalAtual & " - Est Player: " & EstadoPlayer & " - Pos: " & PosMusica & " - Ava: " & CliqueAvançar & " - Rit: " & RitmoAtual & " - Esp: " & IrModoEspecial & "/" & ModoEspecial & " - EfeitoAvançar: " & EfeitoAvançar & " - EfeitoMudarRitmo: " & EfeitoMudandoRitmo & " - PosRitmo: " & PosRitmoAtual & " - Timer7: " & Timer7.Enabled & "/" & Timer7.Interval & " - Tentativa: " & Tentativas & " - " & Now.ToString
               Else
                  Label2.Text = "D: " & CInt(WMP2.playState) & " - Canal: " & CanalAtual & " - Est Player: " & EstadoPlayer & " - Pos: " & PosMusica & " - Ava: " & CliqueAvançar & " - Rit: " & RitmoAtual & " - Esp: " & IrModoEspecial & "/" & ModoEspecial
                  FormDebug.Label1.Text = "D: " & CInt(WMP2.playState) & " - Canal: " & CanalAtual & " - Est Player: " & EstadoPlayer & " - Pos: " & PosMusica & " - Ava: " & CliqueAvançar & " - Rit: " & RitmoAtual & " - Esp: " & IrModoEspecial & "/" & ModoEspecial & " - EfeitoAvançar: " & EfeitoAvançar & " - EfeitoMudarRitmo: " & EfeitoMudandoRitmo & " - PosRitmo: " & PosRitmoAtual & " - Timer7: " & Timer7.Enabled & "/" & Timer7.Interval & " - Tentativa: " & Tentativas & " - " & Now.ToString
               End If
               ' Shows both channel volumes so a crossfade between WMP and WMP2 can be watched.
               Label5.Text = WMP.settings.volume & " | " & WMP2.settings.volume
               FormDebug.Label2.Text = WMP.settings.volume & " | " & WMP2.settings.volume
            End If
         End If
      Catch ex As Exception
      End Try
#Region "FlAcSh v0.42c - EFEITO FADE FECHAR "

      ' Fade-out step for pause and stop: it lowers the current channel by one unit every third
      ' tick until it reaches zero. For example, a volume of 30 needs about 90 ticks.
      If EfeitoFade Then
         If EfeitoFadeT <= 0 Then
            If SEngine = enumSoundEngine.libZPlay Then
               Try
                  ' The one-unit decrement is applied only when the list folder under APPPath
                  ' holds at least one .lre file.
                  Dim DiretorioA As New System.IO.DirectoryInfo(APPPath + "list")
                  Dim ArquivosA As FileInfo() = DiretorioA.GetFiles("*.lre")
                  If ArquivosA.Length > 0 Then
                     If CanalAtual = 0 Then
                        Dim V1, V2 As Integer
                        ZPlayer.GetPlayerVolume(V1, V2)
                        ' Both sides are set from the left value V1, so the right channel follows
                        ' the left one during the fade.
                        If V1 > 0 Then ZPlayer.SetPlayerVolume(V1 - 1, V1 - 1)
                     Else
                        Dim V1, V2 As Integer
                        ZPlayer2.GetPlayerVolume(V1, V2)
                        If V1 > 0 Then ZPlayer2.SetPlayerVolume(V1 - 1, V1 - 1)
                     End If
                  Else
                     If CanalAtual = 0 Then
                        Dim V1, V2 As Integer
                        ZPlayer.GetPlayerVolume(V1, V2)
                        If V1 > 0 Then ZPlayer.SetPlayerVolume(V1 - 0, V1 - 0)
                     Else
                        Dim V1, V2 As Integer
                        ZPlayer2.GetPlayerVolume(V1, V2)
                        If V1 > 0 Then ZPlayer2.SetPlayerVolume(V1 - 0, V1 - 0)
                     End If
                  End If

                  ' The zero check runs after the decrement in the same tick, so the step that
                  ' reaches 0 also pauses or stops.
                  If CanalAtual = 0 Then
                     Dim V1, V2 As Integer
                     ZPlayer.GetPlayerVolume(V1, V2)
                     If V1 <= 0 Then
                        EfeitoFade = False
                        If EfeitoFadePause Then
                           EfeitoFadePause = False
                           ' Pausing keeps the stream position; state 3 makes both Selects leave
                           ' it alone, and the button shows the Play image.
                           ZPlayer.PausePlayback()
                           EstadoPlayer = 3
                           BotaoPause.BackgroundImage = My.Resources.Botao_Play_Normal
                        Else
                           ' State 4 is set before MusicaTocar so that it sees a stopping player.
                           EstadoPlayer = 4
                           ZPlayer.StopPlayback()
                           MusicaTocar()
                        End If
                     End If
                  Else
                     Dim V1, V2 As Integer
                     ZPlayer2.GetPlayerVolume(V1, V2)
                     If V1 <= 0 Then
                        EfeitoFade = False
                        If EfeitoFadePause Then
                           EfeitoFadePause = False
                           ZPlayer2.PausePlayback()
                           EstadoPlayer = 3
                           BotaoPause.BackgroundImage = My.Resources.Botao_Play_Normal
                        Else
                           EstadoPlayer = 4
                           ZPlayer2.StopPlayback()
                           MusicaTocar()
                        End If
                     End If
                  End If
               Catch ex As Exception
               End Try
            Else
               Try
                  ' Windows Media Player version of the same fade, stepping settings.volume, which
                  ' WMPLib keeps in the range 0 to 100.
                  Dim DiretorioA As New System.IO.DirectoryInfo(APPPath + "list")
                  Dim ArquivosA As FileInfo() = DiretorioA.GetFiles("*.lre")
                  If ArquivosA.Length > 0 Then
                     If CanalAtual = 0 Then
                        If WMP.settings.volume > 0 Then WMP.settings.volume -= 1
                     Else
                        If WMP2.settings.volume > 0 Then WMP2.settings.volume -= 1
                     End If
                  Else
                     If CanalAtual = 0 Then
                        If WMP.settings.volume > 0 Then WMP.settings.volume -= 0
                     Else
                        If WMP2.settings.volume > 0 Then WMP2.settings.volume -= 0
                     End If
                  End If

                  If CanalAtual = 0 Then
                     If WMP.settings.volume <= 0 Then
                        EfeitoFade = False
                        If EfeitoFadePause Then
                           EfeitoFadePause = False
                           WMP.controls.pause()
                           EstadoPlayer = 3
                           BotaoPause.BackgroundImage = My.Resources.Botao_Play_Normal
                        Else
                           EstadoPlayer = 4
                           WMP.controls.stop()
                           MusicaTocar()
                        End If
                     End If
                  Else
                     If WMP2.settings.volume <= 0 Then
                        EfeitoFade = False
                        If EfeitoFadePause Then
                           EfeitoFadePause = False
                           WMP2.controls.pause()
                           EstadoPlayer = 3
                           BotaoPause.BackgroundImage = My.Resources.Botao_Play_Normal
                        Else
                           EstadoPlayer = 4
                           WMP2.controls.stop()
                           MusicaTocar()
                        End If
                     End If
                  End If
               Catch ex As Exception
               End Try
            End If
            ' Restarts the countdown, giving two idle ticks before the next volume step.
            EfeitoFadeT = 2
         Else
            EfeitoFadeT -= 1
         End If
      Else
         ' A pending advance request calls MusicaTocar on every tick while it stays set.
         If EfeitoAvançar Then MusicaTocar()
         If EfeitoCross Then
         Else

            Select Case EstadoPlayer
               ' A stopped or idle player is started again on every tick through MusicaTocar.
               Case 0 '- Parado total.
                  MusicaTocar()
               Case 1 '-
                  MusicaTocar()
               Case 2 '- Tocando
                  If SEngine = enumSoundEngine.libZPlay Then
                     Try
                        If CanalAtual = 0 Then
                           Dim s1 As New libZPlay.TStreamTime
                           Dim Info As New libZPlay.TStreamInfo
                           Dim Status As New libZPlay.TStreamStatus
                           ZPlayer.GetPosition(s1)
                           ' The near-end trigger needs more than 4 s played, so a short or
                           ' just-loaded track is not skipped at once.
                           If s1.sec > 4 And Not IrModoEspecial And EfeitoCrossVinheta = 0 Then
                              ZPlayer.GetStreamInfo(Info)
                              ZPlayer.GetStatus(Status)
                              ' TempoCross is in milliseconds and is cut to whole seconds by
                              ' integer division. Example: TempoCross 5000 gives 5 s, so a 200 s
                              ' track triggers at position 195. A stream that has stopped also
                              ' triggers.
                              If Info.Length.sec - s1.sec <= TempoCross \ 1000 Or Not Status.fPlay Then
                                 TempoCrossIni = s1.sec
                                 TempoCrossFim = Info.Length.sec
                                 CliqueAvançar = 0
                                 ' State 4 before MusicaTocar marks the outgoing track as
                                 ' stopping, and TempoCrossIni/Fim give how much of it was left.
                                 EstadoPlayer = 4
                                 MusicaTocar()
                              End If
                           Else
                              ' While the crossfade trigger is bypassed, only a stream that
                              ' stopped by itself advances.
                              ZPlayer.GetStreamInfo(Info)
                              ZPlayer.GetStatus(Status)
                              If Not Status.fPlay Then
                                 TempoCrossIni = s1.sec
                                 TempoCrossFim = Info.Length.sec
                                 CliqueAvançar = 0
                                 EstadoPlayer = 4
                                 MusicaTocar()
                              End If
                           End If
                        Else
                           ' Same end-of-track handling for the second libZPlay channel.
                           Dim s1 As New libZPlay.TStreamTime
                           Dim Info As New libZPlay.TStreamInfo
                           Dim Status As New libZPlay.TStreamStatus
                           ZPlayer2.GetPosition(s1)
                           If s1.sec > 4 And Not IrModoEspecial And EfeitoCrossVinheta = 0 Then
                              ZPlayer2.GetStreamInfo(Info)
                              ZPlayer2.GetStatus(Status)
                              If Info.Length.sec - s1.sec <= TempoCross \ 1000 Or Not Status.fPlay Then
                                 TempoCrossIni = s1.sec
                                 TempoCrossFim = Info.Length.sec
                                 CliqueAvançar = 0
                                 EstadoPlayer = 4
                                 MusicaTocar()
                              End If
                           Else
                              ZPlayer2.GetStreamInfo(Info)
                              ZPlayer2.GetStatus(Status)
                              If Not Status.fPlay Then
                                 TempoCrossIni = s1.sec
                                 TempoCrossFim = Info.Length.sec
                                 CliqueAvançar = 0
                                 EstadoPlayer = 4
                                 MusicaTocar()
                              End If
                           End If
                        End If
                     Catch ex As Exception
                     End Try
                  Else
                     Try
                        If CanalAtual = 0 Then
                           ' Windows Media Player version: currentPosition and
                           ' currentMedia.duration are in seconds as Doubles, so the remaining
                           ' time keeps its fraction when compared against TempoCross \ 1000.
                           If WMP.controls.currentPosition > 4 And Not IrModoEspecial And EfeitoCrossVinheta = 0 Then
                              If WMP.currentMedia.duration - WMP.controls.currentPosition <= TempoCross \ 1000 Or WMP.playState = 1 Then
                                 TempoCrossIni = WMP.controls.currentPosition
                                 TempoCrossFim = WMP.currentMedia.duration
                                 CliqueAvançar = 0
                                 EstadoPlayer = 4
                                 MusicaTocar()
                              End If
                           Else
                              ' playState 1 (Stopped) is the only advance condition here, because
                              ' the near-end trigger is bypassed.
                              If WMP.playState = 1 Then
                                 TempoCrossIni = WMP.controls.currentPosition
                                 TempoCrossFim = WMP.currentMedia.duration
                                 CliqueAvançar = 0
                                 EstadoPlayer = 4
                                 MusicaTocar()
                              End If
                           End If
                        Else
                           If WMP2.controls.currentPosition > 4 And Not IrModoEspecial And EfeitoCrossVinheta = 0 Then
                              If WMP2.currentMedia.duration - WMP2.controls.currentPosition <= TempoCross \ 1000 Or WMP2.playState = 1 Then
                                 TempoCrossIni = WMP2.controls.currentPosition
                                 TempoCrossFim = WMP2.currentMedia.duration
                                 CliqueAvançar = 0
                                 EstadoPlayer = 4
                                 MusicaTocar()
                              End If
                           Else
                              If WMP2.playState = 1 Then
                                 TempoCrossIni = WMP2.controls.currentPosition
                                 TempoCrossFim = WMP2.currentMedia.duration
                                 CliqueAvançar = 0
                                 EstadoPlayer = 4
                                 MusicaTocar()
                              End If
                           End If
                        End If
                     Catch ex As Exception
                     End Try
                  End If
               Case 3 '- Pausado
               Case 4 '- Parando
                  ' A player left in the stopping state is advanced here once no fade or crossfade
                  ' is running.
                  MusicaTocar()
               Case 5
                  MusicaTocar()

            End Select

         End If
      End If
#End Region
      ' Runs on every tick, whatever the branches above did.
      GirarLabels02()
   End Sub

   ''' <summary>
   ''' Maps elapsed crossfade time in seconds to a volume. tTipo 0 rises from 0 to the slider value,
   ''' and any other tTipo falls from the slider value to 0.
   ''' </summary>
   Public Function GetVolumeCross(ByVal tTipo As Integer, ByVal tTempo As Double) As Integer
      ' Converted to milliseconds to match TempoCross.
      tTempo = tTempo * 1000
      Dim T As Double = TempoCross - tTempo
      Dim V As Integer = BVolume.Value
      Dim R As Integer
      ' Elapsed time at or past TempoCross clamps R to 0, which ends the fade.
      If T <= 0 Then
         T = 0
         R = 0
      ElseIf T >= TempoCross Then
         T = TempoCross
         R = V
      Else
         ' Example: TempoCross 3000, tTempo 1 s and slider 80 give T 2000 and R = 80*2000/3000,
         ' about 53.3, stored as 53.
         R = V * T / TempoCross
      End If
      ' With the numbers above, tTipo 0 returns 80-53 = 27 (fading in), and any other tTipo
      ' returns 53 (fading out).
      If tTipo = 0 Then
         Return V - R
      Else

         Return R
      End If
   End Function

#End Region

End Class
