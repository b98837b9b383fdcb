''' <summary>
''' Settings (tools button, FormSenha, Config saving config.ini and ritmo.ini for the player to
''' read back) and the video window (Video playing test clips and a special block), behind the
''' licence.
''' </summary>
Public Class ConfigTests

    ' A tiny MP4 whose header gives its length of 1 s: ftyp, then moov with an mvhd (timescale 1000).
    Private Shared Sub Clip(arquivo As String)
        Dim b As New List(Of Byte)
        Dim caixa = Sub(nome As String, tam As Integer) b.AddRange(BitConverter.GetBytes(tam).Reverse().Concat(Text.Encoding.ASCII.GetBytes(nome)))
        caixa("ftyp", 16) : b.AddRange(Text.Encoding.ASCII.GetBytes("isom")) : b.AddRange(New Byte(3) {})
        caixa("moov", 116) : caixa("mvhd", 108)
        Dim corpo(99) As Byte ' version, flags, creation, modification, timescale, duration, ...
        BitConverter.GetBytes(1000).Reverse().ToArray().CopyTo(corpo, 12)
        BitConverter.GetBytes(1000).Reverse().ToArray().CopyTo(corpo, 16)
        b.AddRange(corpo)
        Directory.CreateDirectory(Path.GetDirectoryName(arquivo))
        File.WriteAllBytes(arquivo, b.ToArray())
    End Sub

    <Fact> Public Sub BotaoFerramentas_SoComASenhaAbreConfig_QueSalvaOQueOPlayerLe()
        NovaInstalacao()
        Liberar()
        TipoFundo = 0
        Player().AbrirConfig(1)
        Dim senha = "errada"
        Dim digitar = Sub(f As Form)
                          Dim s = DirectCast(f, FormSenha)
                          s.Text1.Text = senha : s.Button1.PerformClick()
                          If s.Visible Then s.Button2.PerformClick()
                      End Sub
        Assert.Equal({"Senha Inválida"}, Dialogos(Sub() Evento(Player(), "BotaoFerramentas_Click"), digitar))
        Assert.Empty(Application.OpenForms.OfType(Of Config)())
        senha = "readmin1234"
        Assert.Empty(Dialogos(Sub() Evento(Player(), "BotaoFerramentas_Click"), digitar))
        Dim c = Application.OpenForms.OfType(Of Config)().Single()
        Dim fundo = c.Skin.BackgroundImage
        c.List1.SelectedItem = "Roxo"
        Assert.NotSame(fundo, c.Skin.BackgroundImage) ' the skin list previews its background
        Assert.Equal({"FormSerial"}, Dialogos(Sub() Evento(c, "Button3_Click"))) ' Renovar
        Evento(c, "Button4_Click")
        Formas.ConfigPosVideo.VideoX.Value = 55 : Formas.ConfigPosVideo.VideoW.Value = 410
        Assert.Equal({55, 410}, {Formas.Video.Left, Formas.Video.Width})
        Formas.ConfigPosVideo.Close()
        c.NomeEmpresa.Text = "Loja Teste"
        c.OpFundo2.Checked = True
        c.BlocoEspecialIntervalo.Text = "15"
        c.VideoX.Text = "55" : c.VideoW.Text = "320" : c.VideoH.Text = "240" ' a size, so no window of no size is left open for later tests
        c.CheckMouse.Checked = True
        c.textHoraIni7.Text = "8:5"
        c.NRitmo5.Value = 9
        Assert.Equal({"Algumas alterações só terão efeito ao reiniciar o player"}, Dialogos(Sub() c.Button1.PerformClick()))
        Assert.Equal({"True", "Loja Teste", "1"}, {CStr(c.IsDisposed), Player().Label1.Text, CStr(SumirMouse)})
        TipoFundo = 0 : SumirMouse = 0 : MRitmo(0, 4) = 0
        Player().AbrirConfig(1)
        Assert.Equal({"Loja Teste", "Roxo", "1", "15", "55", "1", "08:05:00", "9"},
                     {Player().Label1.Text, tSkin, CStr(TipoFundo), CStr(BlocoEspecialInt), CStr(VideoPosX), CStr(SumirMouse), CStr(DHoraIniD(6)), CStr(MRitmo(0, 4))})
    End Sub

    <Fact> Public Sub Config_LinhasNasPosicoesQueOPlayerLeEQueConfigRegrava()
        Dim linhas = New Dictionary(Of Integer, String) From {{1, "Loja Linhas"}, {2, "Laranja"}, {4, "6"}, {5, "0"}, {6, "1"}, {7, "2"}, {8, "fundo"}, {9, "1"}, {10, "3"},
            {11, "especial"}, {12, "15"}, {13, "3"}, {14, "30"}, {15, "2"}, {16, "-20"}, {17, "4"}, {18, "5"}, {19, "10"}, {20, "20"}, {21, "1"}, {22, "640"},
            {23, "360"}, {24, "1"}, {25, "0"}, {26, "0"}, {27, "c:\xml\radio.xml"}, {28, "7"}, {29, "8"}, {30, "1"}, {31, "1"}, {32, "2"}, {33, "08:05:00"},
            {34, "22:30:00"}, {35, "-10"}, {36, "0"}, {37, "12"}, {38, "vinhetas"}, {39, "1"}, {40, "10"}, {41, "90"}, {42, "9"}, {43, "0"}, {44, "fundo.png"},
            {45, "2"}, {46, "A"}, {47, "B"}, {48, "C"}, {49, "1"}, {50, "0"}, {51, "0"}, {52, "0"}, {53, "0"}, {54, "-5"}, {55, "60"}, {56, "1"}, {71, "1"}}
        For i = 57 To 70
            linhas(i) = Format(i - 50, "00") & ":00:00"
        Next
        NovaInstalacao(linhas)
        Dim escrito = File.ReadAllLines(IniPath & "/config.ini")
        Player().AbrirConfig(1)
        Assert.Equal({"Loja Linhas", "Laranja", "6", "2", "fundo\", "3", "15", "-20", "5", "1", "360", "1", "c:\xml\radio.xml", "1", "2", "22:30:00", "-10",
                      "vinhetas\", "1", "90", "9", "fundo.png", "2", "0", "-5", "1", "07:00:00", "20:00:00", "1"},
                     {Player().Label1.Text, tSkin, CStr(TempoCross), CStr(BlocoFundoTipo), EndBlocoFundo, CStr(BlocoEspecialTipo), CStr(BlocoEspecialInt), CStr(CBalance),
                      CStr(BlocoEspecialNVS), CStr(VideoFull), CStr(VideoTamY), CStr(VideoCJanela), EndXML, CStr(SumirMouse), CStr(EnvioLogsAuto), CStr(DHoraFim),
                      CStr(VideoVolume), EndVinheta, CStr(TipoVinheta), CStr(BRitmoFim), CStr(BAvançarSeg), ImagemFundo, CStr(CModoAi), CStr(SEngine),
                      CStr(AjusteVinheta), CStr(CDesabilitarAvancarV), CStr(DHoraIniD(0)), CStr(DHoraFimD(6)), CStr(CDesabilitarBotao)})
        ' Config loads the same file into its controls and saves it back line for line.
        Using c As New Config
            Dialogos(Sub() c.ShowDialog(), Sub(f) c.Button1.PerformClick())
        End Using
        Assert.Equal(escrito, File.ReadAllLines(IniPath & "/config.ini"))
        Assert.Equal(escrito, File.ReadAllLines(APPPath & "config.ini"))
        ' A start time that is no time fails the save after every line is written; the file keeps them all.
        Using c As New Config
            Dialogos(Sub() c.ShowDialog(), Sub(f)
                                                 c.textHoraIni.Text = "oito"
                                                 c.Button1.PerformClick()
                                             End Sub)
        End Using
        escrito(32) = "oito"
        Assert.Equal(escrito, File.ReadAllLines(IniPath & "/config.ini"))
        NovaInstalacao()
        Player().AbrirConfig() ' back to a fresh installation's settings
    End Sub

    <Fact> Public Sub Video_TocaOFundoEEntraESaiDoBlocoEspecial()
        Dim raiz = Path.Combine(Path.GetTempPath(), "video-" & Guid.NewGuid().ToString("N"))
        For Each n In {"fundo/a", "fundo/b", "especial/INICIO", "especial/COMERCIALINI1", "especial/clipe1", "especial/COMERCIALFIM1", "especial/FIM"}
            Clip(raiz & "/" & n & ".mp4")
        Next
        NovaInstalacao(New Dictionary(Of Integer, String) From {{5, "1"}, {6, "1"}, {7, "0"}, {8, raiz & "/fundo"}, {9, "1"}, {10, "0"}, {11, raiz & "/especial"},
            {12, "1"}, {13, "1"}, {17, "1"}, {18, "1"}, {19, "30"}, {20, "40"}, {22, "320"}, {23, "240"}, {31, "1"}, {32, "2"}})
        Liberar()
        Dim cursor = Function() CLng(GetType(Win32).GetField("ContadorCursor", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
        Dim antes = cursor()
        Player().AbrirConfig()
        Dim v = Formas.Video
        Assert.Equal({30, 40, 320, 240}, {v.Left, v.Top, v.Width, v.Height})
        Assert.Equal(antes - 1, cursor()) ' line 31 hides the pointer
        Assert.Equal(60000, Player().Timer5.Interval) ' a block every minute, here shortened
        Player().Timer5.Interval = 2500
        Dim vol = v.AjusteVolumeVideo()
        Dim tocados As New List(Of String), ate = Now.AddSeconds(30)
        Do Until tocados.Contains("FIM.mp4@" & vol) AndAlso tocados.Last().EndsWith("@0") OrElse Now > ate
            Application.DoEvents() : Threading.Thread.Sleep(10)
            If IrModoEspecial Then Player().EntrarModoEspecial() ' as the player's tick does once its song stops
            Dim u = v.WMPVideo.URL.Split("/"c, "\"c).Last() & "@" & v.WMPVideo.settings.volume
            If v.WMPVideo.playState = WMPLib.WMPPlayState.wmppsPlaying AndAlso (tocados.Count = 0 OrElse tocados.Last() <> u) Then tocados.Add(u)
        Loop
        Dim i = tocados.IndexOf("INICIO.mp4@" & vol)
        Assert.Equal({"a.mp4@0", "b.mp4@0"}, tocados.Take(2)) ' name order
        Assert.Equal({"INICIO", "COMERCIALINI1", "clipe1", "COMERCIALFIM1", "FIM"}.Select(Function(n) n & ".mp4@" & vol), tocados.Skip(i).Take(5))
        Assert.Contains(tocados(i + 5), {"a.mp4@0", "b.mp4@0"})
        Assert.Equal(0, ModoEspecial)
        v.FullScreenToolStripMenuItem.PerformClick()
        Assert.Equal({True, False}, {v.WMPVideo.fullScreen, v.MenuStrip1.Visible})
        Assert.Equal(FormBorderStyle.None, v.FormBorderStyle) ' maximizing needs a window manager, which Xvfb lacks
        Player().Timer5.Enabled = False
        v.Close()
        Assert.Equal(antes, cursor())
        ' With no size saved (lines 22 and 23 blank) Mono makes the window taller than GDI+ can draw; its player still paints.
        NovaInstalacao(New Dictionary(Of Integer, String) From {{5, "1"}})
        Dim erros As New List(Of Exception)
        Dim anotar As Threading.ThreadExceptionEventHandler = Sub(o, e) erros.Add(e.Exception)
        AddHandler Application.ThreadException, anotar
        Player().AbrirConfig()
        For i = 1 To 20
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Next
        Formas.Video.WMPVideo.Refresh()
        RemoveHandler Application.ThreadException, anotar
        Formas.Video.Close()
        Assert.Empty(erros)
    End Sub

    <Fact> Public Sub Video_BlocosRodamCadaGrupoEUmClipeSoSeEmbaralha()
        Dim esp = NovaInstalacao().TrimEnd("\"c) & "/especial/"
        For Each n In {"INICIO", "COMERCIALINI1", "COMERCIALINI2", "clipe1", "clipe2", "clipe3", "COMERCIALFIM1", "COMERCIALFIM2", "FIM", "um/so"}
            Clip(esp & n & ".mp4")
        Next
        EndBlocoEspecial = esp : BlocoEspecialTipo = 0 : BlocoEspecialNVE = 1 : BlocoEspecialNV = 2 : BlocoEspecialNVS = 1 : ModoDebug = False
        Using v As New Video
            v.CarregarVideosEspecial()
            Dim bloco = Function()
                            v.EntrarModoEspecial()
                            Return DirectCast(Ler(v, "EndVideoEsp2"), String()).Take(CInt(Ler(v, "NumVideosEsp2"))).Select(Function(a) Path.GetFileNameWithoutExtension(a)).ToArray()
                        End Function
            Dim b1 = bloco(), b2 = bloco()
            ' INICIO, one COMERCIALINI, two clips, one COMERCIALFIM, FIM; each limited group goes on where the last block stopped.
            Assert.Equal({"INICIO", "COMERCIALINI", "COMERCIALFIM", "FIM", "6"}, {b1(0), b1(1).Remove(12), b1(4).Remove(12), b1(5), CStr(b1.Length)})
            Assert.Equal({True, True, True}, {b1(1) <> b2(1), b1(4) <> b2(4), b2(3) = b1(2)})
            Assert.Equal(3, {b1(2), b1(3), b2(2)}.Distinct().Count())
            ' Shuffling a folder of one clip plays it again instead of looking for another first clip.
            EndBlocoFundo = esp & "um/" : BlocoFundoTipo = 1
            v.CarregarVideosFundo()
            Assert.True(Threading.Tasks.Task.Run(Sub() v.VideoTocar()).Wait(5000))
            Assert.EndsWith("so.mp4", v.WMPVideo.URL)
            ' Taco lists with fewer clips than the last picks they avoid: three commercials and one music clip in the
            ' background, two commercials and one comedy clip in the special blocks, each taken in turn.
            EndBlocoFundo = esp & "taco/" : BlocoEspecialTipo = 2
            For Each n In {"c1", "c2", "c3", "tacomusic/m1", "tacocomercial/k1", "tacocomercial/k2", "tacorir/r1", "tacorir/r1/r1b", "tacoabertura/a", "tacosaida/s"}
                Clip(EndBlocoFundo & n & ".mp4")
            Next
            v.CarregarVideosTaco()
            Assert.True(Threading.Tasks.Task.Run(Sub()
                                                     v.NovaSequenciaVideoTaco()
                                                     v.NovaSequenciaVideoTacoEsp()
                                                 End Sub).Wait(5000))
            Dim nomes = Function(lista As String, conta As String) DirectCast(Ler(v, lista), String()).Take(CInt(Ler(v, conta))).Select(Function(a) Path.GetFileNameWithoutExtension(a.Split("/"c, "\"c).Last())).ToArray()
            Dim fundo = nomes("EndVideo", "NumVideos")
            Assert.Equal({"6", "m1", "m1", "3"}, {CStr(fundo.Length), fundo(2), fundo(5), CStr({fundo(0), fundo(1), fundo(3)}.Distinct().Count())})
            Assert.NotEqual(fundo(3), fundo(4))
            Dim blocos = nomes("EndVideoEsp2", "NumVideosEsp2")
            Assert.Equal({"12", "r1", "r1b", "FINAL", "2"}, {CStr(blocos.Length), blocos(8), blocos(9), blocos(11), CStr({blocos(1), blocos(7)}.Distinct().Count())})
            ' With two clips of a kind, a repeat pick still differs from the last one: five commercials and two music
            ' clips in the background (music at slots 2, 5, 8), two commercials and three comedy clips in the blocks.
            For Each n In {"c4", "c5", "tacomusic/m2", "tacorir/r2", "tacorir/r2/r2b", "tacorir/r3", "tacorir/r3/r3b"}
                Clip(EndBlocoFundo & n & ".mp4")
            Next
            v.CarregarVideosTaco()
            For i = 1 To 8
                Assert.True(Threading.Tasks.Task.Run(Sub()
                                                         v.NovaSequenciaVideoTaco()
                                                         v.NovaSequenciaVideoTacoEsp()
                                                     End Sub).Wait(5000))
                fundo = nomes("EndVideo", "NumVideos") : blocos = nomes("EndVideoEsp2", "NumVideosEsp2")
                Assert.Equal({"9", "18"}, {CStr(fundo.Length), CStr(blocos.Length)})
                Assert.NotEqual(fundo(5), fundo(8))
                Assert.NotEqual(blocos(7), blocos(13))
            Next
        End Using
    End Sub

End Class
