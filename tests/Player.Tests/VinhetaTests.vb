''' <summary>
''' Jingles from the folder and from VH.txt, scheduled spots (Spot.txt and VH.txt's schedule), the
''' Especial window with LancarMensagem, and the emergency message, behind the licence
''' check, on the main form's default instance that these forms and modules reach.
''' </summary>
Public Class VinhetaTests

    ' Form1_Load's jingle set-up: the folder (config lines 37-39), then VH.txt.
    Private Shared Sub CarregarComoNoInicio()
        VinhetaAtu = 0 : PosVinheta = NVinheta : FazerVinheta = False : TocandoVinheta = False : ModoVinheta = 0
        If NVinheta > 0 Then
            Player().CarregarVinhetas()
            FazerVinheta = NumVinhetas > 0
        End If
        Player().CarregarVinhetasNovo()
        PosVinheta = NVinheta
    End Sub

    ' Queues songs 1..n one at a time (list\*.lre and temp\*.mrt), each when the last is taken, and
    ' calls MusicaTocar as Timer1 does at each track's end; returns what started: songs by number,
    ' jingles by name.
    Private Shared Function Tocar(app As String, n As Integer) As List(Of String)
        Dim tocadas As New List(Of String)
        For i = 1 To n
            Enfileirar(i, i, 0.2)
            For k = 1 To 4
                Gravar(Player(), "TocouMusica", False)
                Player().MusicaTocar()
                If Ler(Player(), "TocouMusica") Then tocadas.Add(If(TocandoVinheta, NomeVinheta, CStr(Ler(Player(), "PosMusica"))))
                If Directory.GetFiles(app & "list").Length = 0 Then Exit For
            Next
        Next
        Return tocadas
    End Function

    <Fact> Public Sub VinhetasDaPasta_UmaACadaNVinhetaMusicasEmOrdem()
        Dim pasta = Path.GetTempPath() & "vinhetas-" & Guid.NewGuid().ToString("N")
        Wav(pasta & "/a.wav") : Wav(pasta & "/b.mp3") : File.WriteAllText(pasta & "/leia.txt", "")
        Dim app = Preparar(New Dictionary(Of Integer, String) From {{37, "2"}, {38, pasta}, {39, "0"}})
        CarregarComoNoInicio()
        Dim t = Tocar(app, 7)
        ' In the folder's order, which Mono leaves unsorted: the first again after the last.
        Assert.Equal({"1", "2", t(2), "3", "4", t(5), "5", "6", t(2), "7"}, t)
        Assert.Equal({"a", "b"}, {t(2), t(5)}.OrderBy(Function(x) x))
    End Sub

    <Fact> Public Sub VinhetasDaPasta_Tipo1Embaralha_SoMp3EWav()
        Dim pasta = Path.GetTempPath() & "vinhetas-" & Guid.NewGuid().ToString("N")
        For Each n In {"a.wav", "b.mp3", "c.wav", "d.mp3", "leia.txt"}
            Wav(pasta & "/" & n)
        Next
        Preparar(New Dictionary(Of Integer, String) From {{37, "1"}, {38, pasta}, {39, "1"}})
        CarregarComoNoInicio()
        Assert.Equal(4, NumVinhetas)
        Assert.Equal({"a.wav", "b.mp3", "c.wav", "d.mp3"}, EndVinhetaArq.Take(4).Select(Function(v) Path.GetFileName(v.Replace("\", "/"))).OrderBy(Function(x) x))
    End Sub

    ' VH.txt: publication code, NVinheta, a line not read, then the sections jingles, groups, blocks,
    ' calls and schedule, each closed by ==@FIM@==; every field ends with ";".
    Private Shared Sub VH(app As String, ParamArray linhas As String())
        File.WriteAllLines(app & "VH.txt", {"7", "1", "-"}.Concat(linhas))
    End Sub

    <Fact> Public Sub VHtxt_BlocoDeVinhetaEGrupoACadaNVinhetaMusicas()
        Dim app = Preparar()
        Wav(app & "VH/promo.wav") : Wav(app & "VH/oferta.wav")
        VH(app, "1;Promo;-;-;promo.wav;42;-;-;", "2;Oferta;-;-;oferta.wav;43;-;-;", "==@FIM@==",
           "10;1+2+;", "==@FIM@==", "20;-;-;V1+G10+;", "==@FIM@==", "1;", "==@FIM@==", "==@FIM@==")
        VHGrupoRestante(0) = 0
        CarregarComoNoInicio()
        Dim t = Tocar(app, 3)
        ' After each song: jingle 1, then one of group 10, each of the group once per round.
        Assert.Equal({"1", "Promo COD:42.", t(2), "2", "Promo COD:42.", t(5), "3"}, t)
        Assert.Equal({"Oferta COD:43.", "Promo COD:42."}, {t(2), t(5)}.OrderBy(Function(x) x))
        ' The list was read again after the last block; its calls are not counted twice.
        Assert.Equal(1, VHChamadasNum)
        ' The next round's first jingle finds the same publication: the list stays loaded.
        Enfileirar(4, 4, 0.2)
        Player().MusicaTocar()
        Player().MusicaTocar()
        Assert.Equal("Promo COD:42.", NomeVinheta)
        Assert.Equal({2, 1, 1}, {VHNum, VHNumGrupo, VHBlocoNum})
    End Sub

    <Fact> Public Sub VHtxt_DatasArquivoSeriaisGruposBlocosChamadasEHorarios()
        Dim app = Preparar()
        Wav(app & "VH/um.wav")
        VH(app, "1;Um;-;-;um.wav;41;-;-;", "2;Futura;01/01/2099;-;um.wav;42;-;-;", "3;Vencida;-;01/01/2000;um.wav;43;-;-;",
           "4;Sem arquivo;-;-;falta.wav;44;-;-;", "5;Outra loja;-;-;um.wav;45;0002-002;-;", "6;Esta loja;-;-;um.wav;46;0002-002,0001-001;-;",
           "7;Nao aqui;-;-;um.wav;47;-;0003-003,0001-001;", "8;Vigente;01/01/2000;31/12/2099;um.wav;48;-;-;", "9;Incompleta;-;-;um.wav;49;-;;", "==@FIM@==",
           "10;1+2+6+;", "11;2+3+;", "==@FIM@==",
           "20;-;-;V2+G11+;", "21;-;-;X1+V8+G10+;", "==@FIM@==",
           "1;", "6;", "==@FIM@==",
           "41;0;10:00:00;", "46;3;11:00:00;", "48;25/12/2030;12:00:00;", "42;0;10:00:00;", "41;0;13:00:00;", "==@FIM@==")
        CarregarComoNoInicio()
        Assert.Equal({"Um COD:41.", "Esta loja COD:46.", "Vigente COD:48."}, VHNome.Take(VHNum))
        ' Group 10 keeps the jingles loaded; group 11 has none and block 20 only those, so both go.
        Assert.Equal({1, 1L, 6L}, {VHNumGrupo, VHGrupo(0, 0), VHGrupo(0, 1)})
        Assert.Equal(1, VHSeqNum)
        Assert.Equal("Vigente COD:48.", VHSeqNome(0, 0))
        Assert.Contains(VHSeqNome(0, 1), {"Um COD:41.", "Esta loja COD:46."})
        Assert.True(FazerVinheta)
        Assert.Equal({1L, 6L}, VHChamadas.Take(VHChamadasNum))
        ' Schedule by original code, a line every other slot: "0" every day (3), 1-7 a weekday (11-17),
        ' else a date (2); an unknown code leaves its slot empty.
        Dim slots = Enumerable.Range(0, 5).Select(Function(i) EspecialShopping(2 * i) & "|" & EspecialShoppingDia(2 * i) & "|" & EspecialShoppingHora(2 * i).ToString("HH:mm"))
        Assert.Equal({"Um COD:41.|3|10:00", "Esta loja COD:46.|13|11:00", "Vigente COD:48.|2|12:00", "", "Um COD:41.|3|13:00"}, slots.Select(Function(x) If(x.StartsWith("|"), "", x)))
        Assert.Equal(#12/25/2030#, EspecialShoppingData(4))
        Assert.Equal(1, ModoVinhetaHorario)
    End Sub

    ' Spot.txt lines: weekday (1 Sunday to 7 Saturday);time;description;file in SPOT\;
    Private Shared Function Spot(dia As Integer, hora As Date, nome As String, Optional arquivo As String = "aviso.wav") As String
        Return dia & ";" & hora.ToString("HH:mm:ss") & ";" & nome & ";" & arquivo & ";"
    End Function

    <Fact> Public Sub SpotTxt_EntraNaFilaUmaVezNoHorarioETocaEmSeguida()
        Dim app = Preparar(New Dictionary(Of Integer, String) From {{36, "1"}})
        Wav(app & "SPOT/aviso.wav")
        File.WriteAllLines(app & "Spot.txt", {Spot(Now.DayOfWeek + 1, Now, "Aviso")})
        Player().CarregarShopping()
        For i = 1 To 3
            Evento(Player(), "Timer3_Tick")
        Next
        Assert.Equal(1, NumEspecial)
        Assert.Equal("Aviso", MusicaEspecial(1))
        Player().MusicaTocar() ' fades the music out first
        Player().MusicaTocar()
        Assert.True(TocandoEspecial)
        Assert.EndsWith("SPOT\aviso.wav", Player().WMP3.URL)
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Player().WMP3.playState)
    End Sub

    <Fact> Public Sub Horarios_SoNoDiaENoMinutoDeCadaUm()
        Dim app = Preparar()
        Wav(app & "SPOT/aviso.wav")
        Dim hoje = Now.DayOfWeek + 1
        File.WriteAllLines(app & "Spot.txt", {Spot(0, Now, "Zero"), Spot(hoje, Now, "Sem arquivo", "falta.wav"), Spot(hoje Mod 7 + 1, Now, "Amanha"),
                                              Spot(hoje, Now.AddMinutes(5), "Depois"), Spot(hoje, Now.AddMinutes(-2), "Antes"), Spot(hoje, Now, "Agora")})
        Player().CarregarShopping()
        Assert.Equal({"Amanha", "Depois", "Antes", "Agora", ""}, EspecialShopping.Take(5))
        Player().ChecarModoShopping()
        Assert.Equal({"Agora"}, MusicaEspecial.Skip(1).Take(NumEspecial))
        ' VH.txt's schedule: every day ("0") and on a date.
        Wav(app & "VH/um.wav")
        VH(app, "1;Um;-;-;um.wav;41;-;-;", "==@FIM@==", "==@FIM@==", "==@FIM@==", "==@FIM@==",
           "41;0;" & Now.ToString("HH:mm:ss") & ";", "41;" & Today.ToString("dd/MM/yyyy") & ";" & Now.ToString("HH:mm:ss") & ";",
           "41;" & Today.AddDays(1).ToString("dd/MM/yyyy") & ";" & Now.ToString("HH:mm:ss") & ";", "==@FIM@==")
        Player().CarregarVinhetasNovo()
        Player().ChecarModoShopping()
        Assert.Equal({"Agora", "Um COD:41.", "Um COD:41."}, MusicaEspecial.Skip(1).Take(NumEspecial))
    End Sub

    ' especial\chamadas.txt lines: SAPI;label;text; or MSG|MSGSAPI;label;count;count x (text;start;end;)
    Private Shared Function AbrirEspecial(app As String, ParamArray chamadas As String()) As Especial
        Directory.CreateDirectory(app & "especial")
        File.WriteAllLines(app & "especial/chamadas.txt", chamadas)
        Evento(Player(), "BotaoShopping_Click")
        Return Formas.Especial
    End Function

    <Fact> Public Sub Especial_PresetsVinhetasDoVHtxtETocarAgora()
        Dim app = Preparar()
        Wav(app & "VH/promo.wav")
        VH(app, "1;Promo;-;-;promo.wav;42;-;-;", "==@FIM@==", "==@FIM@==", "==@FIM@==", "1;", "==@FIM@==")
        CarregarComoNoInicio()
        ModoShopping = 1 : ModoLancarVinheta = 1
        Tocar(app, 1)
        Using esp = AbrirEspecial(app, "SAPI;Aviso;Atenção #;", "MSG;Recado;1;Chamando #;i1.wav;f1.wav;")
            Assert.True(esp.PanelShopping.Visible And esp.PanelVinhetas.Visible)
            Assert.Equal({"Aviso", "Recado"}, {esp.ButtonVH1, esp.ButtonVH2, esp.ButtonVH3}.Where(Function(b) b.Visible).Select(Function(b) b.Text))
            Assert.Equal({"Promo COD:42."}, esp.ListVinhetas.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            esp.ListVinhetas.Items(0).Selected = True
            Evento(esp, "ListVinhetas_DoubleClick")
            Assert.Equal({"Promo COD:42."}, MusicaEspecial.Skip(1).Take(NumEspecial))
            Evento(esp, "Button2_Click") ' TOCAR AGORA: the song fades out, then the jingle plays
            Assert.True(Ler(Player(), "EfeitoFade"))
            Player().MusicaTocar()
            Player().MusicaTocar()
            Assert.EndsWith("VH\promo.wav", Player().WMP3.URL)
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Player().WMP3.playState)
        End Using
        ' VH.txt read again after the jingle's end date: it is no longer offered.
        VH(app, "1;Promo;-;01/01/2000;promo.wav;42;-;-;", "==@FIM@==", "==@FIM@==", "==@FIM@==", "1;", "==@FIM@==")
        Player().CarregarVinhetasNovo()
        Using esp = AbrirEspecial(app)
            Assert.Empty(esp.ListVinhetas.Items)
        End Using
    End Sub

    <Fact> Public Sub ChamadasTxt_TiposCamposObrigatoriosEOnzePresets()
        Dim app = Preparar()
        ModoShopping = 1
        Dim validas = Enumerable.Range(1, 9).Select(Function(i) "SAPI;Extra " & i & ";Texto;")
        Using esp = AbrirEspecial(app, {"SAPI;Sem texto;;", "MSG;Zero;0;a;b;c;", "MSG;Incompleta;1;Texto;;f.wav;", "XYZ;Outra;1;",
                                   "sapi;Aviso;Atenção #;", "Msg;Recado;2;Chamando #;i1.wav;f1.wav;Aguarde #;i2.wav;f2.wav;", "MSGSAPI;Hibrido;1;Olá #;i.wav;f.wav;"}.Concat(validas).ToArray())
            Assert.Equal({"Aviso|0|0", "Recado|2|2", "Hibrido|3|1", "Extra 1|0|0"}, Enumerable.Range(0, 4).Select(Function(i) VHMsg(i) & "|" & VHMsgTipo(i) & "|" & VHMsgQ(i)))
            Assert.Equal({"Aguarde #", "i2.wav", "f2.wav"}, {VHMsgD(1, 1), VHMsgIni(1, 1), VHMsgFim(1, 1)})
            ' Eleven kept, ten on buttons.
            Assert.Equal({"Extra 7", "Extra 8"}, {esp.ButtonVH10.Text, VHMsg(10)})
            Assert.False(esp.PanelVinhetas.Visible)
        End Using
    End Sub

    <Fact> Public Sub LancarMensagem_PlacaTextoFaladoEGravacaoEntramNaFilaETocam()
        Dim app = Preparar()
        For Each n In {"placa/inicio.mp3", "placa/fim.mp3", "placa/A.wav", "placa/B.wav", "msg/inimsg.wav", "msg/fimmsg.wav", "msg/i1.wav", "msg/f1.wav"}
            Wav(app & "especial/" & n)
        Next
        Directory.CreateDirectory(app & "especial/msgtemp")
        ModoShopping = 1
        Dim gravado As String
        Using esp = AbrirEspecial(app, "SAPI;Aviso;Atenção #, ao caixa;", "MSG;Recado;1;Chamando;i1.wav;f1.wav;")
            Evento(esp, "Button1_Click") ' plate: only the characters with a clip are spoken
            Dim lm = Formas.LancarMensagem
            lm.TextPlaca.Text = "AB1"
            Evento(lm, "Button1_Click")
            esp.EditLancarMensagem(0)
            lm = Formas.LancarMensagem
            lm.TextPlaca.Text = "Maria"
            Evento(lm, "Button1_Click")
            esp.EditLancarMensagem(1)
            lm = Formas.LancarMensagem
            Assert.False(lm.Button1.Enabled)
            Evento(lm, "CmdGravar_Click")
            Threading.Thread.Sleep(300)
            Evento(lm, "CmdFimGravacao_Click")
            gravado = lm.TextArqGravado.Text
            Evento(lm, "Button1_Click")
        End Using
        Assert.Equal({"Placa: AB", "Placa: AB", "Aviso: Maria", "Recado"}, MusicaEspecial.Skip(1).Take(NumEspecial))
        ' Each clip plays on WMP3 in turn, one per call as each ends; the <SAPI> text goes to espeak-ng,
        ' here a script that keeps what it is given.
        Dim bin = Path.GetTempPath() & "espeak-" & Guid.NewGuid().ToString("N")
        Directory.CreateDirectory(bin)
        Executavel(bin & "/espeak-ng", "cat >> """ & bin & "/falado.txt""")
        Dim caminho = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & caminho)
        Dim tocados As New List(Of String), ultimo = Player().WMP3.URL
        Try
            For k = 1 To 40
                Player().MusicaTocar()
                TocandoEspecial = False
                If Player().WMP3.URL <> ultimo Then tocados.Add(Path.GetFileName(Player().WMP3.URL.Replace("\", "/")) & If(Player().WMP3.playState = WMPLib.WMPPlayState.wmppsPlaying, "", " não toca"))
                ultimo = Player().WMP3.URL
            Next
        Finally
            Environment.SetEnvironmentVariable("PATH", caminho)
        End Try
        Dim g = Path.GetFileName(gravado.Replace("\", "/"))
        Assert.Equal({"inicio.mp3", "A.wav", "B.wav", "fim.mp3", "inicio.mp3", "A.wav", "B.wav", "fim.mp3", "inimsg.wav", "fimmsg.wav",
                      "inimsg.wav", "i1.wav", g, "f1.wav", "i1.wav", g, "f1.wav", "fimmsg.wav"}, tocados)
        Assert.Equal("Atenção Maria, ao caixa", File.ReadAllText(bin & "/falado.txt"))
        Assert.Equal(0, NumEspecial)
    End Sub

    <Fact> Public Sub Emergencia_ComASenhaTocaSobreTudoEnquantoLigada()
        Dim app = Preparar()
        Wav(app & "especial/emergencia.wav", 0.1)
        Tocar(app, 1)
        Dim senha = Formas.FormSenhaEmergencia
        senha.Show()
        senha.Text1.Text = "1234"
        Assert.Equal({"Senha Inválida"}, Dialogos(Sub() Evento(senha, "Button1_Click")))
        senha.Text1.Text = "2013"
        Evento(senha, "Button1_Click")
        Using em = Formas.Emergencia
            Assert.True(em.Visible)
            Evento(em, "Button1_Click")
            Assert.EndsWith("especial\emergencia.wav", Player().WMP3.URL)
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Player().WMP3.playState)
            Assert.True(Ler(Player(), "EfeitoFade"))
            ' While on, the next call after it ends (Timer1 then clears TocandoEspecial) plays it again.
            Enfileirar(2, 2, 0.2)
            Threading.Thread.Sleep(200)
            Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Player().WMP3.playState)
            TocandoEspecial = False
            Player().MusicaTocar()
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Player().WMP3.playState)
            Assert.Single(Directory.GetFiles(app & "list"))
            Evento(em, "Button2_Click")
            Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Player().WMP3.playState)
        End Using
        TocandoEspecial = False
        Player().MusicaTocar()
        Assert.Empty(Directory.GetFiles(app & "list"))
    End Sub

End Class
