Imports System.IO
Imports System.IO.Ports
Imports System.Management

Partial Public Class NordevoPlayer
    Inherits Form


    ''' <summary>
    ''' Decides what plays next and starts it, one step per call, in this priority: hours gate,
    ''' emergency message, queued special announcements, fixed jingle, rotating or sequenced jingle,
    ''' quality-mode list, then the next queued song file. Every path returns 0, so the outcome is
    ''' read from shared fields such as EstadoPlayer (2 once playback starts, 5 when starting
    ''' failed), CanalAtual and TocouMusica. Several paths only raise a fade flag and return,
    ''' leaving the actual playback to a later call.
    ''' </summary>
    Public Function MusicaTocar() As Object
        Dim MArq() As IO.FileInfo

        ' i serves as the loop index for the queue shifts and later as a step marker (1 open, 2
        ' start, 3 volume and channel, 4 display, 5 next-song list) written into log entries, so a
        ' failure record shows how far the start got.
        Dim i As Integer

        ' TestarTempo records that today's per-day window was applied, so the general window below
        ' is skipped; a day-specific schedule always takes precedence over the general one.
        Dim TestarTempo As Boolean = False
        ' DayOfWeek converts to 0 for Sunday through 6 for Saturday, which is the index into
        ' ControlarHoraD, DHoraIniD and DHoraFimD.
        Dim DiaAtual As Integer = DateAndTime.Now.DayOfWeek

        ' Each call passes through the opening-hours gate first, so outside the window the call
        ' returns without touching anything, including the emergency message and special
        ' announcements. Only the time of day is compared, and the tests are strict, so a call
        ' exactly at the start or end time still goes on. Example: with a window of 08:00 to
        ' 22:00, a call at 22:00:01 returns 0.
        If ControlarHoraD(DiaAtual) = True Then
            TestarTempo = True
            If Now.TimeOfDay < DHoraIniD(DiaAtual).TimeOfDay Then
                Return 0
            End If
            If Now.TimeOfDay > DHoraFimD(DiaAtual).TimeOfDay Then
                Return 0
            End If
        End If

        ' The general window applies only when no per-day window was tested for today.
        If ControlarHora = True Then
            If TestarTempo = False Then
                If Now.TimeOfDay < DHoraIni.TimeOfDay Then
                    Return 0
                End If
                If Now.TimeOfDay > DHoraFim.TimeOfDay Then
                    Return 0
                End If
            End If
        End If

        ' CodMusicaCarregar ends up in MusicaTocando, MusicaCarregar names the temp file and feeds
        ' PosMusica, and RitmoCarregar goes to MusicaTocandoRitmo.
        Dim CodMusicaCarregar As String
        Dim MusicaCarregar As String
        Dim RitmoCarregar As Integer

        ' While a special or the emergency message is playing nothing else starts; as long as
        ' TocandoEspecial stays True every call returns here.
        If TocandoEspecial = True Then Return 0
        ' The emergency message outranks everything below: it plays a fixed wav from the especial
        ' folder on the third player WMP3, separate from the two music channels, and raises
        ' EfeitoFade. If setting the URL or playing throws, the exception is swallowed and, since
        ' the ElseIf branch is then skipped, execution continues into the normal song logic below.
        If TocandoEmergencia = 1 Then
            Try
                WMP3.URL = APPPath & "especial\emergencia.wav"
                WMP3.controls.play()
                EfeitoFade = True
                TocandoEspecial = True
                TocandoEmergenciaAtivo = 1
                Return 0
            Catch ex As Exception

            End Try
        ElseIf NumEspecial > 0 Then
            ' Two-call handshake: when EfeitoCrossVinheta is 0 the first call only raises
            ' EfeitoFade, sets the flag to 1 and returns; the next call finds 1 and actually
            ' plays. The same flag guards jingles, and each song start resets it to 0, so one
            ' fade-out precedes a run of specials or jingles.
            If EfeitoCrossVinheta = 0 Then
                EfeitoCrossVinheta = 1
                EfeitoFade = True
                Return 0
            End If

            ' Specials are held as blocks: block i has NumMusicaEspecial(i) items in
            ' MusicaEspecialEnd(i, 1..n). Only block 1 is consumed; each call plays its first item
            ' and then shifts the rest down.
            If NumMusicaEspecial(1) > 0 Then
                '----------TOCAR ESPECIAL-----------
                Try
                    ' An item whose text starts with "<SAPI>" is spoken by text to speech instead
                    ' of played as a file; Mid from position 7 drops the 6-character tag, so
                    ' "<SAPI>Welcome" speaks "Welcome".
                    If Mid(MusicaEspecialEnd(1, 1), 1, 6) = "<SAPI>" Then
                        ' Speech gets a boost of 35 over the slider value, capped at 100, while 0
                        ' stays muted: slider 50 gives 85, slider 80 gives 115 which is capped to
                        ' 100. The same boosted value is pushed to all three WMP players.
                        Dim vol As Integer = BVolume.Value
                        If vol > 0 Then vol = vol + 35
                        If vol > 100 Then vol = 100
                        Dim obj As Object = CreateObject("SAPI.spvoice")
                        obj.volume = GetVolume(vol)
                        WMP3.settings.volume = GetVolume(vol)
                        WMP2.settings.volume = GetVolume(vol)
                        WMP.settings.volume = GetVolume(vol)
                        obj.Speak(Mid(MusicaEspecialEnd(1, 1), 7, Len(MusicaEspecialEnd(1, 1)) - 6))
                    Else
                        WMP3.settings.volume = GetVolume(BVolume.Value)
                        WMP3.URL = MusicaEspecialEnd(1, 1)
                        WMP3.controls.play()
                        EfeitoFade = True
                        TocandoEspecial = True

                        WMP3.settings.volume = GetVolume(BVolume.Value)

                    End If
                    AtualizarDisplay()
                    SalvarLog(0, "nada")
                Catch ex As Exception

                    ' Errors are shown in a message box, but the item is still removed below, so
                    ' an announcement that fails to play is dropped, not retried.
                    MsgBox(ex.Message)
                End Try

                ' Shift for block 1: with 3 items, item 1 plays, the count drops to 2, and items 2
                ' and 3 move into slots 1 and 2.
                NumMusicaEspecial(1) = NumMusicaEspecial(1) - 1

                If NumMusicaEspecial(1) > 0 Then
                    For i = 1 To NumMusicaEspecial(1)
                        MusicaEspecialEnd(1, i) = MusicaEspecialEnd(1, i + 1)
                    Next
                End If
            Else
                ' When block 1 has no items left, this call removes the block itself instead of
                ' playing anything, moving every later block down by one together with its item
                ' count and its item slots 0 to 12. The next call then starts on the new block 1.
                NumEspecial = NumEspecial - 1

                If NumEspecial > 0 Then
                    For i = 1 To NumEspecial
                        MusicaEspecial(i) = MusicaEspecial(i + 1)
                        NumMusicaEspecial(i) = NumMusicaEspecial(i + 1)
                        For y = 0 To 12
                            MusicaEspecialEnd(i, y) = MusicaEspecialEnd(i + 1, y)
                        Next
                    Next
                End If
            End If
            '--------------------------

            Return 0
        End If
        ' EstadoPlayer 9 stops every automatic pick from here on, while specials and the emergency
        ' message above are still handled.
        If EstadoPlayer = 9 Then Return 0

        ' Each pending song is a *.lre file in the list folder whose name carries its data;
        ' MArq(0), the first by name, is always the one taken.
        Dim Dir As New IO.DirectoryInfo(APPPath & "list")
        MArq = Dir.GetFiles("*.lre")
        Array.Sort(MArq, AddressOf OrdemDoNome)


        Dim Esperar As Integer

        Dim MusicaData As Date
        If ModoDebug = True Then
            FormDebug.Label4.Text = "Musica Tocar: " & Now.ToString & " - IrModoEspecial: " & IrModoEspecial & " - ModoEspecial: " & ModoEspecial & " - Path: " & APPPath & "list - NumArquivos: " & MArq.Length & " -Esperar: " & Esperar
            FormDebug.Label5.Text = "IniPath: " & IniPath
        End If

        ' The special modes suspend the song queue entirely; this check runs after the debug
        ' display has shown the current queue state.
        If IrModoEspecial = True Or ModoEspecial = 1 Then Return 0

        ' In radio mode at least seven queued files must exist before anything plays, since the
        ' test is strictly greater than 6; otherwise one file is enough. With too few files the
        ' method reaches the final Return 0.
        If ModoRadio = 1 Then
            Esperar = 6
        Else
            Esperar = 0
        End If

        If MArq.Length > Esperar Then
            TocandoVinheta = False

            ' ChecarVinhetaFixa is called only when more than one fixed jingle is configured; a
            ' PosVinhetaFixa above 1 then selects VinhetaFixaEnd at that position in place of a
            ' song.
            If NumVinhetaFixa > 1 Then ChecarVinhetaFixa()

            If PosVinhetaFixa > 1 Then
                NomeVinheta = GetNomeArquivo(VinhetaFixaEnd(PosVinhetaFixa))


                ' Jingles carry no song values, so both Carregar texts are set to 0, and the
                ' rhythm value 5 is used for every jingle. EndVinhetaTocando is the file the play
                ' section below opens.
                CodMusicaCarregar = 0
                MusicaCarregar = 0
                RitmoCarregar = 5
                EndVinhetaTocando = VinhetaFixaEnd(PosVinhetaFixa)

            Else
                ' PosVinheta counts songs down to the next jingle: it is reset to NVinheta after a
                ' jingle and decremented after each song, so with NVinheta 3, three songs play
                ' between jingles.
                If FazerVinheta = True And PosVinheta = 0 Then
                    '=======================VINHNETA=================================



                    If EfeitoCrossVinheta = 0 Then
                        ' The same fade handshake as for specials: the first call only fades the
                        ' current song and returns.
                        EfeitoCrossVinheta = 1
                        EfeitoFade = True
                        Return 0
                    End If

                    ' When new jingles are detected the list is reloaded before one is chosen, so
                    ' the indexes below refer to the fresh list.
                    If ChecarNovasVinhetas() = True Then CarregarVinhetasNovo()

                    ' Sequence mode reads jingle VinhetaAtuN of sequence SequenciaAtu, and
                    ' rotation mode takes EndVinhetaArq(VinhetaAtu). Setting EfeitoCrossVinheta to
                    ' 2 keeps a following jingle in the same run from triggering another fade
                    ' call.
                    If ModoVinheta = 1 Then
                        NomeVinheta = VHSeqNome(SequenciaAtu, VinhetaAtuN)
                        CodMusicaCarregar = 0
                        MusicaCarregar = 0

                        RitmoCarregar = 5
                        EndVinhetaTocando = VHSeqArquivo(SequenciaAtu, VinhetaAtuN)

                        EfeitoCrossVinheta = 2
                    Else
                        NomeVinheta = GetNomeArquivo(EndVinhetaArq(VinhetaAtu))

                        CodMusicaCarregar = 0
                        MusicaCarregar = 0
                        RitmoCarregar = 5
                        EndVinhetaTocando = EndVinhetaArq(VinhetaAtu)

                        EfeitoCrossVinheta = 2
                    End If


                    '=============================================================
                Else

                    ' Quality mode steps through the ModoQualidade list instead of the queued file
                    ' names. The list folder must still hold enough files to reach this point, and
                    ' no queue file is deleted on this path.
                    If CModoQualidade > 0 And CModoQualidadeAtivo > 0 Then
                        ' The highlight moves: the previous row turns black, and the next row
                        ' turns sky blue and is scrolled into view. Column 3 holds a play count
                        ' that is incremented and then saved through AtualizarRegModoQualidade.
                        ModoQualidade.ListMusicas.Items(CModoQualidadePos).BackColor = Color.Black
                        ModoQualidade.ListMusicas.Items(CModoQualidadeProx).BackColor = Color.SkyBlue
                        ModoQualidade.ListMusicas.Items(CModoQualidadeProx).EnsureVisible()
                        ModoQualidade.ListMusicas.Items(CModoQualidadeProx).SubItems(3).Text = Val(ModoQualidade.ListMusicas.Items(CModoQualidadeProx).SubItems(3).Text) + 1
                        ModoQualidade.AtualizarRegModoQualidade(CModoQualidadeProx)
                        ' The row Tag supplies CodMusicaCarregar. MusicaCarregar becomes "0_" plus
                        ' the row index, which names the temp file, and the rhythm value 999 marks
                        ' this mode.
                        CodMusicaCarregar = Val(ModoQualidade.ListMusicas.Items(CModoQualidadeProx).Tag)
                        MusicaCarregar = "0_" & CModoQualidadeProx
                        RitmoCarregar = 999

                        ' The encrypted file name is the Tag padded to seven digits, so a Tag of
                        ' 42 reads mre\0000042.mre. The cursor advances, wrapping to 0 past the
                        ' last row, whether or not decryption succeeds; on failure nothing plays
                        ' and the next call tries the following row.
                        If DesCriptografarMusicaModoQualidade(APPPath & "mre\" & Format(Val(ModoQualidade.ListMusicas.Items(CModoQualidadeProx).Tag), "0000000") & ".mre", MusicaCarregar) = False Then
                            CModoQualidadePos = CModoQualidadeProx
                            CModoQualidadeProx = CModoQualidadeProx + 1
                            If CModoQualidadeProx >= ModoQualidade.ListMusicas.Items.Count Then CModoQualidadeProx = 0
                            Return 0
                        Else
                            CModoQualidadePos = CModoQualidadeProx
                            CModoQualidadeProx = CModoQualidadeProx + 1
                            If CModoQualidadeProx >= ModoQualidade.ListMusicas.Items.Count Then CModoQualidadeProx = 0
                        End If
                    Else
                        ' With jingles disabled the list is still reloaded and the countdown is
                        ' kept full on every song.
                        If FazerVinheta = False Then
                            CarregarVinhetasNovo()
                            PosVinheta = NVinheta
                        End If
                        ' The queue file name is read by fixed positions: characters 1 to 6 go to
                        ' MusicaCarregar, 8 to 14 to CodMusicaCarregar and 16 to 18 to
                        ' RitmoCarregar. For a name starting "000012_0001234_005" these are
                        ' "000012", "0001234" and 5.
                        CodMusicaCarregar = Mid(MArq(0).Name, 8, 7)
                        MusicaCarregar = Mid(MArq(0).Name, 1, 6)
                        RitmoCarregar = Val(Mid(MArq(0).Name, 16, 3))

                        ' MusicaData defaults to a date below the seek threshold used at song
                        ' start, so files without a timestamp play from the beginning. When the
                        ' character at position 19 is an underscore, the text from
                        ' character 20, of length Len minus 19 minus 4, is
                        ' parsed as a date with commas turned into slashes and semicolons into
                        ' colons; text that will not parse leaves the default.
                        MusicaData = CDate("01/01/2018")
                        Try
                            If Mid(MArq(0).Name, 19, 1) = "_" Then MusicaData = CDate(Mid(MArq(0).Name, 20, Len(MArq(0).Name) - 19 - 4).Replace(",", "/").Replace(";", ":"))
                        Catch ex As Exception

                        End Try

                        If CModoQualidade > 0 Then MarcarModoQualidade(CodMusicaCarregar, "tocar")

                        Try
                            ' Deleting the file consumes the queue entry, so each entry plays
                            ' once. If the delete fails the call returns without playing, and the
                            ' same file is taken again on the next call.
                            File.Delete(MArq(0).FullName)
                        Catch ex As Exception
                            If ModoDebug = True Then
                                FormDebug.List2.Items.Add("Musica tocar - deletar arquivo: " & ex.Message)
                            End If
                            Return 0
                        End Try

                    End If
                End If

            End If

            ' The advance button shows its Down image while a skip, rhythm change or crossfade is
            ' active; since EfeitoAvançar was just cleared, only the other two flags can keep it
            ' Down.
            If EfeitoAvançar = True Then
                EfeitoAvançar = False
                If EfeitoAvançar = True Or EfeitoMudandoRitmo = True Or EfeitoCross = True Then
                    BotaoAvancar.BackgroundImage = My.Resources.Resources.Botao_Avancar_Down
                Else
                    BotaoAvancar.BackgroundImage = My.Resources.Resources.Botao_Avancar_Normal
                End If
            End If

            ' Per-track flags are cleared before any start attempt, so they are reset even when
            ' the file then turns out to be missing.
            JaAprovada = False
            JaQuarentena = False
            EfeitoFade = False
            EfeitoAvançar = False
            MudouRitmo = False

            MusicaTocando = CodMusicaCarregar
            MusicaTocandoRitmo = RitmoCarregar
            ' A failed conversion of MusicaCarregar into PosMusica is caught, and 0 is stored
            ' instead.
            Try
                PosMusica = MusicaCarregar
            Catch ex As Exception
                PosMusica = 0
            End Try

            ' TocouMusica is set before the file checks, so it is True even when the jingle or
            ' song file is missing and nothing starts.
            TocouMusica = True

            ' And binds tighter than Or, so this reads as (jingles enabled and countdown at 0) or
            ' a fixed jingle pending.
            If FazerVinheta = True And PosVinheta = 0 Or PosVinhetaFixa > 0 Then
                '========================TOCAR AGORA VINHETA============================
                TocandoVinheta = True
                ' A missing jingle is logged and skipped by advancing the counters exactly as if
                ' it had played, so the next call moves on instead of retrying it; a pending fixed
                ' jingle is cleared.
                If File.Exists(EndVinhetaTocando) = False Then
                    SalvarLog(6, "nada")
                    If PosVinhetaFixa > 1 Then
                        PosVinhetaFixa = 0
                    Else

                        If ModoVinheta = 1 Then
                            VinhetaAtuN = VinhetaAtuN + 1
                            If VinhetaAtuN >= VHSeqNumVH(SequenciaAtu) Then
                                VinhetaAtuN = 0
                                SequenciaAtu = SequenciaAtu + 1
                                PosVinheta = NVinheta
                            End If
                            If SequenciaAtu >= VHSeqNum Then
                                SequenciaAtu = 0
                                CarregarVinhetasNovo()
                            End If
                        Else
                            PosVinheta = NVinheta
                            VinhetaAtu = VinhetaAtu + 1
                            If VinhetaAtu >= NumVinhetas Then
                                VinhetaAtu = 0
                            End If
                        End If

                    End If
                Else
                    SalvarLog(0, "nada")

                    Tentativas = 0
                    BotaoAvancar.BackgroundImage = My.Resources.Resources.Botao_Avancar_Down
                    ' SEngine 0 plays through libZPlay (ZPlayer, ZPlayer2) and any other value
                    ' through Windows Media Player (WMP, WMP2); each pair forms the two crossfade
                    ' channels, and CanalAtual names the one last started.
                    If SEngine = 0 Then
                        ' With EstadoPlayer 0 or 1 the jingle starts on the first channel at
                        ' VolumeAtual; otherwise it opens on the channel not named by CanalAtual,
                        ' also at VolumeAtual, and CanalAtual flips to that channel.
                        If EstadoPlayer = 0 Or EstadoPlayer = 1 Then
                            Try
                                i = 1
                                ZPlayer.OpenFile(EndVinhetaTocando, libZPlay.TStreamFormat.sfAutodetect)
                                i = 2
                                ZPlayer.StartPlayback()

                                i = 3

                                CanalAtual = 0
                                ZPlayer.SetPlayerVolume(GetVolume(VolumeAtual), GetVolume(VolumeAtual))

                                CanalAtual = 0

                                EstadoPlayer = 2
                                AtualizarDisplay()

                                MusicaAtualInicio = Now
                                MusicaAtualDuracao = MusicaDuracao

                                BotaoPause.BackgroundImage = My.Resources.Resources.Botao_Pause_Normal

                                GerarProximasMusicas(0)


                            Catch ex As Exception
                                ' Any exception while starting sets EstadoPlayer to 5 and logs
                                ' type 7, including the step marker i in the channel-switch paths.
                                SalvarLog(7, ex.Message & " - " & ex.StackTrace)
                                EstadoPlayer = 5
                            End Try
                        Else
                            i = 0
                            Try
                                ' Jingles on the other channel start at full volume, and
                                ' EfeitoCross is not raised here, unlike for songs.
                                If CanalAtual = 0 Then
                                    i = 1
                                    ZPlayer2.OpenFile(EndVinhetaTocando, libZPlay.TStreamFormat.sfAutodetect)
                                    ZPlayer2.SetPlayerVolume(GetVolume(VolumeAtual), GetVolume(VolumeAtual))
                                    i = 2
                                    ZPlayer2.StartPlayback()
                                    i = 3
                                    CanalAtual = 1
                                Else
                                    i = 1
                                    ZPlayer.OpenFile(EndVinhetaTocando, libZPlay.TStreamFormat.sfAutodetect)
                                    ZPlayer.SetPlayerVolume(GetVolume(VolumeAtual), GetVolume(VolumeAtual))
                                    i = 2
                                    ZPlayer.StartPlayback()
                                    i = 3
                                    CanalAtual = 0
                                End If

                                EstadoPlayer = 2
                                i = 4
                                AtualizarDisplay()

                                MusicaAtualInicio = Now
                                MusicaAtualDuracao = MusicaDuracao
                                i = 5
                                GerarProximasMusicas(1)
                                BotaoPause.BackgroundImage = My.Resources.Resources.Botao_Pause_Normal

                            Catch ex As Exception
                                SalvarLog(7, i & " -> " & ex.Message & " - " & ex.StackTrace)
                                EstadoPlayer = 5
                            End Try

                        End If
                    Else
                        ' The Windows Media Player version has the same two cases: the first
                        ' channel when EstadoPlayer is 0 or 1, otherwise the other one.
                        If EstadoPlayer = 0 Or EstadoPlayer = 1 Then
                            Try
                                i = 1

                                WMP.URL = EndVinhetaTocando
                                i = 2
                                WMP.controls.play()
                                i = 3
                                CanalAtual = 0

                                WMP.settings.volume = GetVolume(VolumeAtual)
                                CanalAtual = 0

                                EstadoPlayer = 2
                                AtualizarDisplay()
                                MusicaAtualInicio = Now
                                MusicaAtualDuracao = MusicaDuracao

                                BotaoPause.BackgroundImage = My.Resources.Resources.Botao_Pause_Normal
                                GerarProximasMusicas(0)


                            Catch ex As Exception
                                SalvarLog(7, ex.Message & " - " & ex.StackTrace)
                                EstadoPlayer = 5
                            End Try
                        Else
                            i = 0
                            Try
                                If CanalAtual = 0 Then
                                    i = 1
                                    WMP2.URL = EndVinhetaTocando
                                    WMP2.settings.volume = GetVolume(VolumeAtual)

                                    i = 2
                                    WMP2.controls.play()
                                    i = 3
                                    CanalAtual = 1
                                Else
                                    i = 1
                                    WMP.URL = EndVinhetaTocando
                                    WMP.settings.volume = GetVolume(VolumeAtual)
                                    i = 2
                                    WMP.controls.play()
                                    i = 3
                                    CanalAtual = 0
                                End If

                                EstadoPlayer = 2
                                i = 4
                                AtualizarDisplay()

                                MusicaAtualInicio = Now
                                MusicaAtualDuracao = MusicaDuracao
                                i = 5
                                GerarProximasMusicas(1)
                                BotaoPause.BackgroundImage = My.Resources.Resources.Botao_Pause_Normal

                            Catch ex As Exception
                                SalvarLog(7, i & " -> " & ex.Message & " - " & ex.StackTrace)
                                EstadoPlayer = 5

                            End Try

                        End If
                    End If

                    ' Counters advance after a played jingle. In sequence mode PosVinheta stays 0
                    ' until the last jingle of a sequence, so a two-jingle sequence plays both
                    ' back to back and is then followed by NVinheta songs; after the last sequence
                    ' it wraps to 0 and the list is reloaded. In rotation mode each jingle refills
                    ' the countdown, and VinhetaAtu cycles through NumVinhetas.
                    If PosVinhetaFixa > 1 Then
                        PosVinhetaFixa = 0
                    Else

                        If ModoVinheta = 1 Then
                            VinhetaAtuN = VinhetaAtuN + 1
                            If VinhetaAtuN >= VHSeqNumVH(SequenciaAtu) Then
                                VinhetaAtuN = 0
                                SequenciaAtu = SequenciaAtu + 1
                                PosVinheta = NVinheta
                            End If
                            If SequenciaAtu >= VHSeqNum Then
                                SequenciaAtu = 0
                                CarregarVinhetasNovo()
                            End If
                        Else
                            PosVinheta = NVinheta
                            VinhetaAtu = VinhetaAtu + 1
                            If VinhetaAtu >= NumVinhetas Then
                                VinhetaAtu = 0
                            End If
                        End If
                    End If

                End If
                '============================================================================================================================
            Else '---------------TOCAR AGORA MUSICA-------------------------------------------------
                ' Starting a song rearms the fade handshake, so the next jingle or special first
                ' fades this song out.
                EfeitoCrossVinheta = 0
                ' The song must already exist decrypted as temp\<MusicaCarregar>.mrt; if it does
                ' not, the event is logged, nothing starts, and the jingle countdown is not
                ' decremented.
                If File.Exists(APPPath & "temp\" & MusicaCarregar & ".mrt") = False Then
                    SalvarLog(6, "nada")


                Else

                    SalvarLog(0, "nada")

                    GerarJukeBox()
                    Tentativas = 0
                    BotaoAvancar.BackgroundImage = My.Resources.Resources.Botao_Avancar_Down

                    ' Songs use the same engine and channel choice as jingles, but libZPlay is
                    ' told the stream is MP3 instead of autodetecting it.
                    If SEngine = 0 Then
                        If EstadoPlayer = 0 Or EstadoPlayer = 1 Then
                            Try
                                i = 1
                                ZPlayer.OpenFile(APPPath & "temp\" & MusicaCarregar & ".mrt", libZPlay.TStreamFormat.sfMp3)
                                i = 2
                                ZPlayer.StartPlayback()


                                ' A timestamped song joins in progress by seeking forward by the
                                ' seconds elapsed since MusicaData. Example: MusicaData 10:00:00
                                ' and now 10:01:30 give a DateDiff of 90, so playback jumps to
                                ' 1:30. Future dates and the default date skip the seek.
                                If MusicaData > CDate("01/02/2018") Then
                                    If MusicaData < Now Then
                                        Dim dteDuracao As Decimal


                                        dteDuracao = DateDiff("s", MusicaData, Now)
                                        Dim xPos As libZPlay.TStreamTime
                                        xPos.sec = Convert.ToUInt32(dteDuracao)
                                        ZPlayer.Seek(libZPlay.TTimeFormat.tfSecond, xPos, libZPlay.TSeekMethod.smFromBeginning)
                                    End If
                                End If

                                i = 3
                                CanalAtual = 0
                                ZPlayer.SetPlayerVolume(GetVolume(VolumeAtual), GetVolume(VolumeAtual))
                                CanalAtual = 0

                                EstadoPlayer = 2
                                AtualizarDisplay()
                                MusicaAtualInicio = Now
                                MusicaAtualDuracao = MusicaDuracao


                                BotaoPause.BackgroundImage = My.Resources.Resources.Botao_Pause_Normal
                                GerarProximasMusicas(0)


                            Catch ex As Exception
                                SalvarLog(7, ex.Message & " - " & ex.StackTrace)
                                EstadoPlayer = 5
                            End Try
                        Else
                            i = 0
                            Try
                                ' On the other channel the new song starts silent; EfeitoCross,
                                ' together with TempoCrossAtual loaded from TempoCross, hands the
                                ' volume ramp to the crossfade handling.
                                If CanalAtual = 0 Then
                                    i = 1
                                    ZPlayer2.OpenFile(APPPath & "temp\" & MusicaCarregar & ".mrt", libZPlay.TStreamFormat.sfMp3)
                                    ZPlayer2.SetPlayerVolume(0, 0)
                                    i = 2
                                    ZPlayer2.StartPlayback()

                                    If MusicaData > CDate("01/02/2018") Then
                                        If MusicaData < Now Then
                                            Dim dteDuracao As Decimal


                                            dteDuracao = DateDiff("s", MusicaData, Now)
                                            Dim xPos As libZPlay.TStreamTime
                                            xPos.sec = Convert.ToUInt32(dteDuracao)
                                            ZPlayer2.Seek(libZPlay.TTimeFormat.tfSecond, xPos, libZPlay.TSeekMethod.smFromBeginning)
                                        End If
                                    End If

                                    i = 3
                                    CanalAtual = 1
                                    TempoCrossAtual = TempoCross
                                    EfeitoCross = True
                                Else
                                    i = 1
                                    ZPlayer.OpenFile(APPPath & "temp\" & MusicaCarregar & ".mrt", libZPlay.TStreamFormat.sfMp3)
                                    ZPlayer.SetPlayerVolume(0, 0)
                                    i = 2
                                    ZPlayer.StartPlayback()

                                    If MusicaData > CDate("01/02/2018") Then
                                        If MusicaData < Now Then
                                            Dim dteDuracao As Decimal
                                            dteDuracao = DateDiff("s", MusicaData, Now)
                                            Dim xPos As libZPlay.TStreamTime
                                            xPos.sec = Convert.ToUInt32(dteDuracao)
                                            ZPlayer.Seek(libZPlay.TTimeFormat.tfSecond, xPos, libZPlay.TSeekMethod.smFromBeginning)
                                        End If
                                    End If

                                    i = 3
                                    CanalAtual = 0
                                    TempoCrossAtual = TempoCross
                                    EfeitoCross = True
                                End If

                                EstadoPlayer = 2
                                i = 4
                                AtualizarDisplay()

                                MusicaAtualInicio = Now
                                MusicaAtualDuracao = MusicaDuracao
                                i = 5
                                GerarProximasMusicas(1)
                                BotaoPause.BackgroundImage = My.Resources.Resources.Botao_Pause_Normal

                            Catch ex As Exception
                                SalvarLog(7, i & " -> " & ex.Message & " - " & ex.StackTrace)
                                EstadoPlayer = 5
                            End Try

                        End If
                    Else
                        ' Windows Media Player version of the same song start, with the same
                        ' first-channel and other-channel cases.
                        If EstadoPlayer = 0 Or EstadoPlayer = 1 Then
                            Try
                                i = 1
                                WMP.URL = APPPath & "temp\" & MusicaCarregar & ".mrt"
                                i = 2
                                WMP.controls.play()
                                i = 3
                                CanalAtual = 0
                                WMP.settings.volume = GetVolume(VolumeAtual)
                                CanalAtual = 0

                                EstadoPlayer = 2
                                AtualizarDisplay()
                                MusicaAtualInicio = Now
                                MusicaAtualDuracao = MusicaDuracao

                                BotaoPause.BackgroundImage = My.Resources.Resources.Botao_Pause_Normal
                                GerarProximasMusicas(0)

                            Catch ex As Exception
                                SalvarLog(7, ex.Message & " - " & ex.StackTrace)
                                EstadoPlayer = 5
                            End Try
                        Else
                            i = 0
                            Try
                                ' As with libZPlay, the other WMP channel starts at volume 0 and
                                ' the crossfade flags are raised.
                                If CanalAtual = 0 Then
                                    i = 1
                                    WMP2.URL = APPPath & "temp\" & MusicaCarregar & ".mrt"
                                    WMP2.settings.volume = 0
                                    i = 2
                                    WMP2.controls.play()
                                    i = 3
                                    CanalAtual = 1
                                    TempoCrossAtual = TempoCross
                                    EfeitoCross = True
                                Else
                                    i = 1
                                    WMP.URL = APPPath & "temp\" & MusicaCarregar & ".mrt"
                                    WMP.settings.volume = 0
                                    i = 2
                                    WMP.controls.play()
                                    i = 3
                                    CanalAtual = 0
                                    TempoCrossAtual = TempoCross
                                    EfeitoCross = True

                                End If

                                EstadoPlayer = 2
                                i = 4
                                AtualizarDisplay()

                                MusicaAtualInicio = Now
                                MusicaAtualDuracao = MusicaDuracao
                                i = 5
                                GerarProximasMusicas(1)
                                BotaoPause.BackgroundImage = My.Resources.Resources.Botao_Pause_Normal

                            Catch ex As Exception
                                SalvarLog(7, i & " -> " & ex.Message & " - " & ex.StackTrace)
                                EstadoPlayer = 5
                            End Try

                        End If
                    End If

                    ' Moves the jingle countdown one step toward 0. This runs after the start
                    ' attempt even when that attempt failed and set EstadoPlayer to 5.
                    If FazerVinheta = True Then
                        PosVinheta = PosVinheta - 1
                    End If


                End If

                '=====================================================================================================================================
            End If
            ' Reached after any pick from the queue, whether or not playback started.
            Return 0
        End If

        ' Reached when the list folder holds too few files for the current mode.
        Return 0
    End Function

End Class
