''' <summary>
''' Playback behind the licence check, on the media stand-ins: the queue is what the
''' companion program leaves (list\NNNNNN_CCCCCCC_RRR.lre and temp\NNNNNN.mrt, silent audio made
''' here), with the catalogue redb.rdb, and the form's timers run by pumping the message loop.
''' </summary>
Public Class PlaybackTests

    ' An installation (Preparar) with config lines (49: 1 libZPlay, 2 WMP), a catalogue of eight
    ' songs by "Guns N' Roses <i>", 50 downloaded songs and empty list\ and temp\, then a new form as Form1_Load leaves it
    ' past the licence check, with its playback timers on.
    Private Shared Function Ligar(motor As Integer, Optional linhas As Dictionary(Of Integer, String) = Nothing) As NordevoPlayer
        linhas = If(linhas, New Dictionary(Of Integer, String))
        linhas(49) = motor
        If Not linhas.ContainsKey(4) Then linhas(4) = "1000"
        Dim f As New NordevoPlayer
        Preparar(linhas, prontas:=50, f:=f, artista:="Guns N' Roses")
        f.Timer2.Enabled = False
        Gravar(f, "RitmoAtual", f.BRitmo.Value)
        Gravar(f, "VolumeAtual", f.BVolume.Value)
        Gravar(f, "Carregado", True)
        f.ChecarDwlMusicas()
        f.Timer1.Enabled = True
        f.Timer3.Enabled = True
        f.Timer4.Enabled = True
        Return f
    End Function

    ' Pumps the message loop (the form's timers) until ok holds, for at most limite seconds.
    Private Shared Function Ate(ok As Func(Of Boolean), Optional limite As Double = 10) As Boolean
        Dim relogio = Stopwatch.StartNew()
        Do Until ok()
            If relogio.Elapsed.TotalSeconds > limite Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
        Return True
    End Function

    ' Volume, playing flag and position in seconds of channel c (0 or 1) on the engine in use.
    Private Shared Function Canal(f As NordevoPlayer, c As Integer) As (Volume As Integer, Tocando As Boolean, Posicao As Double)
        If SEngine = 0 Then
            Dim z = CType(Ler(f, If(c = 0, "ZPlayer", "ZPlayer2")), libZPlay.ZPlay)
            Dim e, d As Integer, s As New libZPlay.TStreamStatus, t As New libZPlay.TStreamTime
            z.GetPlayerVolume(e, d)
            z.GetStatus(s)
            z.GetPosition(t)
            Return (e, s.fPlay, t.sec)
        End If
        Dim w = If(c = 0, f.WMP, f.WMP2)
        Return (w.settings.volume, w.playState = WMPLib.WMPPlayState.wmppsPlaying, w.controls.currentPosition)
    End Function

    ' A control's own Visible flag: its Visible property also folds in the form's, never shown here.
    Private Shared Function Visivel(c As Control) As Boolean
        Return CBool(GetType(Control).GetField("is_visible", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(c))
    End Function

    Private Shared Function Estado(f As NordevoPlayer) As Integer
        Return CInt(Ler(f, "EstadoPlayer"))
    End Function

    <Theory, InlineData(1), InlineData(2)>
    Public Sub Timer1_TocaAFilaComCrossfade(motor As Integer)
        Using f = Ligar(motor)
            Enfileirar(1, 1, 6, 45)
            Assert.True(Ate(Function() Estado(f) = 2))
            Assert.Equal(If(motor = 1, 0, 1), SEngine)
            Assert.True(Canal(f, 0).Tocando)
            Assert.Empty(Directory.GetFiles(APPPath & "list"))
            Assert.Equal({"0|101|Guns N' Roses 1|Musica 1|45|7,5|70|0001-001"}, Logs("Tipo, Musica, Tag1, Tag3, Ritmo, Vibe, Erro, Serial"))
            Enfileirar(2, 2, 3)
            ' Near the end of the first song Timer1 starts the second on the other channel, silent,
            ' and Timer4 crossfades the two over line 4's 1000 ms.
            Assert.True(Ate(Function() CBool(Ler(f, "EfeitoCross"))))
            Assert.Equal(1, Ler(f, "CanalAtual"))
            Assert.True(Canal(f, 1).Tocando)
            Assert.Empty(Directory.GetFiles(APPPath & "list"))
            Assert.True(Ate(Function() CInt(Ler(f, "TempoCrossAtual")) <= 600 OrElse Not CBool(Ler(f, "EfeitoCross"))))
            Assert.InRange(Canal(f, 1).Volume, 1, 69)
            Assert.InRange(Canal(f, 0).Volume, 0, 69)
            Assert.True(Ate(Function() Not CBool(Ler(f, "EfeitoCross"))))
            Assert.Equal(70, Canal(f, 1).Volume)
            Assert.False(Canal(f, 0).Tocando)
            Assert.Equal({"0|101", "0|102"}, Logs())
        End Using
    End Sub

    ' The queue is taken in name order, as Windows lists the folder, whatever order the files came in.
    <Fact>
    Public Sub MusicaAvancar_FilaSegueAOrdemDosNomes()
        Using f = Ligar(2)
            For n = 5 To 1 Step -1
                Enfileirar(n, n, 30)
            Next
            Assert.True(Ate(Function() Estado(f) = 2))
            f.MusicaAvancar()
            Assert.Equal({"0|101", "0|102"}, Logs().Where(Function(l) l.StartsWith("0|")))
        End Using
    End Sub

    <Theory, InlineData(1), InlineData(2)>
    Public Sub BotoesETeclas_PausaRetomaAvancaEPula(motor As Integer)
        Using f = Ligar(motor, New Dictionary(Of Integer, String) From {{42, "10"}})
            f.BVolume.Value = 20
            Enfileirar(1, 1, 30)
            Assert.True(Ate(Function() Estado(f) = 2))
            Enfileirar(2, 2, 30)
            ' Pause fades the channel out and pauses it there; the play/pause key resumes it and
            ' Timer3 gives the volume back.
            Evento(f, "BotaoPause_Click")
            Assert.True(CBool(Ler(f, "EfeitoFade")))
            Assert.True(Ate(Function() Estado(f) = 3))
            Dim parado = Canal(f, 0)
            Assert.Equal(0, parado.Volume)
            Assert.False(parado.Tocando)
            f.RectangleShape1.OnKeyDown(New KeyEventArgs(Keys.MediaPlayPause))
            Assert.Equal(2, Estado(f))
            Assert.True(Canal(f, 0).Tocando)
            Assert.InRange(Canal(f, 0).Posicao, parado.Posicao, parado.Posicao + 1)
            Assert.True(Ate(Function() Canal(f, 0).Volume = 20))
            ' Fast-forward by line 42's seconds.
            Dim antes = Canal(f, 0).Posicao
            f.MusicaFF()
            Assert.InRange(Canal(f, 0).Posicao - antes, 9, 11)
            ' Skip: the button, then the next-track key, each crossfade into the next queue file.
            Evento(f, "BotaoAvancar_Click")
            Assert.Equal(1, Ler(f, "CanalAtual"))
            Assert.True(Canal(f, 1).Tocando)
            Assert.True(Ate(Function() Not CBool(Ler(f, "EfeitoCross"))))
            Enfileirar(3, 3, 30)
            f.RectangleShape1.OnKeyDown(New KeyEventArgs(Keys.MediaNextTrack))
            Assert.Equal(0, Ler(f, "CanalAtual"))
            Assert.Empty(Directory.GetFiles(APPPath & "list"))
            Assert.Equal({"0|101", "1|101", "2|101", "3|101", "0|102", "3|102", "0|103"}, Logs())
        End Using
    End Sub

    <Fact>
    Public Sub BotoesAprovadoEQuarentena_AprovaEQuarentenaUmaVezPorMusica()
        Using f = Ligar(2)
            Enfileirar(1, 1, 30)
            Assert.True(Ate(Function() Estado(f) = 2))
            Enfileirar(2, 2, 30)
            Evento(f, "BotaoAprovado_Click")
            Evento(f, "BotaoAprovado_Click")
            Assert.Equal("Música Aprovada", f.LabelButao.Text)
            Assert.True(Visivel(f.LabelButao))
            Evento(f, "BotaoQuarentena_Click")
            Evento(f, "BotaoQuarentena_Click")
            Assert.Equal("Música em Quarentena", f.LabelButao.Text)
            Assert.True(f.Timer6.Enabled)
            Evento(f, "Timer6_Tick")
            Assert.False(Visivel(f.LabelButao))
            f.MusicaAvancar()
            Evento(f, "BotaoAprovado_Click")
            Assert.Equal({"0|101", "4|101", "5|101", "3|101", "0|102", "4|102"}, Logs())
        End Using
    End Sub

    <Theory, InlineData(1), InlineData(2)>
    Public Sub BVolume_VolumeDoCanalEPainel(motor As Integer)
        Using f = Ligar(motor)
            Enfileirar(1, 1, 30)
            Assert.True(Ate(Function() Estado(f) = 2))
            f.BVolume.Value = 40
            Assert.Equal(40, Canal(f, 0).Volume)
            Assert.Equal(40, f.WMP3.settings.volume)
            Evento(f, "BotaoVolume_MouseEnter")
            Assert.True(Visivel(f.PainelVolume))
            Evento(f, "BotaoVolume_MouseLeave")
            Assert.True(Ate(Function() Not Visivel(f.PainelVolume), 3))
            Assert.Equal(40, Canal(f, 0).Volume)
        End Using
    End Sub

    <Fact>
    Public Sub BRitmo_RitmoManualEPorHorario()
        ' Lines 14-15: Timer7 steps 20 every minute; 40-41: the rhythm range 20-80; ritmo.ini: 8 all day.
        Using f = Ligar(2, New Dictionary(Of Integer, String) From {{14, "1"}, {15, "20"}, {40, "20"}, {41, "80"}})
            File.WriteAllLines(APPPath & "ritmo.ini", Enumerable.Repeat("8", 48))
            f.AbrirConfig(1)
            Enfileirar(1, 1, 30)
            Assert.True(Ate(Function() Estado(f) = 2))
            Evento(f, "Label4_Click")
            Assert.Equal(60, f.BRitmo.Value)
            Assert.True(Ate(Function() Not f.Timer2.Enabled, 3))
            Assert.Equal("56", File.ReadAllText(APPPath & "ritmo.rer"))
            Assert.Equal(60000, f.Timer7.Interval)
            For i = 1 To 3
                Evento(f, "Label3_Click")
            Next
            Assert.True(Ate(Function() Not f.Timer2.Enabled, 3))
            Assert.Equal("38", File.ReadAllText(APPPath & "ritmo.rer"))
            ' Timer7 moves the slider towards 80 without passing it, and logs nothing.
            Dim passos As New List(Of Integer)
            For i = 1 To 4
                Evento(f, "Timer7_Tick")
                passos.Add(f.BRitmo.Value)
            Next
            Assert.Equal({50, 70, 80, 80}, passos)
            Assert.True(Ate(Function() Not f.Timer2.Enabled, 3))
            Assert.Equal("68", File.ReadAllText(APPPath & "ritmo.rer"))
            Assert.Equal({"0|101", "8|101", "8|101"}, Logs())
        End Using
    End Sub

    <Theory, InlineData(1), InlineData(2)>
    Public Sub Labels_MostraAtualAnteriorCapaRelogioERestante(motor As Integer)
        Using f = Ligar(motor)
            Enfileirar(1, 1, 30)
            Assert.True(Ate(Function() Estado(f) = 2))
            Assert.Equal({"GUNS N' ROSES 1", "Musica 1"}, {f.LabelArtista.Text, f.LabelMusica.Text})
            Enfileirar(2, 2, 20)
            Directory.CreateDirectory(APPPath & "alb")
            Using capa As New Bitmap(7, 5), arquivo = File.Create(APPPath & "alb\0000102.jpg")
                capa.Save(arquivo, Imaging.ImageFormat.Jpeg)
            End Using
            f.MusicaAvancar()
            Assert.Equal({"GUNS N' ROSES 2", "Musica 2", "GUNS N' ROSES 1", "Musica 1"}, {f.LabelArtista.Text, f.LabelMusica.Text, f.LabelArtista2.Text, f.LabelMusica2.Text})
            Assert.Equal(7, f.HAlbum1.BackgroundImage.Width)
            Assert.True(Ate(Function() f.LabelDur.Text <> "", 3))
            Assert.Matches("^-0:(19|20)$", f.LabelDur.Text)
            Assert.Contains(f.LabelData.Text, {Format(Now.AddSeconds(-2), "dd/MM | HH:mm"), Format(Now, "dd/MM | HH:mm")})
            ' Rows 2 and 3, both long and both under the mouse, scroll together, a step every fourth
            ' tick: by text (GirarLabels01) and by position (GirarLabels02, Timer4's).
            Dim nome = "GUNS N' ROSES AND A VERY LONG GUEST LIST"
            Gravar(f, "NomeArtista", New String() {"", nome, nome})
            Gravar(f, "EfeitoLabelArtista2", True) : Gravar(f, "EfeitoLabelArtista3", True)
            Gravar(f, "EfeitoLabelArtistaDur2", 0) : Gravar(f, "EfeitoLabelArtistaPos2", 1)
            For i = 1 To 9
                f.GirarLabels01()
            Next
            Assert.Equal({Mid(nome, 2), Mid(nome, 2)}, {f.LabelArtista2.Text, f.LabelArtista3.Text})
            For Each l In {f.LabelArtista2, f.LabelMusica2, f.LabelArtista3, f.LabelMusica3}
                l.Text = nome
                l.Left = 100
            Next
            Gravar(f, "EfeitoLabelArtistaDur2", 0)
            For i = 1 To 9
                f.GirarLabels02()
            Next
            Assert.Equal({94, 94, 94, 94}, {f.LabelArtista2.Left, f.LabelMusica2.Left, f.LabelArtista3.Left, f.LabelMusica3.Left})
        End Using
    End Sub

    ' The name's fields: characters 1-6 name the audio in temp\, 8-14 the song, 16-18 the rhythm,
    ' and a date and time from character 20 make the song join in progress.
    <Fact>
    Public Sub NomeDaFila_CamposEInicioMarcado()
        Using f = Ligar(1)
            f.Timer1.Enabled = False
            Enfileirar(7, 3, 30, 5, "_" & Format(Now.AddSeconds(-12), "dd,MM,yyyy HH;mm;ss"))
            f.MusicaTocar()
            Assert.Equal({103L, 5, 7L}, {Ler(f, "MusicaTocando"), Ler(f, "MusicaTocandoRitmo"), Ler(f, "PosMusica")})
            Assert.InRange(Canal(f, 0).Posicao, 11, 13)
            Assert.Equal({"0|103|5"}, Logs("Tipo, Musica, Ritmo"))
            ' Crossfaded in on either channel, a marked song joins in progress too.
            Enfileirar(8, 4, 30, 5, "_" & Format(Now.AddSeconds(-15), "dd,MM,yyyy HH;mm;ss"))
            f.MusicaTocar()
            Assert.InRange(Canal(f, 1).Posicao, 14, 16)
            Enfileirar(9, 5, 30, 5, "_" & Format(Now.AddSeconds(-18), "dd,MM,yyyy HH;mm;ss"))
            f.MusicaTocar()
            Assert.Equal(0, Ler(f, "CanalAtual"))
            Assert.InRange(Canal(f, 0).Posicao, 17, 19)
        End Using
    End Sub

    ' Lines 33-34 give the opening hours, lines 57-70 one pair per weekday from Sunday, which takes
    ' the place of the general pair on its day; below 50 downloaded songs the player waits for Play.
    <Fact>
    Public Sub PortoesDeHorarioEDeDownload()
        Dim aberto = {"00:00:00", "23:59:59"}, fechado = {Format(Now.AddHours(12), "HH:mm:ss"), Format(Now.AddHours(12), "HH:mm:ss")}
        Dim hoje = 57 + 2 * Now.DayOfWeek
        Dim casos As (Geral As String(), Dia As String(), Toca As Boolean)() = {(fechado, {"", ""}, False), (fechado, aberto, True), (aberto, fechado, False)}
        For Each caso In casos
            Using f = Ligar(2, New Dictionary(Of Integer, String) From {{33, caso.Geral(0)}, {34, caso.Geral(1)}, {hoje, caso.Dia(0)}, {hoje + 1, caso.Dia(1)}})
                f.Timer1.Enabled = False
                Enfileirar(1, 1, 30)
                f.MusicaTocar()
                Assert.Equal(caso.Toca, Estado(f) = 2)
                Assert.Equal(caso.Toca, Directory.GetFiles(APPPath & "list").Length = 0)
            End Using
        Next
        Using f = Ligar(2)
            f.Timer1.Enabled = False
            File.Delete(APPPath & "mre\0000150.mre")
            f.ChecarDwlMusicas()
            Assert.Equal("Esperando download. Por favor, aguarde. 49 músicas baixadas.", f.LabelDwl.Text)
            Enfileirar(1, 1, 30)
            f.MusicaTocar()
            Assert.Equal(9, Estado(f))
            File.WriteAllText(APPPath & "mre\0000150.mre", "")
            Evento(f, "Timer8_Tick")
            Assert.Equal("O player está pronto. Clique no Play para tocar", f.LabelDwl.Text)
            Assert.False(f.Timer8.Enabled)
            Evento(f, "BotaoPause_Click")
            f.MusicaTocar()
            Assert.Equal(2, Estado(f))
        End Using
    End Sub

    <Fact>
    Public Sub CurvasDeCrossfadeERitmo()
        Using f As New NordevoPlayer
            f.BVolume.Value = 80
            TempoCross = 2000
            ' Timer4 passes the crossfade time still to go: the outgoing channel (0) falls from the
            ' slider's value to 0 while the incoming one (1) rises.
            Dim curva = Function(t As Double) {f.GetVolumeCross(0, t), f.GetVolumeCross(1, t)}
            Assert.Equal({80, 0}, curva(2))
            Assert.Equal({20, 60}, curva(0.5))
            Assert.Equal({0, 80}, curva(0))
            TempoCross = 0
            Assert.Equal({0, 80}, curva(-0.1))
        End Using
        ' The slider's 0-100 is mapped onto lines 40-41's range.
        BRitmoIni = 20 : BRitmoFim = 80
        Assert.Equal({20, 62, 80}, {GetRitmoFinal(0), GetRitmoFinal(70), GetRitmoFinal(100)})
        BRitmoIni = 0 : BRitmoFim = 100
    End Sub

    <Fact>
    Public Sub VibeDasTags()
        Using f As New NordevoPlayer
            Dim casos As New Dictionary(Of String, Double) From {
                {"7", 7}, {"Rápida;", 9}, {"Normal;Rápida;", 7}, {"Lenta;Normal;", 3}, {"Nacional", -1},
                {"Calmo;Animado;", 5}, {"Calmo;Animado;Sexy;", 6}, {"Relax;", -1}, {"Animado;Pista", 9}, {"Outra;", 0}, {"", 0}}
            For Each c In casos
                Assert.True(c.Value = f.GetCorresp(c.Key), c.Key)
            Next
            ' GetVibe averages the scores of tag columns 19 and 25.
            Dim tags = CType(Ler(f, "Tags"), String(,))
            tags(3, 19) = "Rápida;"
            tags(3, 25) = "Calmo;Relax;"
            Assert.Equal(4.5, f.GetVibe(3))
        End Using
    End Sub

End Class
