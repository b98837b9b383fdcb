Imports System.Windows.Forms

Imports Microsoft.VisualBasic
Imports System.Random
Imports System.Runtime.InteropServices
Imports System.IO
Imports WMPLib
Imports AxWMPLib
Imports System.Diagnostics

Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the jingle sequence table VHSeqArquivo/VHSeqNome, one row per configured block. The
    ''' first pass resolves each block slot to a jingle file, marking failures "NADA". The second
    ''' pass compacts the rows, dropping those failures and any rows left empty. It then resets the
    ''' playback cursor and always returns 0.
    ''' </summary>
    Public Function FazerSequenciaVinhetas()
        Dim vCodBloco As Long
        Dim vCodVH As Long
        Dim vPosic As Integer
        Dim vVezes As Integer
        Dim vPossib As Integer
        Dim vIndexList As Integer
        Dim Gerador1 As New Random
        Dim i, j, k, vSeq, vGrupo, vGrupoVH, vGrupoRestante, vPosGrupo As Integer
        Dim vCod As Long
        Dim VetPos(0 To 100) As Integer
        Dim vTerminei As Boolean
        Dim tmpVHSeqArquivo(0 To 100, 0 To 30) As String
        Dim tmpVHSeqNome(0 To 100, 0 To 30) As String
        Dim tmpVHSeqNum(0 To 100) As Integer
        Dim tmpVHSeqNumTotal As Integer
        vSeq = 0
        vGrupo = 0
        vTerminei = False
        ' The bound keeps vSeq within 0 to 100, the size of the temporary arrays; in practice the
        ' loop ends once every block has been turned into one row.
        Do While vSeq < 101 And Not vTerminei 'enquanto não tiver 100 vinhetas receber mais
            If vGrupo < VHBlocoNum Then
                For vGrupoVH = 0 To VHBlocoNumVH(vGrupo) - 1
                    ' Type 1 means the slot holds a jingle code directly; any other type holds a
                    ' group code, from which a jingle is drawn at random.
                    If VHBlocoTipo(vGrupo, vGrupoVH) = 1 Then
                        vCod = VHBloco(vGrupo, vGrupoVH)
                    Else
                        vCodBloco = VHBloco(vGrupo, vGrupoVH)
                        vPosGrupo = -1
                        vCod = 0
                        ' Linear search for the group; setting j past the end stops the For at the
                        ' first match. If none is found, vPosGrupo stays -1 and vCod 0, a code no
                        ' jingle has, so the slot becomes "NADA".
                        For j = 0 To VHNumGrupo - 1
                            If VHCodGrupo(j) = vCodBloco Then
                                vPosGrupo = j
                                j = VHNumGrupo
                            End If
                        Next
                        If vPosGrupo >= 0 Then 'Achei o grupo
                            ' Once every jingle of the group has been drawn, all are marked
                            ' undrawn again and the count is refilled, so each jingle plays once
                            ' per round before any repeats.
                            If VHGrupoRestante(vPosGrupo) <= 0 Then
                                'Marcar todos como não feito (zerar)
                                For j = 0 To VHGrupoNumVH(vPosGrupo) - 1
                                    VHGrupoFez(vPosGrupo, j) = False
                                Next
                                'max novamente
                                VHGrupoRestante(vPosGrupo) = VHGrupoNumVH(vPosGrupo)
                            End If
                            ' Next(1, n + 1) returns 1 to n, the rank of the chosen jingle among
                            ' those not yet drawn.
                            vGrupoRestante = Gerador1.Next(1, VHGrupoRestante(vPosGrupo) + 1) 'item a marcar como
                            vPosic = 0
                            j = 0
                            ' Walks the group counting only undrawn entries. Example: Fez =
                            ' F,T,F,F and rank 2 counts index 0, skips index 1 and stops after
                            ' index 2, leaving vPosic at 3.
                            Do While j < vGrupoRestante
                                If Not VHGrupoFez(vPosGrupo, vPosic) Then
                                    j = j + 1
                                End If
                                vPosic = vPosic + 1
                            Loop
                            ' vPosic has already moved one past the chosen entry, hence the -1.
                            vCod = VHGrupo(vPosGrupo, vPosic - 1)
                            VHGrupoFez(vPosGrupo, vPosic - 1) = True
                            VHGrupoRestante(vPosGrupo) = VHGrupoRestante(vPosGrupo) - 1
                        End If

                    End If
                    ' Looks up the resolved code in the jingle catalogue to get its file and
                    ' display name.
                    vPosic = -1
                    For i = 0 To VHNum - 1
                        If VHCod(i) = vCod Then
                            vPosic = i
                            i = VHNum
                        End If
                    Next
                    ' "NADA" marks a slot whose code is not in the catalogue; the compaction pass
                    ' below leaves it out.
                    If vPosic = -1 Then
                        VHSeqArquivo(vSeq, vGrupoVH) = "NADA"
                        VHSeqNome(vSeq, vGrupoVH) = "NADA"
                    Else
                        VHSeqArquivo(vSeq, vGrupoVH) = APPPath & "VH\" & VHArquivo(vPosic)
                        VHSeqNome(vSeq, vGrupoVH) = VHNome(vPosic)
                    End If
                Next
                VHSeqNumVH(vSeq) = VHBlocoNumVH(vGrupo)
                vGrupo = vGrupo + 1
                vSeq = vSeq + 1
            Else
                vGrupo = 0
                vTerminei = True
            End If
        Loop
        VHSeqNum = vSeq

        vGrupo = 0

        ' Compaction copies only real jingles into the temporary arrays. Example: rows with 2, 0
        ' and 1 valid jingles become rows 0 and 1, and VHSeqNum becomes 2.
        For i = 0 To VHSeqNum - 1
            vVezes = 0
            For k = 0 To VHSeqNumVH(i) - 1
                If Not VHSeqArquivo(i, k) = "NADA" Then
                    tmpVHSeqArquivo(vGrupo, vVezes) = VHSeqArquivo(i, k)
                    tmpVHSeqNome(vGrupo, vVezes) = VHSeqNome(i, k)
                    vVezes = vVezes + 1
                End If
            Next
            ' Rows with no valid jingle are dropped, so the following rows shift up.
            If vVezes > 0 Then
                tmpVHSeqNum(vGrupo) = vVezes
                vGrupo = vGrupo + 1
                vVezes = 0
            End If
        Next
        tmpVHSeqNumTotal = vGrupo
        For j = 0 To tmpVHSeqNumTotal - 1
            ' The inclusive bound also copies slot tmpVHSeqNum(j), which was never filled in the
            ' temporary arrays, so the slot after each row's last jingle is left empty.
            For i = 0 To tmpVHSeqNum(j)
                VHSeqArquivo(j, i) = tmpVHSeqArquivo(j, i)
                VHSeqNome(j, i) = tmpVHSeqNome(j, i)
            Next
            VHSeqNumVH(j) = tmpVHSeqNum(j)
        Next
        VHSeqNum = tmpVHSeqNumTotal

        ' FazerVinheta tells the rest of the player whether any jingle row exists.
        If VHSeqNum > 0 Then
            FazerVinheta = True
        Else
            FazerVinheta = False
        End If
        ' Restarts playback from the first jingle of the first row.
        VinhetaAtuN = 0
        SequenciaAtu = 0
        ' In debug mode, lists every row's jingle names in FormDebug, with a dashed line between
        ' rows.
        If ModoDebug Then
            For i = 0 To VHSeqNum - 1
                For j = 0 To VHSeqNumVH(i) - 1
                    FormDebug.List4.Items.Add(VHSeqNome(i, j))
                Next
                FormDebug.List4.Items.Add("------------------")
            Next
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Fills DJ.ListDJ with the lines of listdj.red from IniPath, one item per line, and shows
    ''' APPPath in DJ.LabelDJ; does nothing if the file is absent.
    ''' </summary>
    Public Sub AbrirDJ()
        Dim vFILE As FileStream
        Dim vSR As StreamReader

        If Not File.Exists(IniPath & "\listdj.red") Then Exit Sub
        vFILE = New FileStream(IniPath & "\listdj.red", FileMode.Open, FileAccess.Read)
        'Comecar a ler.
        vSR = New StreamReader(vFILE)
        'Permite ler o arquivo a partir do inicio (caso o texto tenha mais de uma linha)
        vSR.BaseStream.Seek(0, SeekOrigin.Begin)
        ' The DJ form is shown before the list is cleared and refilled.
        DJ.Show()
        'esvaziar o listbox antes de comecar a ler (caso ja exista algum "VAZIO" nele)
        DJ.ListDJ.Items.Clear()

        'Comeca a ler o arquivo, e adciona ao listbox o conteudo da variavel "textoLido"
        Do While vSR.Peek() > -1
            DJ.ListDJ.Items.Add(vSR.ReadLine())
        Loop
        DJ.LabelDJ.Text = APPPath
        vSR.Close()
    End Sub
    ''' <summary>
    ''' Moves the player to another installation folder. It kills every running RadioNordevoIE
    ''' process and normalises the new path. It then relaunches the executable from that path,
    ''' reloads the music and rewrites the rhythm file there.
    ''' </summary>
    Public Sub MudarDirplayer(ByVal tNovo As String)
        Dim vProcessos() As Process
        vProcessos = System.Diagnostics.Process.GetProcessesByName("RadioNordevoIE")
        For Each P As Process In vProcessos
            P.Kill()
        Next
        ' The one-second pause gives the killed processes time to exit before the check below.
        System.Threading.Thread.Sleep(1000)
        'Fechar o player da radio
        APPPath = tNovo
        ' A trailing backslash is added when missing, e.g. "C:\Player" becomes "C:\Player\",
        ' before ChecarEnds processes it; an empty path is left empty.
        If APPPath <> "" Then
            If Mid(APPPath, Len(APPPath), 1) <> "\" Then APPPath = APPPath & "\"
            APPPath = ChecarEnds(APPPath)
        End If

        'Caso o player esteja fechado, abrir novamente
        If System.Diagnostics.Process.GetProcessesByName("RadioNordevoIE").Length <= 0 Then
            Shell(APPPath & "RadioNordevoIE.exe", AppWinStyle.MinimizedFocus)

            System.Threading.Thread.Sleep(1000)
        End If
        ' tTipo 1 keeps this rhythm write out of the log.
        CarregarMusicas(0)
        GerarArquivoRitmo(1)

    End Sub
    Private Sub Label5_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Draws a faded mirror image of the album art. Rows 62 to 92 of a 93-pixel-high scaling are
    ''' flipped into a 31-pixel strip, so source row 92 lands on row 0. Alpha is (j - 62) * 4,
    ''' giving 120 at the top of the strip and falling to 0 at its bottom.
    ''' </summary>
    Private Sub Espelho2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Espelho2.Paint
        Dim bmp As New Bitmap(HAlbum2.BackgroundImage, Espelho2.Width, 93)
        Dim bmp1 As New Bitmap(HAlbum2.BackgroundImage, Espelho2.Width, 31)
        bmp1.MakeTransparent()
        Dim i, j, k As Integer
        For i = 0 To Espelho2.Width - 1
            For j = 62 To 92
                k = 0 + ((j - 62) * 4)
                bmp1.SetPixel(i, 92 - j, Color.FromArgb(k, bmp.GetPixel(i, j)))
            Next
        Next
        e.Graphics.DrawImage(bmp1, 0, 0, Espelho2.Width, 31)
        bmp.Dispose()
        bmp1.Dispose()

    End Sub

    ''' <summary>
    ''' Same reflection as Espelho2_Paint, taken from HAlbum3.
    ''' </summary>
    Private Sub Espelho3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Espelho3.Paint
        Dim bmp As New Bitmap(HAlbum3.BackgroundImage, Espelho3.Width, 93)
        Dim bmp1 As New Bitmap(HAlbum3.BackgroundImage, Espelho3.Width, 31)
        bmp1.MakeTransparent()
        Dim i, j, k As Integer
        For i = 0 To Espelho3.Width - 1
            For j = 62 To 92
                k = 0 + ((j - 62) * 4)
                bmp1.SetPixel(i, 92 - j, Color.FromArgb(k, bmp.GetPixel(i, j)))
            Next
        Next
        e.Graphics.DrawImage(bmp1, 0, 0, Espelho3.Width, 31)
        bmp.Dispose()
        bmp1.Dispose()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Values 43 to 57 are treated as the centre and forced to 50 before the file is written.
        If BRitmo.Value > 42 And BRitmo.Value < 58 Then
            MudarDados = True
            BRitmo.Value = 50
            MudarDados = False
        End If

        GerarArquivoRitmo()

    End Sub
    ''' <summary>
    ''' Overwrites ritmo.rer in APPPath with GetRitmoFinal of the slider, then restarts the
    ''' auto-change timer, marks the change as pending and logs manual changes. Any exception is
    ''' swallowed, and the steps after the failing one are skipped.
    ''' </summary>
    Public Sub GerarArquivoRitmo(Optional ByVal tTipo As Integer = 0)
        Dim vText As String
        vText = APPPath & "ritmo.rer"
        Try
            Dim SW As New StreamWriter(vText)
            SW.Write(GetRitmoFinal(BRitmo.Value))
            SW.Close()
            CliqueAvançar = 0
            MudouRitmo = True
            EfeitoMudandoRitmo = True
            Timer7.Enabled = False
            ' Disabling Timer7 first makes the countdown restart from the new interval; e.g.
            ' BRitmoInt 5 gives 5 * 60 * 1000 = 300000 ms.
            If BRitmoInt > 0 Then
                Timer7.Interval = BRitmoInt * 60 * 1000
                Timer7.Enabled = True
            Else
                Timer7.Enabled = False
                Timer7.Interval = 1
                Timer7.Enabled = False
            End If
            ' The pressed image stays until Timer3_Tick sees a list file with the new rhythm
            ' number.
            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
            RitmoAtual = BRitmo.Value
            ' Log entry 8 is written only for tTipo 0 when the change did not come from the
            ' automatic rhythm switch.
            If tTipo = 0 And Not MudançaRitmoAuto Then
                SalvarLog(8, "nada")
            End If
            MudançaRitmoAuto = False
            ' Disabling Timer2 here makes each arming of it produce at most one successful write.
            Timer2.Enabled = False
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Raises a non-zero volume by AjusteVinheta while a jingle or special message plays, e.g. 60
    ''' with AjusteVinheta 10 gives 70. Zero stays zero, so a muted channel stays muted; both engine
    ''' branches compute the same result, and no clamping is done here.
    ''' </summary>
    Public Function GetVolume(ByVal tVol As Integer) As Integer
        If SEngine = 0 Then
            If TocandoVinheta Or TocandoEspecial Then
                If tVol <> 0 Then
                    Return tVol + AjusteVinheta
                Else : Return tVol
                End If
            Else : Return tVol
            End If
        Else
            If TocandoVinheta Or TocandoEspecial Then
                If tVol <> 0 Then
                    Return tVol + AjusteVinheta
                Else : Return tVol
                End If
            Else : Return tVol
            End If
        End If
    End Function

    Private Sub BotaoMinimizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotaoMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The minimise button swaps images: pressed on mouse down, hover on enter and release, normal
    ''' on leave.
    ''' </summary>
    Private Sub BotaoMinimizar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoMinimizar.MouseDown
        BotaoMinimizar.BackgroundImage = My.Resources.Botao_Minimizar_Down
    End Sub

    Private Sub BotaoMinimizar_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoMinimizar.MouseEnter
        BotaoMinimizar.BackgroundImage = My.Resources.Botao_Minimizar_Over
    End Sub

    Private Sub BotaoMinimizar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoMinimizar.MouseLeave
        BotaoMinimizar.BackgroundImage = My.Resources.Botao_Minimizar_Normal
    End Sub

    Private Sub BotaoMinimizar_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoMinimizar.MouseUp
        BotaoMinimizar.BackgroundImage = My.Resources.Botao_Minimizar_Over
    End Sub


    Private Sub BotaoMinimizar_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BotaoMinimizar.Paint

    End Sub

    Private Sub LabelArtista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelArtista.Click

    End Sub

    Private Sub LabelArtista_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelArtista.MouseEnter

    End Sub

    Private Sub LabelArtista_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelArtista.MouseLeave
        EfeitoLabelArtista1 = False
    End Sub

    Private Sub LabelArtista2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelArtista2.Click

    End Sub

    ''' <summary>
    ''' Entering LabelArtista2 or LabelArtista3 restarts the shared counters EfeitoLabelArtistaDur2
    ''' and EfeitoLabelArtistaPos2.
    ''' </summary>
    Private Sub LabelArtista2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelArtista2.MouseEnter
        EfeitoLabelArtista2 = True
        EfeitoLabelArtistaDur2 = 0
        EfeitoLabelArtistaPos2 = 1
    End Sub

    Private Sub LabelArtista2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelArtista2.MouseLeave
        EfeitoLabelArtista2 = False
    End Sub

    Private Sub LabelArtista3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelArtista3.Click

    End Sub

    Private Sub LabelArtista3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelArtista3.MouseEnter
        EfeitoLabelArtista3 = True
        EfeitoLabelArtistaDur2 = 0
        EfeitoLabelArtistaPos2 = 1
    End Sub

    Private Sub LabelArtista3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelArtista3.MouseLeave
        EfeitoLabelArtista3 = False
    End Sub

    ''' <summary>
    ''' Periodic refresh. It updates the clock label and the remaining time of the current channel,
    ''' and re-applies channel volumes. It confirms a pending rhythm change and runs the shopping
    ''' schedule check when enabled.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Dim OTime As libZPlay.TStreamTime
        If ModoRadio = 1 Then Me.Visible = False
        'Mudar para fora do if, para atualizar o horario
        LabelData.Text = UCase(Format(Now, "dd/MM | HH:mm"))
        If SEngine = 0 Then
            If EstadoPlayer = 2 Then
                ' While a jingle or special message plays, the remaining-time label keeps its last
                ' value.
                If Not TocandoVinheta And Not TocandoEspecial Then
                    Try
                        Dim OTimeRestante As Double
                        Dim OSondTime As Double
                        Dim OStreamInfo As libZPlay.TStreamInfo
                        Dim OStreamStatus As libZPlay.TStreamStatus
                        Dim m As Integer
                        Dim s As Integer
                        If CanalAtual = 0 Then
                            ZPlayer.GetPosition(OTime)
                            ZPlayer.GetStreamInfo(OStreamInfo)

                            ' Length and position come from libZPlay in whole seconds.
                            OTimeRestante = OStreamInfo.Length.sec - OTime.sec

                        Else
                            ZPlayer2.GetPosition(OTime)
                            ZPlayer2.GetStreamInfo(OStreamInfo)
                            OTimeRestante = OStreamInfo.Length.sec - OTime.sec
                        End If
                        ' Example: 125 seconds left gives m = 2 and s = 5, shown as "-2:05".
                        m = CInt(OTimeRestante \ 60)
                        s = CInt((OTimeRestante) - (m * 60))
                        LabelDur.Text = "-" & CStr(m) & ":" & Format(s, "00")
                    Catch ex As Exception

                    End Try
                End If
                'Criando trava quando estiver usando o effect player v2
                If Not EfeitoFade And Not EfeitoCross And Not Check1.Checked Then
                    Try
                        If CanalAtual = 0 Then
                            ZPlayer.SetPlayerVolume(GetVolume(VolumeAtual), GetVolume(VolumeAtual))
                        Else
                            ZPlayer2.SetPlayerVolume(GetVolume(VolumeAtual), GetVolume(VolumeAtual))
                        End If
                    Catch ex As Exception

                    End Try
                End If
                If Check1.Checked Then
                    ZPlayer.SetPlayerVolume(GetVolume(Volume0.Value), GetVolume(Volume0.Value))
                    ZPlayer2.SetPlayerVolume(GetVolume(Volume1.Value), GetVolume(Volume1.Value))
                End If
            End If
        Else
            If EstadoPlayer = 2 Then
                If Not TocandoVinheta And Not TocandoEspecial Then
                    Try
                        Dim OTimeRestante As Double
                        Dim OSondTime As Double
                        Dim OStreamInfo As libZPlay.TStreamInfo
                        Dim OStreamStatus As libZPlay.TStreamStatus
                        Dim m As Integer
                        Dim s As Integer
                        If CanalAtual = 0 Then
                            ' Windows Media Player reports duration and position in seconds, so
                            ' the same minute and second split applies.
                            OTimeRestante = WMP.currentMedia.duration - WMP.controls.currentPosition
                        Else
                            OTimeRestante = WMP2.currentMedia.duration - WMP2.controls.currentPosition
                        End If
                        m = CInt(OTimeRestante \ 60)
                        s = CInt((OTimeRestante) - (m * 60))
                        LabelDur.Text = "-" & CStr(m) & ":" & Format(s, "00")
                    Catch ex As Exception

                    End Try
                End If
                'Criando trava quando estiver usando o effect player v2
                If Not EfeitoFade And Not EfeitoCross And Not Check1.Checked Then
                    Try
                        If CanalAtual = 0 Then
                            WMP.settings.volume = GetVolume(VolumeAtual)
                        Else
                            WMP2.settings.volume = GetVolume(VolumeAtual)
                        End If
                    Catch ex As Exception

                    End Try
                End If
                If Check1.Checked Then
                    WMP.settings.volume = GetVolume(Volume0.Value)
                    WMP2.settings.volume = GetVolume(Volume1.Value)
                End If

            End If
        End If
        'Adicinado
        If ModoRadio = 1 Then ListaMusicas.Label2.Text = LabelDur.Text
        ' A rhythm change counts as applied when characters 16 to 18 of the first .lre file name
        ' in the list folder give the new rhythm number, e.g. "050" reads as 50.
        If EfeitoMudandoRitmo Then
            Dim TInfoLista As New IO.DirectoryInfo(APPPath & "list")
            Dim TarqsLista() As IO.FileInfo = TInfoLista.GetFiles("*.lre")
            Array.Sort(TarqsLista, AddressOf OrdemDoNome)
            If TarqsLista.Length > 0 Then
                Dim vNumero As Integer = CInt(Val(Mid(TarqsLista(0).Name, 16, 3)))
                If vNumero = GetRitmoFinal(BRitmo.Value) Then
                    EfeitoMudandoRitmo = False
                    ' EfeitoMudandoRitmo was just cleared, so the pressed image remains only for
                    ' an advance or crossfade in progress.
                    If EfeitoAvançar Or EfeitoMudandoRitmo Or EfeitoCross Then
                        BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
                    Else
                        BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Normal
                    End If
                End If
            End If
        End If

        ' The schedule is checked on every tick while shopping mode or timed jingles are on.
        If ModoShopping = 1 Or ModoVinhetaHorario = 1 Then ChecarModoShopping()
    End Sub

    ''' <summary>
    ''' Loads scheduled spot announcements from Spot.txt. Name slots 0 to 100 are cleared first.
    ''' Every line is read into sArray, and each line that parses, has a weekday above 0 and whose file
    ''' exists in the SPOT folder is handed to LancarShopping3 with the running counter NSound.
    ''' </summary>
    Public Sub CarregarShopping()
        Dim i As Integer = 0
        Do
            EspecialShopping(i) = ""
            EspecialShoppingEnd(i) = ""
            i = i + 1
        Loop Until i > 100
        Dim sArray(0 To 2048) As String
        Dim vDiaS, vCodS1, vHoraS, vArquivoS, vSegundosS, vHoraInicioS, vHoraFinalS, vFinalSemanaS, vDiaSemanaS, vDescricaoS, vClienteS As String
        Dim vHoraInicial, vHoraFinal, vDia As String
        Dim NSound As Integer = 0
        Dim vNumLinhas As Integer = 0
        ' Any exception, including a missing file, ends reading silently; the lines read so far
        ' are still counted in vNumLinhas.
        Try
            Dim vFILE As FileStream
            Dim vSR As StreamReader
            vFILE = New FileStream(APPPath & "\Spot.txt", FileMode.Open, FileAccess.Read)
            'Comecar a ler.
            vSR = New StreamReader(vFILE)
            'Permite ler o arquivo a partir do inicio (caso o texto tenha mais de uma linha)
            vSR.BaseStream.Seek(0, SeekOrigin.Begin)
            'Comeca a ler o arquivo, e adciona ao vetor o conteudo de cada linha
            Do While vSR.Peek() > -1
                sArray(vNumLinhas) = vSR.ReadLine()
                vNumLinhas = vNumLinhas + 1
            Loop
            vSR.Close()

        Catch EX As Exception

        End Try

        If vNumLinhas > 0 Then
            Dim ts As Double
            Dim t As Double
            Dim n As Integer
            Dim s As String
            For i = 0 To vNumLinhas - 1
                ' The output variables are cleared before each line, so every line starts from
                ' empty values.
                vDiaS = ""
                vHoraS = ""
                vDescricaoS = ""
                vArquivoS = ""
                vSegundosS = ""
                vHoraInicioS = ""
                vHoraFinalS = ""
                vFinalSemanaS = ""

                If PegarDados(sArray(i), vDiaS, vHoraS, vDescricaoS, vArquivoS, vSegundosS, 4, vHoraInicioS, vHoraFinalS, vFinalSemanaS) Then
                    ' Val returns 0 for a non-numeric weekday, so such lines are skipped.
                    If Val(vDiaS) > 0 Then
                        If ChecarArquivo(APPPath & "SPOT\" & vArquivoS) Then
                            LancarShopping3(CInt(Val(vDiaS)), vDescricaoS, APPPath & "SPOT\" & vArquivoS, vHoraS, NSound)
                        End If
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Older fixed schedule. It fills slots 0 to 5 with opening, pre-closing and closing messages
    ''' for day types 0 and 1 at fixed hours, then calls LancarShopping2 for codes 1 to 7, starting
    ''' from the next free slot.
    ''' </summary>
    Public Sub CarregarShoppingOld()
        Dim i As Integer = 0
        Do
            EspecialShopping(i) = ""
            EspecialShoppingEnd(i) = ""
            i = i + 1
        Loop Until i > 100
        i = 0
        Dim s As String
        'Coloca no horário correto
        Try
            s = APPPath & "especial\shopping\abertura.mp3"
            ' If the file is missing, the slot's name stays empty from the clearing loop and its
            ' hour and day are not set.
            If My.Computer.FileSystem.FileExists(s) Then
                EspecialShopping(i) = "Abertura"
                EspecialShoppingEnd(i) = s
                EspecialShoppingHora(i) = "10:00:00"
                EspecialShoppingDia(i) = 0
            End If

        Catch ex As Exception

        End Try

        ' Every slot is marked inactive and i advances whether or not the file exists, so each
        ' message always keeps the same slot index.
        EspecialShoppingAtivo(i) = False
        i = i + 1
        'Pré Fechamento
        Try
            s = APPPath & "especial\shopping\prefechamento.mp3"
            If My.Computer.FileSystem.FileExists(s) Then
                EspecialShopping(i) = "Pré Fechamento"
                EspecialShoppingEnd(i) = s
                EspecialShoppingHora(i) = "21:50:00"
                EspecialShoppingDia(i) = 0
            End If

        Catch ex As Exception

        End Try

        EspecialShoppingAtivo(i) = False
        i = i + 1
        'Fechamento
        Try
            s = APPPath & "especial\shopping\fechamento.mp3"
            If My.Computer.FileSystem.FileExists(s) Then
                EspecialShopping(i) = "Fechamento"
                EspecialShoppingEnd(i) = s
                EspecialShoppingHora(i) = "22:00:00"
                EspecialShoppingDia(i) = 0
            End If

        Catch ex As Exception

        End Try
        EspecialShoppingAtivo(i) = False
        i = i + 1


        Try
            s = APPPath & "especial\shopping\abertura.mp3"
            If My.Computer.FileSystem.FileExists(s) Then
                EspecialShopping(i) = "Abertura"
                EspecialShoppingEnd(i) = s
                EspecialShoppingHora(i) = "15:00:00"
                EspecialShoppingDia(i) = 1
            End If

        Catch ex As Exception

        End Try

        EspecialShoppingAtivo(i) = False
        i = i + 1
        'Pré Fechamento
        Try
            s = APPPath & "especial\shopping\prefechamento.mp3"
            If My.Computer.FileSystem.FileExists(s) Then
                EspecialShopping(i) = "Pré Fechamento"
                EspecialShoppingEnd(i) = s
                EspecialShoppingHora(i) = "20:50:00"
                EspecialShoppingDia(i) = 1
            End If

        Catch ex As Exception

        End Try

        EspecialShoppingAtivo(i) = False
        i = i + 1
        'Fechamento
        Try
            s = APPPath & "especial\shopping\fechamento.mp3"
            If My.Computer.FileSystem.FileExists(s) Then
                EspecialShopping(i) = "Fechamento"
                EspecialShoppingEnd(i) = s
                EspecialShoppingHora(i) = "21:00:00"
                EspecialShoppingDia(i) = 1
            End If

        Catch ex As Exception

        End Try
        EspecialShoppingAtivo(i) = False
        i = i + 1

        ' i is 6 here, after the six fixed slots.
        LancarShopping2(1, "11:00:00", "21:50:00", "23:00:00", i)
        LancarShopping2(2, "9:00:00", "22:50:00", "23:00:00", i)
        LancarShopping2(3, "9:00:00", "22:50:00", "23:00:00", i)
        LancarShopping2(4, "9:00:00", "22:50:00", "23:00:00", i)
        LancarShopping2(5, "9:00:00", "22:50:00", "23:00:00", i)
        LancarShopping2(6, "9:00:00", "22:50:00", "23:00:00", i)
        LancarShopping2(7, "9:00:00", "22:50:00", "23:00:00", i)


    End Sub
End Class
