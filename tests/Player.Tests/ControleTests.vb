''' <summary>
''' Behind the licence: remote commands (controle\*.cre, Timer10),
''' radio mode (ListaMusicas, EndXML\NNNN.sdf), the jukebox file, the playlist window (ModoQualidade),
''' DJ folders, the debug window and the helpers Timer9 starts. FecharPlayer ends with End, which would
''' end the test runner: it is checked by hand.
''' </summary>
Public Class ControleTests
    Implements IDisposable

    <Fact> Public Sub Controle_ExecutaCadaComandoEApagaOArquivo()
        ' Preparar's default catalogue has eight songs, with codes 101 to 108. Its timers are left
        ' off, so every tick in this test is fired by hand with Evento.
        Dim dir = Preparar(New Dictionary(Of Integer, String) From {{4, "3000"}})
        ' Item 101 holds song 1 (code 101). Item 102 is queued only after playback starts, so
        ' "avancar" has a next file to skip to.
        Enfileirar(101, 1)
        Player().MusicaTocar()
        Enfileirar(102, 2)
        ' Each command is the file's first line, with any argument on the second. The decimal
        ' arguments use a comma: "0,7" and "0,3" land on the sliders as 70 and 30.
        For Each comando In {"aprovado", "negado", "avancar", "play", "ritmo" & vbCrLf & "0,7", "volume" & vbCrLf & "0,3"}
            File.WriteAllText(dir & "controle\remoto.cre", comando & vbCrLf)
            Evento(Player(), "Timer10_Tick")
            ' The command is the assertion message, so a file left behind names the command that
            ' kept it.
            Assert.False(File.Exists(dir & "controle\remoto.cre"), comando)
        Next
        ' Played 101, approved, quarantined, skipped to 102 (played), then paused.
        Assert.Equal({"0|101", "4|101", "5|101", "3|101", "0|102", "1|102"}, Logs())
        Assert.Equal(70, Player().BRitmo.Value)
        ' Timer2 and TimerVol were off after Preparar, so their being on shows that the ritmo and
        ' volume commands started them.
        Assert.True(Player().Timer2.Enabled)
        Assert.Equal(30, Player().BVolume.Value)
        Assert.True(Player().TimerVol.Enabled)
        ' A command that fails goes too, and the files after it still run.
        File.WriteAllText(dir & "controle\a.cre", "ritmo" & vbCrLf & "rápido" & vbCrLf)
        File.WriteAllText(dir & "controle\b.cre", "volume" & vbCrLf & "0,5" & vbCrLf)
        ' Two ticks empty the folder. "rápido" is no number, yet a.cre is deleted all the same,
        ' and b.cre's volume still arrives as 50.
        Evento(Player(), "Timer10_Tick")
        Evento(Player(), "Timer10_Tick")
        Assert.Empty(Directory.GetFiles(dir & "controle"))
        Assert.Equal(50, Player().BVolume.Value)
    End Sub

    <Fact> Public Sub ModoRadio_MostraAsProximasEGravaOSdfDaFila()
        Dim xml = Path.Combine(Path.GetTempPath(), "xml-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(xml)
        ' Line 28 asks for more songs ahead than the queue holds: the file stops at the queue's end.
        Dim dir = Preparar(New Dictionary(Of Integer, String) From {{4, "3000"}, {26, "1"}, {27, xml}, {28, "10"}, {29, "7"}})
        ' Seven items, songs 1 to 7: once one starts, six stay in list\, and the numbers 1 to 7
        ' add up to 28.
        For i = 1 To 7 : Enfileirar(100 + i, i) : Next
        Player().MusicaTocar()
        Evento(Player(), "Timer3_Tick")
        ' Songs now playing and to come, in the order the player takes them from list\: by name.
        Dim musicas = New DirectoryInfo(dir & "list").GetFiles("*.lre").OrderBy(Function(f) f.Name).Select(Function(f) CInt(f.Name.Substring(7, 7)) - 100).ToList()
        ' The song playing is the one no longer in list\. It is 28 less the others' sum, e.g. 28 -
        ' 27 = 1 when songs 2 to 7 remain.
        musicas.Insert(0, 28 - musicas.Sum())
        Dim lista = Formas.ListaMusicas
        Assert.Equal($"ARTISTA {musicas(0)} - Musica {musicas(0)}", lista.Label1.Text)
        Assert.Equal(musicas.Skip(1).Select(Function(m) $"ARTISTA {m} - Musica {m} - {100 + m}"), lista.ListMusicas.Items.Cast(Of String)())
        ' The countdown follows the 130 s WAV that Enfileirar writes, not the catalogue's 100 + i
        ' seconds, hence "-2:".
        Assert.StartsWith("-2:", lista.Label2.Text)
        Dim sdf = File.ReadAllLines(xml & "0007.sdf")
        Assert.Equal({"SOF", "TIMEOFFSET=-3;", "SERVICE=0007;", "SED"}, sdf.Take(4))
        Assert.Equal("EOF", sdf.Last())
        Assert.Equal(7, sdf.Count(Function(l) l = "SED"))
        ' The next song starts at the current start plus its catalogue length less 3 s. For song 1
        ' started at 10:00:00, that is 101 - 3 = 98 s, giving 10:01:38.
        Dim inicio2 = MusicaAtualInicio.AddSeconds(100 + musicas(0) - 3)
        ' START and DURATION sit at offsets 6 and 16, so the song blocks are ten lines apart.
        ' DURATION 00:01:41 is song 1's 101 s.
        Assert.Equal({$"  START={MusicaAtualInicio:HH:mm:ss};", $"  DURATION=00:01:{40 + musicas(0)};"}, sdf.Skip(6).Take(2))
        Assert.Equal({$"  START={inicio2:HH:mm:ss};", $"  DURATION=00:01:{40 + musicas(1)};"}, sdf.Skip(16).Take(2))
        ' The EPG line gives the title in capitals, then the artist.
        Assert.Equal($"  EPG=ENG,""MUSICA {musicas(1)}"","" "",""ARTISTA {musicas(1)}"",E;", sdf(20))
    End Sub

    <Fact> Public Sub Jukebox_GravaARecenteECincoSugestoes()
        ' Exactly 20 songs of category 9, all downloaded: the least that makes a jukebox.
        Dim dir = Preparar(New Dictionary(Of Integer, String) From {{53, "1"}}, 20, "9", 20)
        Enfileirar(101, 1)
        Player().MusicaTocar()
        ' The file is one line of fields split on ";". First come the playing song's code, artist
        ' and title, then 18 zeros, then five suggestions of three fields each from field 21. That
        ' makes 3 + 18 + 15 = 36 fields before a last one.
        Dim campos = File.ReadAllText(dir & "jukebox.rer").Split(";"c)
        Assert.Equal(37, campos.Length)
        Assert.Equal({"101", "Artista 1", "Musica 1"}, campos.Take(3))
        Assert.All(campos.Skip(3).Take(18), Sub(c) Assert.Equal("0", c))
        ' The suggestion codes sit at fields 21, 24, 27, 30 and 33.
        Dim sugeridas = Enumerable.Range(0, 5).Select(Function(i) CInt(campos(21 + 3 * i))).ToList()
        Assert.Equal(5, sugeridas.Distinct().Count())
        ' Every song but the one playing comes up as a suggestion in time.
        For i = 1 To 60
            Threading.Thread.Sleep(5)
            Player().GerarJukeBox()
            sugeridas.AddRange(File.ReadAllText(dir & "jukebox.rer").Split(";"c).Skip(21).Take(15).Where(Function(c, j) j Mod 3 = 0).Select(Function(c) CInt(c)))
        Next
        ' 102 to 120 is all 20 songs less the one playing, so every other song must have been
        ' suggested in some pass.
        Assert.Equal(Enumerable.Range(102, 19), sugeridas.Distinct().OrderBy(Function(c) c))
        ' A catalogue of fewer than 5 songs is downloaded again on load: the pool is the new one's.
        Acervo(dir, 2, "9")
        ' With two songs, the load downloads the catalogue again behind a dialog. The handler
        ' writes a 20-song catalogue meanwhile, sets OpConcluido and closes the dialog, so the
        ' load goes on and reads the new file.
        Dialogos(Sub() Player().CarregarMusicas(0), Sub(f)
                                                        Acervo(dir, 20, "9")
                                                        OpConcluido = True
                                                        f.Close()
                                                    End Sub)
        Assert.Equal(20, CInt(Ler(Player(), "JukeBoxN")))
    End Sub

    <Fact> Public Sub ModoQualidade_ListasContagensDuploCliqueEBotoes()
        ' Six songs with the first four downloaded: the Prontas and Baixando tabs count 4 and 2.
        Dim dir = Preparar(New Dictionary(Of Integer, String) From {{4, "3000"}, {43, "1"}}, 6, "", 4)
        ' Each entry is type:code. Setting MusicaTocando first makes SalvarLog log that song, so
        ' 101 gets two approvals (4), 102 one quarantine (5) and 103 three plays (0).
        For Each log In {"4:101", "4:101", "5:102", "0:103", "0:103", "0:103"}
            Gravar(Player(), "MusicaTocando", CLng(log.Substring(2)))
            Player().SalvarLog(CInt(log.Substring(0, 1)))
        Next
        Player().AplicarConfig()
        Dim q = Formas.ModoQualidade
        Evento(q, "Button6_Click")
        Assert.True(q.Visible)
        Assert.Equal({"Prontas (4)", "Baixando (2)"}, {q.TControl.TabPages(0).Text, q.TControl.TabPages(1).Text})
        Assert.Equal({"Artista 5 - Musica 5", "Artista 6 - Musica 6"}, q.ListMusicas2.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Dim linha = Function(i As Integer) String.Join("/", q.ListMusicas.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(4).Select(Function(s) s.Text)) & " " & q.ListMusicas.Items(i).ForeColor.Name
        ' The columns after the name count approvals, quarantines and plays. A row with none stays
        ' White; an approval outranks plays, as row 3 turns LightGreen after Button3.
        Assert.Equal({"Artista 1 - Musica 1/2/0/0 LightGreen", "Artista 2 - Musica 2/0/1/0 Red", "Artista 3 - Musica 3/0/0/3 Blue", "Artista 4 - Musica 4/0/0/0 White"}, Enumerable.Range(0, 4).Select(linha))
        Enfileirar(104, 4)
        Player().MusicaTocar()
        ' Playing 104 adds its play at once, and its white row turns blue.
        Assert.Equal("Artista 4 - Musica 4/0/0/1 Blue", linha(3))
        ' Double-click: row 3 (song 103) plays next, in place of the queue.
        Enfileirar(105, 5)
        q.ListMusicas.Items(2).Selected = True
        Evento(q, "ListMusicas_DoubleClick")
        Assert.Equal(103L, Ler(Player(), "MusicaTocando"))
        ' A temp\ file appears for the chosen song, while item 105 is left waiting in list\.
        Assert.True(File.Exists(dir & "temp\0_2.mrt"))
        Assert.True(File.Exists(dir & "list\000105_0000105_050.lre"))
        Assert.Equal("Artista 3 - Musica 3/0/0/4 Blue", linha(2))
        Evento(q, "Button3_Click")
        Assert.Equal("Artista 3 - Musica 3/1/0/4 LightGreen", linha(2))
        ' CModoQualidadeAtivo reads 1 after Button3 and 0 after Button5.
        Assert.Equal(1, CModoQualidadeAtivo)
        Evento(q, "Button5_Click")
        Assert.Equal(0, CModoQualidadeAtivo)
        Evento(q, "Button6_Click")
        ' Reopening with Button6 keeps the counts already shown.
        Assert.Equal("Artista 3 - Musica 3/1/0/4 LightGreen", linha(2))
    End Sub

    <Fact> Public Sub DJ_DuploCliqueTrocaODirplayerERecarregaOAcervo()
        ' A second installation with the artist "DJ". Its folder, without the trailing "\", goes
        ' into listdj.red of the installation that Preparar then makes current.
        Dim outro = NovaInstalacao()
        Acervo(outro, 5, artista:="DJ")
        Dim dir = Preparar()
        File.WriteAllText(IniPath & "/listdj.red", outro.TrimEnd("\"c) & vbCrLf)
        Player().AbrirDJ()
        Dim dj = Formas.DJ
        Assert.Equal(dir, dj.LabelDJ.Text)
        dj.ListDJ.SelectedIndex = 0
        Evento(dj, "ListDJ_DoubleClick")
        ' The double-click moves APPPath to that folder, with the "\" back, and loads its
        ' catalogue. Tags(1, 1) is its first song's artist, and ritmo.rer is written there.
        Assert.Equal(outro, APPPath)
        Assert.Equal("DJ 1", CType(Ler(Player(), "Tags"), String(,))(1, 1))
        Assert.True(File.Exists(outro & "ritmo.rer"))
    End Sub

    <Fact> Public Sub Debug_JanelaMostraOEstadoDoPlayer()
        Dim dir = Preparar()
        ' An empty debug.red is enough for AplicarConfig to show the debug window, which Timer1's
        ' tick fills.
        File.WriteAllText(dir & "debug.red", "")
        Player().AplicarConfig()
        Enfileirar(101, 1)
        Player().MusicaTocar()
        Evento(Player(), "Timer1_Tick")
        Dim d = Formas.FormDebug
        Assert.True(d.Visible)
        Assert.Contains(" - NumArquivos: 1 ", d.Label4.Text)
        Assert.Equal("IniPath: " & IniPath, d.Label5.Text)
        ' "Est Player: 2" is the playing state that the playback tests wait for, and "Pos: 101" is
        ' the queue item number.
        Assert.StartsWith("D: 3 - Canal: 0 - Est Player: 2 - Pos: 101 ", d.Label1.Text)
    End Sub

    <Fact> Public Sub Timer9_IniciaRadioIEEJaltaVio()
        Dim dir = NovaInstalacao()
        Liberar()
        EnvioLogsAuto = 0
        ' JaltaVio.exe goes beside the player's assembly, where NovaInstalacao points
        ' My.Application.Info, outside the temp installation. The Finally therefore deletes it
        ' even if the tick throws.
        Dim jalta = WindowsApplication2.My.MyProject.Application.Info.DirectoryPath & "/JaltaVio.exe"
        ' Both programs are shell scripts that touch a marker file in the installation; the path
        ' is given with "/" for the shell.
        Executavel(dir & "RadioNordevoIE.exe", "touch '" & dir.Replace("\"c, "/"c) & "ie'")
        Executavel(jalta, "touch '" & dir.Replace("\"c, "/"c) & "jalta'")
        Try
            Evento(Player(), "Timer9_Tick")
        Finally
            File.Delete(jalta)
        End Try
        ' The markers need not exist when the tick returns, so the test polls for up to 5 s for
        ' both.
        Assert.True(Threading.SpinWait.SpinUntil(Function() File.Exists(dir & "ie") AndAlso File.Exists(dir & "jalta"), 5000))
    End Sub

    ' The modes these tests turn on are module globals: off again for the tests that follow.
    Public Sub Dispose() Implements IDisposable.Dispose
        ModoRadio = 0 : CModoQualidade = 0 : CModoQualidadeAtivo = 0 : ModoJukebox = 0 : ModoDebug = False
    End Sub

End Class
