Imports Microsoft.VisualBasic.Logging
Imports System.Threading

Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a tag field into a pace score. Numbers pass through unchanged, a set of exact pace
    ''' strings map to fixed values, and anything else is split on semicolons, averaged over the
    ''' energy words and then nudged by the mood words.
    ''' </summary>
    Function GetCorresp(ByVal tCampo As Object) As Double
        Dim tMediaBPM As Double = 0.0
        Dim cAltoBaixo As Integer = 0
        Dim cInicio As Integer
        Dim cFim As Integer
        Dim i As Integer
        Dim tPalavra2 As String
        ' A numeric field is used directly as the score, through ValN.
        If IsNumeric(tCampo) = True Then
            tMediaBPM = ValN(tCampo)
            Return tMediaBPM
        End If

        ' Exact pace strings use a 1 to 9 scale, and mixed pairs fall between their parts in
        ' either order: "Rápida;" is 9, "Normal;Rápida;" is 7 and "Lenta;" is 1. "Nacional" and
        ' "Internacional" score -1 and 1.
        Select Case tCampo
            Case "Rápida;"
                tMediaBPM = 9.0
                Return tMediaBPM
            Case "Rápida;Normal;"
                tMediaBPM = 7.0
                Return tMediaBPM
            Case "Normal;Rápida;"
                tMediaBPM = 7.0
                Return tMediaBPM
            Case "Normal;"
                tMediaBPM = 5.0
                Return tMediaBPM
            Case "Normal;Lenta;"
                tMediaBPM = 3.0
                Return tMediaBPM
            Case "Lenta;Normal;"
                tMediaBPM = 3.0
                Return tMediaBPM
            Case "Lenta;"
                tMediaBPM = 1.0
                Return tMediaBPM
            Case "Nacional"
                tMediaBPM = -1.0
                Return tMediaBPM
            Case "Internacional"
                tMediaBPM = 1.0
                Return tMediaBPM
        End Select

        ' First pass. Each word is taken only when a ";" follows it, so any text after the last
        ' semicolon is never counted. Calmo, Normal and Animado add 1, 5 and 9 and are counted for
        ' the average.
        cInicio = 1
        cFim = 1
        For i = 1 To Len(tCampo) Step 1
            If Mid(tCampo, i, 1) = ";" Then
                cFim = i - 1
                tPalavra2 = Mid(tCampo, cInicio, cFim - cInicio + 1)
                cInicio = i + 1
                Select Case tPalavra2
                    Case "Calmo"
                        tMediaBPM += 1
                        cAltoBaixo += 1
                    Case "Normal"
                        tMediaBPM += 5
                        cAltoBaixo += 1
                    Case "Animado"
                        tMediaBPM += 9
                        cAltoBaixo += 1
                End Select
            End If
        Next i
        ' Averaging runs only when an energy word was found, which avoids dividing by zero. For
        ' example, "Calmo;Animado;" gives (1+9)/2 = 5.
        If cAltoBaixo > 0 Then
            tMediaBPM = tMediaBPM / cAltoBaixo
        End If

        ' Second pass over the same words adds or removes 1 for each mood word on top of the
        ' average. "Calmo;Animado;Sexy;" gives 5 + 1 = 6, and "Relax;" alone gives -1 because
        ' there is no energy average.
        cInicio = 1
        cFim = 1
        For i = 1 To Len(tCampo) Step 1
            If Mid(tCampo, i, 1) = ";" Then
                cFim = i - 1
                tPalavra2 = Mid(tCampo, cInicio, cFim - cInicio + 1)
                cInicio = i + 1
                Select Case tPalavra2
                    Case "Pra Baixo"
                        tMediaBPM -= 1
                    Case "Romântico"
                        tMediaBPM -= 1
                    Case "Sexy"
                        tMediaBPM += 1
                    Case "Relax"
                        tMediaBPM -= 1
                    Case "Agitado"
                        tMediaBPM += 1
                    Case "Pista"
                        tMediaBPM += 1
                    Case "Cover"
                        tMediaBPM += 0.0
                    Case "Positivo"
                        tMediaBPM += 1
                    Case "Comedia"
                        tMediaBPM -= 1
                End Select
            End If
        Next i

        ' A field containing no recognised word returns 0.
        Return tMediaBPM

    End Function

    ''' <summary>
    ''' Converts a value to Double and yields 0 for an empty string, DBNull or any non-numeric text
    ''' instead of raising.
    ''' </summary>
    Function ValN(ByVal Exp) As Double
        If Exp = "" Or Exp Is System.DBNull.Value Then
            ValN = 0
            Exit Function
        End If

        If Not IsNumeric(Exp) Then
            ValN = 0
            Exit Function
        End If

        ValN = CDbl(Exp)
    End Function

    ''' <summary>
    ''' Scores a song row by averaging GetCorresp over two of its Tags columns. For example, 9 from
    ''' "Rápida;" and 0 from "Calmo;Relax;" give 4.5.
    ''' </summary>
    Function GetVibe(ByVal Pos) As Double
        Dim MOota As Double
        Dim MPalavra As Double

        MOota = GetCorresp(Tags(CInt(Pos), 19))
        MPalavra = GetCorresp(Tags(CInt(Pos), 25))

        Return (MOota + MPalavra) / 2

    End Function

    ''' <summary>
    ''' Advances a crossfade by one step. The outgoing player's volume follows GetVolumeCross curve
    ''' 0 and the incoming player's follows curve 1, both driven by the shrinking countdown. When
    ''' the outgoing player reaches zero volume or stops, it is shut down and the incoming player is
    ''' set to the user's volume.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Dim novovalor As Double
        Dim Channel As libZPlay.TStreamStatus
        Dim VRetornoVol As Integer, VRetornoV2 As Integer
        ' While Check1 is ticked, the countdown and volumes stay where they are, so the fade is
        ' held.
        If EfeitoCross And Not Check1.Checked = True Then
            ' SEngine 0 drives the libZPlay pair and any other value drives the WMP pair. All four
            ' branches repeat the same steps with the roles of the players swapped.
            If SEngine = 0 Then
                Channel = New libZPlay.TStreamStatus
                If CanalAtual = 0 Then
                    TempoCrossAtual = TempoCrossAtual - 100

                    novovalor = TempoCrossAtual / 1000

                    ' In state 1, both volumes follow their curves. In state 2, only the outgoing
                    ' player is adjusted and the incoming one keeps its level.
                    If EfeitoCrossVinheta = 1 Then
                        ZPlayer2.SetPlayerVolume(GetVolume(GetVolumeCross(0, novovalor)), GetVolume(GetVolumeCross(0, novovalor)))
                        ZPlayer.SetPlayerVolume(GetVolume(GetVolumeCross(1, novovalor)), GetVolume(GetVolumeCross(1, novovalor)))
                    ElseIf EfeitoCrossVinheta = 2 Then
                        ZPlayer2.SetPlayerVolume(GetVolume(GetVolumeCross(0, novovalor)), GetVolume(GetVolumeCross(0, novovalor)))
                    Else
                        ZPlayer2.SetPlayerVolume(GetVolume(GetVolumeCross(0, novovalor)), GetVolume(GetVolumeCross(0, novovalor)))
                        ZPlayer.SetPlayerVolume(GetVolume(GetVolumeCross(1, novovalor)), GetVolume(GetVolumeCross(1, novovalor)))
                    End If

                    ' The end test reads back the volume the outgoing player actually has, rather
                    ' than the value that was requested.
                    ZPlayer2.GetPlayerVolume(VRetornoVol, VRetornoV2)
                    ZPlayer2.GetStatus(Channel)
                    If VRetornoVol <= 0 Or Channel.fPlay = False Then
                        ' In state 1 the incoming track does not start during the fade. It starts
                        ' here, only after the outgoing one has finished.
                        If EfeitoCrossVinheta = 1 Then
                            ZPlayer.StartPlayback()
                            EfeitoCrossVinheta = 2
                        ElseIf EfeitoCrossVinheta = 2 Then
                            EfeitoCrossVinheta = 0
                        End If
                        ZPlayer2.StopPlayback()
                        ZPlayer2.Close()
                        ' EfeitoCross is cleared before the button check, so the image depends
                        ' only on EfeitoAvançar and EfeitoMudandoRitmo.
                        EfeitoCross = False
                        If EfeitoAvançar Or EfeitoMudandoRitmo Or EfeitoCross Then
                            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
                        Else
                            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Normal
                        End If
                        ' Once the fade finishes, the new track is brought from its curve level to
                        ' the volume slider's level.
                        ZPlayer.SetPlayerVolume(GetVolume(BVolume.Value), GetVolume(BVolume.Value))
                    End If
                Else
                    ' Same step with roles swapped: ZPlayer fades out and ZPlayer2 comes in.
                    TempoCrossAtual = TempoCrossAtual - 100

                    novovalor = TempoCrossAtual / 1000



                    If EfeitoCrossVinheta = 1 Then
                        ZPlayer.SetPlayerVolume(GetVolume(GetVolumeCross(0, novovalor)), GetVolume(GetVolumeCross(0, novovalor)))
                        ZPlayer2.SetPlayerVolume(GetVolume(GetVolumeCross(1, novovalor)), GetVolume(GetVolumeCross(1, novovalor)))
                    ElseIf EfeitoCrossVinheta = 2 Then
                        ZPlayer.SetPlayerVolume(GetVolume(GetVolumeCross(0, novovalor)), GetVolume(GetVolumeCross(0, novovalor)))
                    Else
                        ZPlayer.SetPlayerVolume(GetVolume(GetVolumeCross(0, novovalor)), GetVolume(GetVolumeCross(0, novovalor)))
                        ZPlayer2.SetPlayerVolume(GetVolume(GetVolumeCross(1, novovalor)), GetVolume(GetVolumeCross(1, novovalor)))
                    End If

                    ZPlayer.GetPlayerVolume(VRetornoVol, VRetornoV2)
                    ZPlayer.GetStatus(Channel)
                    If VRetornoVol <= 0 Or Channel.fPlay = False Then
                        If EfeitoCrossVinheta = 1 Then
                            ZPlayer2.StartPlayback()
                            EfeitoCrossVinheta = 2
                        ElseIf EfeitoCrossVinheta = 2 Then
                            EfeitoCrossVinheta = 0
                        End If
                        ZPlayer.StopPlayback()
                        ZPlayer.Close()
                        EfeitoCross = False
                        If EfeitoAvançar Or EfeitoMudandoRitmo Or EfeitoCross Then
                            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
                        Else
                            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Normal
                        End If
                        ZPlayer2.SetPlayerVolume(GetVolume(BVolume.Value), GetVolume(BVolume.Value))
                    End If
                End If
            Else
                ' WMP engine. WMP volume is set through settings.volume instead of a left/right
                ' pair.
                If CanalAtual = 0 Then
                    TempoCrossAtual = TempoCrossAtual - 100

                    novovalor = TempoCrossAtual / 1000


                    If EfeitoCrossVinheta = 1 Then
                        WMP2.settings.volume = GetVolume(GetVolumeCross(0, novovalor))
                        WMP.settings.volume = GetVolume(GetVolumeCross(1, novovalor))
                    ElseIf EfeitoCrossVinheta = 2 Then
                        WMP2.settings.volume = GetVolume(GetVolumeCross(0, novovalor))
                    Else
                        WMP2.settings.volume = GetVolume(GetVolumeCross(0, novovalor))
                        WMP.settings.volume = GetVolume(GetVolumeCross(1, novovalor))
                    End If

                    ' In Windows Media Player, playState 1 means stopped, so a track that ends
                    ' early also finishes the fade.
                    If WMP2.settings.volume <= 0 Or WMP2.playState = 1 Then
                        If EfeitoCrossVinheta = 1 Then
                            WMP.controls.play()
                            EfeitoCrossVinheta = 2
                        ElseIf EfeitoCrossVinheta = 2 Then
                            EfeitoCrossVinheta = 0
                        End If
                        ' The URL is saved before the player is stopped and emptied, so
                        ' ApagarMusica2 still receives the finished track's path.
                        Dim TempString As String
                        TempString = WMP2.URL
                        WMP2.controls.stop()
                        WMP2.URL = ""
                        ApagarMusica2(TempString)
                        EfeitoCross = False
                        If EfeitoAvançar Or EfeitoMudandoRitmo Or EfeitoCross Then
                            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
                        Else
                            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Normal
                        End If
                        WMP.settings.volume = GetVolume(BVolume.Value)
                    End If
                Else
                    ' Mirror of the WMP step: WMP fades out and WMP2 comes in.
                    TempoCrossAtual = TempoCrossAtual - 100

                    novovalor = TempoCrossAtual / 1000

                    If EfeitoCrossVinheta = 1 Then
                        WMP.settings.volume = GetVolume(GetVolumeCross(0, novovalor))
                        WMP2.settings.volume = GetVolume(GetVolumeCross(1, novovalor))
                    ElseIf EfeitoCrossVinheta = 2 Then
                        WMP.settings.volume = GetVolume(GetVolumeCross(0, novovalor))
                    Else
                        WMP.settings.volume = GetVolume(GetVolumeCross(0, novovalor))
                        WMP2.settings.volume = GetVolume(GetVolumeCross(1, novovalor))
                    End If
                    If WMP.settings.volume <= 0 Or WMP.playState = 1 Then
                        If EfeitoCrossVinheta = 1 Then
                            WMP2.controls.play()
                            EfeitoCrossVinheta = 2
                        ElseIf EfeitoCrossVinheta = 2 Then
                            EfeitoCrossVinheta = 0
                        End If
                        Dim TempString As String
                        TempString = WMP.URL
                        WMP.controls.stop()
                        WMP.URL = ""
                        ApagarMusica2(TempString)
                        EfeitoCross = False
                        If EfeitoAvançar Or EfeitoMudandoRitmo Or EfeitoCross Then
                            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
                        Else
                            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Normal
                        End If
                        WMP2.settings.volume = GetVolume(BVolume.Value)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' One-shot delay started by SairModoEspecial. When it fires, it sets IrModoEspecial and
    ''' switches itself off.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        IrModoEspecial = True
        Timer5.Enabled = False
    End Sub
    ''' <summary>
    ''' Clears IrModoEspecial on entry, so the flag that Timer5 raises is consumed once.
    ''' </summary>
    Sub EntrarModoEspecial()
        IndoModoEspecial = True
        ModoEspecial = 1
        IrModoEspecial = False
    End Sub
    ''' <summary>
    ''' Leaves special mode at once, and starts the Timer5 wait before IrModoEspecial is raised
    ''' again.
    ''' </summary>
    Sub SairModoEspecial()
        Timer5.Enabled = True
        ModoEspecial = 0
    End Sub
    ''' <summary>
    ''' Debounces slider moves. Disabling and re-enabling Timer2 restarts its one-second wait, so it
    ''' fires one second after the last change, and only if the value differs from RitmoAtual.
    ''' </summary>
    Private Sub BRitmo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BRitmo.ValueChanged
        If MudarDados = True Then
            Exit Sub
        End If
        Timer2.Enabled = False
        Timer2.Interval = 1000
        If RitmoAtual <> BRitmo.Value Then
            Timer2.Enabled = True
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Steps the pace up by 10 without passing 100; for example, 95 becomes 100.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        If BRitmo.Value + 10 < 100 Then
            BRitmo.Value = BRitmo.Value + 10
        Else
            BRitmo.Value = 100
        End If
    End Sub

    ''' <summary>
    ''' Steps the pace down by 10 without going below 0; for example, 5 becomes 0.
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        If BRitmo.Value - 10 > 0 Then
            BRitmo.Value = BRitmo.Value - 10
        Else
            BRitmo.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' One-shot timer that hides LabelButao and then disables itself.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        LabelButao.Visible = False
        Timer6.Enabled = False
    End Sub

    ''' <summary>
    ''' Moves BRitmo toward the scheduled pace by at most BRitmoAjuste per tick. It does nothing
    ''' unless both BRitmoInt and BRitmoAjuste are positive.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        Dim Txtsec As Integer
        Dim Txtsem As Integer
        If BRitmoInt > 0 And BRitmoAjuste > 0 Then
        Else
            Exit Sub
        End If
        Txtsec = Hour(Now)
        ' Saturday and Sunday select row 1 of MRitmo and other days select row 0. The current hour
        ' selects the column.
        If Now.Date.DayOfWeek = System.DayOfWeek.Sunday Or Now.Date.DayOfWeek = System.DayOfWeek.Saturday Then
            Txtsem = 1
        Else
            Txtsem = 0
        End If

        PosRitmoAtual = MRitmo(Txtsem, Txtsec) * 10

        If BRitmo.Value = PosRitmoAtual Then
            Exit Sub
        End If
        MudançaRitmoAuto = True

        ' The step never overshoots the target. With the slider at 70, a target of 40 and a step
        ' of 20, the slider moves to 50 and then to 40, because 30 would pass the target.
        If BRitmo.Value > PosRitmoAtual Then
            If BRitmo.Value - BRitmoAjuste < PosRitmoAtual Then

                BRitmo.Value = PosRitmoAtual
            Else
                BRitmo.Value = BRitmo.Value - BRitmoAjuste
            End If
        Else
            If BRitmo.Value + BRitmoAjuste > PosRitmoAtual Then
                BRitmo.Value = PosRitmoAtual
            Else
                BRitmo.Value = BRitmo.Value + BRitmoAjuste
            End If
        End If

    End Sub
    ''' <summary>
    ''' Mode 0 always hides the staff controls. Any other mode shows them unless CDesabilitarBotao
    ''' is 1.
    ''' </summary>
    Sub SumirBotao(ByVal tTipo As Integer)
        If tTipo = 0 Then
            BotaoAprovado.Visible = False
            BotaoQuarentena.Visible = False
            BotaoPause.Visible = False
            BotaoAvancar.Visible = False
            Barra1.Visible = False
            Barra2.Visible = False
            BRitmo.Visible = False
            Label3.Visible = False
            Label4.Visible = False
        Else
            If CDesabilitarBotao = 1 Then
                BotaoAprovado.Visible = False
                BotaoQuarentena.Visible = False
                BotaoPause.Visible = False
                BotaoAvancar.Visible = False
                Barra1.Visible = False
                Barra2.Visible = False
                BRitmo.Visible = False
                Label3.Visible = False
                Label4.Visible = False
            Else
                BotaoAprovado.Visible = True
                BotaoQuarentena.Visible = True
                BotaoPause.Visible = True
                ' When CDesabilitarAvancar is 1, the advance button is neither shown nor hidden
                ' here, so it keeps its previous visibility.
                If Not CDesabilitarAvancar = 1 Then BotaoAvancar.Visible = True
                Barra1.Visible = True
                Barra2.Visible = True
                BRitmo.Visible = True
                Label3.Visible = True
                Label4.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gates playback on the download state. With fewer than 50 .mre files, it shows a waiting
    ''' message with the count, hides the controls and keeps Timer8 polling. Once there are enough
    ''' songs and at least one .lre playlist, it shows the play prompt and stops polling.
    ''' </summary>
    Sub ChecarDwlMusicas()
        ' Any error, such as a missing folder, is ignored, so the next Timer8 tick simply tries
        ' again.
        Try
            Dim dir As New IO.DirectoryInfo(APPPath + "mre")
            Dim fileList As System.IO.FileInfo()
            fileList = dir.GetFiles("*.mre")
            If fileList.Length < 50 Then
                Timer8.Enabled = True
                EstadoPlayer = 9
                SumirBotao(0)
                If fileList.Length = 1 Then
                    ' Singular wording for exactly one file and plural wording otherwise,
                    ' including zero.
                    LabelDwl.Text = "Esperando download. Por favor, aguarde. " & fileList.Length & " música baixada."
                Else
                    LabelDwl.Text = "Esperando download. Por favor, aguarde. " & fileList.Length & " músicas baixadas."
                End If
            Else
                ' With 50 or more songs, it acts only if Timer8 is running. This means the ready
                ' prompt appears only after a waiting period, and never when the player starts
                ' with enough songs.
                If Timer8.Enabled = False Then
                    Exit Sub
                End If
                Dim dir2 As New IO.DirectoryInfo(APPPath + "list")
                Dim fileList2 As System.IO.FileInfo()
                fileList2 = dir2.GetFiles("*.lre")
                ' Having enough songs is not enough on its own: the controls stay hidden until a
                ' playlist file exists.
                If fileList2.Length > 0 Then
                    LabelDwl.Text = "O player está pronto. Clique no Play para tocar"
                    BotaoPause.BackgroundImage = My.Resources.Botao_Play_Normal
                    SumirBotao(1)
                    Timer8.Enabled = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Polls the download state until ChecarDwlMusicas turns this timer off.
    ''' </summary>
    Private Sub Timer8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer8.Tick
        ChecarDwlMusicas()

    End Sub

    ''' <summary>
    ''' Opens the Especial form.
    ''' </summary>
    Private Sub BotaoShopping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotaoShopping.Click
        Especial.Show()
    End Sub
    Private Sub BotaoShopping_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles BotaoShopping.Paint

    End Sub

    ''' <summary>
    ''' Restarts helper programs that are not running. RadioNordevoIE.exe is launched from APPPath,
    ''' while JaltaVio.exe is launched from the application's own directory. Each launch blocks
    ''' the UI thread for one second.
    ''' </summary>
    Private Sub Timer9_Tick(sender As System.Object, e As System.EventArgs) Handles Timer9.Tick
        Try
            If Process.GetProcessesByName("RadioNordevoIE").Length <= 0 Then
                Shell(APPPath + "RadioNordevoIE.exe", AppWinStyle.MinimizedFocus)
                Thread.Sleep(1000)
            End If
        Catch ex As Exception
        End Try

        ' When EnvioLogsAuto is 2, only the first helper is checked, and the log sender is never
        ' started.
        If EnvioLogsAuto = 2 Then
            Exit Sub
        End If
        Try
            If Process.GetProcessesByName("JaltaVio").Length <= 0 Then
                Shell(My.Application.Info.DirectoryPath + "\JaltaVio.exe", AppWinStyle.MinimizedFocus)
                Thread.Sleep(1000)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Finds the Tags row whose column 0 matches the song number. It searches rows 1 to 6000, and
    ''' if the song is not found it reloads the list once and searches again. It returns 0 when the
    ''' song is still missing, because row 0 is never searched.
    ''' </summary>
    Function GetPosMusica(ByVal tMusica As Long) As Integer
        Dim Txt1 As Integer
        Dim Achou As Boolean
        Achou = False
        For Txt1 = 1 To 6000 Step 1
            If Val(Tags(Txt1, 0)) = tMusica Then
                GetPosMusica = Txt1
                ' Setting the counter past the upper bound ends the loop after the first match.
                Txt1 = 7000
                Achou = True
            End If
        Next Txt1
        If Achou = False Then
            ' CarregarMusicas(0) is called only on a miss, so repeated lookups of known songs do
            ' not reload the table.
            CarregarMusicas(0)
            For Txt1 = 1 To 6000 Step 1
                If Val(Tags(Txt1, 0)) = tMusica Then
                    GetPosMusica = Txt1
                    Txt1 = 7000
                    Achou = True
                End If
            Next Txt1
        End If
        If Achou = False Then
            GetPosMusica = 0
        End If

    End Function
    ''' <summary>
    ''' Runs remote commands from .cre files in the controle folder. The first line of a file names
    ''' the action and the second line carries a value for "ritmo" and "volume". Each file is
    ''' deleted as its command starts, including commands that are not recognised.
    ''' </summary>
    Private Sub Timer10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer10.Tick
        Dim MArquivo As String
        Try

            Dim MStr1 As String
            Dim MStr2 As String
            Dim dir As New IO.DirectoryInfo(APPPath + "\controle")
            Dim fileList As System.IO.FileInfo()
            fileList = dir.GetFiles("*.cre")

            Dim Txt1 As Integer
            If fileList.Length > 0 Then
                For Txt1 = 0 To fileList.Length - 1 Step 1
                    MArquivo = APPPath + "\controle\" & fileList(Txt1).Name
                    Dim sr As New IO.StreamReader(MArquivo)
                    ' The reader is closed before the file is used, so IO.File.Delete can remove
                    ' the file before its command runs: a command that throws does not come back
                    ' on every tick, and the files after it run on the next.
                    MStr1 = sr.ReadLine
                    MStr2 = sr.ReadLine
                    sr.Close()
                    IO.File.Delete(MArquivo)
                    Select Case MStr1
                        Case "aprovado"
                            MusicaAprovar()
                        Case "negado"
                            MusicaQuarentena()
                        Case "play"
                            AcaoPause()
                        Case "avancar"
                            MusicaAvancar()
                        Case "ritmo"
                            Dim MValor As Integer
                            ' The value is a fraction scaled to the slider's 0 to 100 range and
                            ' clamped. For example, "0.75" becomes 75 and "1.4" becomes 100.
                            MValor = MStr2 * 100
                            If MValor > 100 Then
                                MValor = 100
                            ElseIf MValor < 0 Then
                                MValor = 0
                            End If
                            BRitmo.Value = MValor
                        Case "volume"
                            Dim MValor As Integer
                            ' Volume uses the same scaling and clamping as pace.
                            MValor = MStr2 * 100
                            If MValor > 100 Then
                                MValor = 100
                            ElseIf MValor < 0 Then
                                MValor = 0
                            End If
                            BVolume.Value = MValor
                            ' Restarting TimerVol keeps the volume panel visible for a full
                            ' TimerVol interval after a remote change.
                            TimerVol.Enabled = False
                            PainelVolume.Visible = True
                            TimerVol.Enabled = True
                    End Select
                Next Txt1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BVolume_Scroll(sender As System.Object, e As System.EventArgs) Handles BVolume.Scroll

    End Sub
End Class
