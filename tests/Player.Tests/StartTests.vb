''' <summary>
''' The player's start-up (Form1_Load): the steps it runs behind the licence check on a laid-out
''' installation, the licence check's refusals, the database backup it restores from and the
''' registration data it asks for.
''' </summary>
Public Class StartTests

    <Fact> Public Sub Arranque_PassosAposALicenca()
        Dim dirplayer = NovaInstalacao(New Dictionary(Of Integer, String) From {
            {1, "Loja Centro"}, {4, "3000"}, {14, "30"}, {15, "2"}, {16, "-20"}, {32, "2"},
            {37, "3"}})
        ' The dirplayer line as typed with its closing separator, and a jingle folder.
        Dim config = File.ReadAllLines(IniPath & "/config.ini")
        config(2) = dirplayer
        config(37) = dirplayer & "vinhetas"
        File.WriteAllLines(IniPath & "/config.ini", config)
        Directory.CreateDirectory(dirplayer & "vinhetas")
        File.WriteAllText(dirplayer & "vinhetas/v1.mp3", "")
        File.WriteAllText(dirplayer & "vinhetas/v2.wav", "")
        Directory.CreateDirectory(dirplayer & "mre")
        File.WriteAllText(dirplayer & "mre/0000101.mre", "")
        File.WriteAllText(dirplayer & "mre/0000102.mre", "")
        ' Five songs: row 5 of Tags holds the fifth, and row 6 stays empty.
        Acervo(dirplayer, 5, artista:="Canção")
        File.WriteAllText(dirplayer & "pl.rdb", "01/01/20 01/01/30 verao" & vbCrLf)
        Liberar()
        ' Cleared so that the assertion after AbrirEndDirPlayer proves that call set APPPath, not
        ' an earlier test.
        APPPath = ""
        Dim p = Player()

        ' The steps run in this order, each after the previous, so later steps find the files
        ' under APPPath.
        p.AbrirEndDirPlayer()
        Assert.Equal(dirplayer, APPPath)
        p.AbrirConfig(1)
        Assert.True(FazerBackUpBanco(0))
        p.CarregarMusicas(0)
        p.AplicarConfig()
        p.CarregarVinhetas()
        p.CarregarVinhetasNovo()
        p.ChecarDwlMusicas()

        Assert.True(File.Exists(dirplayer & "backupbanco/radioesfera.mdb"))
        Assert.Equal(dirplayer & "verao", CType(Ler(p, "Playlist"), String())(1))
        File.WriteAllText(dirplayer & "pl.rdb", "") ' as the companion program writes it again
        Dim tags = CType(Ler(p, "Tags"), String(,))
        ' Columns 0 and 18 both carry the code 105, and column 3 the title.
        Assert.Equal({"105", "Canção 5", "Musica 5", "105", "7,5"}, {tags(5, 0), tags(5, 1), tags(5, 3), tags(5, 18), tags(5, 33)})
        Assert.Equal("", tags(6, 0))
        Assert.Equal("Loja Centro", p.Label1.Text)
        Assert.All({p.BackgroundImage, p.Icon, p.BotaoPause.BackgroundImage}, AddressOf Assert.NotNull) ' the form's images
        Assert.Equal(3000, TempoCross)
        Assert.Equal(6, MRitmo(0, 10))
        Assert.Equal(7, MRitmo(1, 12))
        Assert.Equal(30 * 60 * 1000, p.Timer7.Interval)
        Assert.Equal(-20, p.WMP.settings.balance)
        Assert.Equal(2, NumVinhetas)
        Assert.Equal(3, NVinheta)
        Assert.True(p.Timer8.Enabled)
        ' The count 2 matches the two .mre files created under mre.
        Assert.Equal("Esperando download. Por favor, aguarde. 2 músicas baixadas.", p.LabelDwl.Text)
        ' Disabled so the timer keeps no ticking into later tests on the same default form.
        p.Timer8.Enabled = False
    End Sub

    ' A first run: no dirplayer in config.ini, so Config opens with its own defaults; the folder typed and saved
    ' there is read back, with no background video.
    <Fact> Public Sub AbrirEndDirPlayer_PrimeiraExecucao_ConfigGravaODirplayerSemFundo()
        ' Key 3 blanks the dirplayer line, the first-run case.
        Dim dirplayer = NovaInstalacao(New Dictionary(Of Integer, String) From {{3, ""}})
        Player().AbrirEndDirPlayer()
        Player().AbrirConfig(1) ' as Form1_Load reads the settings before Config, leaving no background from an earlier test
        Assert.Equal("", APPPath)
        Using c As New Config
            Assert.Equal({"Algumas alterações só terão efeito ao reiniciar o player"}, Dialogos(Sub() c.ShowDialog(), Sub(f)
                                                                                                                   ' The folder is typed without its trailing
                                                                                                                   ' backslash, yet APPPath later equals dirplayer with
                                                                                                                   ' it, so saving adds the separator back.
                                                                                                                   c.Endereco.Text = dirplayer.TrimEnd("\"c)
                                                                                                                   c.Button1.PerformClick()
                                                                                                               End Sub))
        End Using
        Player().AbrirEndDirPlayer()
        Player().AbrirConfig(1)
        Assert.Equal({dirplayer, "0", "0"}, {APPPath, File.ReadAllLines(IniPath & "/config.ini")(4), CStr(TipoFundo)})
    End Sub

    ' FormSerial answered with a wrong key, then closed.
    Private Shared Sub ChaveErrada(f As Form)
        Dim s = DirectCast(f, FormSerial)
        ' Serial1 is written only when the form leaves it enabled. Otherwise it keeps whatever the
        ' form put there.
        If s.Serial1.Enabled Then s.Serial1.Text = "1234567"
        s.Serial2.Text = "11111222223333344444"
        s.Button1.PerformClick()
        s.Close()
    End Sub

    <Fact> Public Sub ChecarAutenticacao_SemLicencaOuChaveErrada_Recusa()
        NovaInstalacao()
        ' Licence state is shared, so it is cleared here, leaving no earlier test's key in effect.
        AutSerial = ""
        AutDataLimiteTemp = Nothing
        Dim r = True
        Dim textos = Dialogos(Sub() r = Player().ChecarAutenticaçao(), AddressOf ChaveErrada)
        Assert.False(r)
        Assert.Equal({"Autenticação inválida"}, textos)
        ' A refused key writes no licence file.
        Assert.False(File.Exists(IniPath & "/radioesfera.red"))

        File.WriteAllLines(IniPath & "/radioesfera.red", {CriptografarStr("1234-567"), CriptografarStr("11111-22222-33333-44444")})
        File.WriteAllText(IniPath & "/cad.ini", "Loja")
        r = True
        textos = Dialogos(Sub() r = Player().ChecarAutenticaçao(), AddressOf ChaveErrada)
        Assert.False(r)
        Assert.False(AutLiberado)
        ' With a stored licence file the wrong key draws three refusals, against one without it.
        Assert.Equal(Enumerable.Repeat("Autenticação inválida", 3), textos)
    End Sub

    <Fact> Public Sub RecuperarBackupBanco_RestauraEGuardaOAtual()
        Dim dirplayer = NovaInstalacao()
        Dim banco = dirplayer & "radioesfera.mdb"
        Dim original = File.ReadAllBytes(banco)
        ' No backup exists yet, so there is nothing to restore.
        Assert.False(RecuperarBackupBanco(0))
        Assert.True(FazerBackUpBanco(0))
        File.WriteAllText(banco, "corrompido")
        ' A second backup after the damage still holds the original bytes, so the corrupt file did
        ' not replace it.
        Assert.True(FazerBackUpBanco(0))
        Assert.Equal(original, File.ReadAllBytes(dirplayer & "backupbanco/radioesfera.mdb"))

        ' Argument 1 restores the backup and keeps the damaged current file as radioesferaC.mdb.
        Assert.True(RecuperarBackupBanco(1))
        Assert.Equal(original, File.ReadAllBytes(banco))
        Assert.Equal("corrompido", File.ReadAllText(dirplayer & "backupbanco/radioesferaC.mdb"))
        File.Delete(banco)
        ' With the database gone, argument 0 still restores it from the backup.
        Assert.True(RecuperarBackupBanco(0))
        Assert.Equal(original, File.ReadAllBytes(banco))
    End Sub

    <Fact> Public Sub ChecarCadastro_SemCadastro_AbreRegistrarDadosEGravaCadIni()
        NovaInstalacao()
        ' Without cad.ini the check still returns True and opens RegistrarDados.
        Assert.True(Player().ChecarCadastro())
        Dim f = Formas.RegistrarDados
        Assert.True(f.Visible)
        f.Loja.Text = "Loja; Centro"
        f.DDD1.Text = "21"
        f.Tel1.Text = "55550100"
        f.EMail.Text = "loja@example.com"
        f.Endereco.Text = "Rua A, 1"
        f.Bairro.Text = "Centro"
        f.Cidade.Text = "Rio"
        f.Estado.Text = "RJ"
        ' Without CEP the form shows this message and writes no cad.ini.
        Assert.Equal({"O Campo 'CEP' é obrigatório"}, Dialogos(Sub() f.Button1.PerformClick()))
        Assert.False(File.Exists(IniPath & "/cad.ini"))

        f.CEP.Text = "20000-000"
        f.Button1.PerformClick()
        Assert.False(f.Visible)
        Dim cad = File.ReadAllText(IniPath & "/cad.ini")
        ' Fields are joined by ";" with empty slots for the blank ones, and the ";" typed in the
        ' store name is saved as ",".
        Assert.StartsWith("Loja, Centro;;21;55550100;;;loja@example.com;;Rua A, 1;Centro;Rio;RJ;20000-000;", cad)
        Assert.True(Player().ChecarCadastro())
        ' FormCadastro is the file's text with one more ";".
        Assert.Equal(cad & ";", FormCadastro)
    End Sub

End Class
