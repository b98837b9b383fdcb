''' <summary>
''' Updater: the update through AtualizarNordevo, then the rules it rests on. The update package
''' lies beside the updater's assembly, the shared folder is the real CommonApplicationData\Radio
''' Nordevo and the registry is Mono's; Isolado puts back what a test changes there.
''' </summary>
Public Class AtualizadorTests
    Private Shared ReadOnly Comum As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "/Radio Nordevo"
    Private Const Chave As String = "SOFTWARE\TelteRel\NordevoPlayer"

    <Fact> Public Sub AtualizarNordevo_LevaCadaArquivoAondeOPlayerOLe()
        Isolado(Sub(f, pac, inst)
                    ' Line 3 "apppath", as the build ships it: the dirplayer folder beside the player, whose database stays.
                    Dim prog = inst & "/prog/", dp = prog & "dirplayer"
                    Escrever(dp & "/radioesfera.mdb", "antigo")
                    Escrever(dp & "/RadioNordevoIE.exe", "antigo")
                    GravarDiretorio(prog)
                    Dim cfg = Enumerable.Range(1, 11).Select(Function(i) "linha" & i).ToArray()
                    cfg(2) = "apppath" : cfg(7) = inst & "/fundo" : cfg(10) = inst & "/principal"
                    Directory.CreateDirectory(pac & "/atu")
                    File.WriteAllLines(pac & "/atu/config.ini", cfg)
                    Dim destinos = New Dictionary(Of String, String) From {
                        {"atu/Nordevo Player.exe", prog & "Nordevo Player.exe"}, {"atu/JaltaVio.exe", prog & "JaltaVio.exe"},
                        {"atu/ritmo.ini", Comum & "/ritmo.ini"}, {"dirplayer/RadioNordevoIE.exe", dp & "/RadioNordevoIE.exe"},
                        {"dirplayer/alb/0000001.jpg", dp & "/alb/0000001.jpg"},
                        {"dirplayer/mre/0000001.mre", dp & "/mre/0000001.mre"}, {"Fundo/f.mp4", inst & "/fundo/f.mp4"},
                        {"Principal/bloco/p.mp4", inst & "/principal/bloco/p.mp4"}}
                    For Each d In destinos
                        Escrever(pac & "/" & d.Key, d.Key)
                    Next
                    Escrever(pac & "/dirplayer/radioesfera.mdb", "novo")

                    Assert.Equal(1, f.AtualizarNordevo())

                    For Each d In destinos
                        Assert.Equal(d.Key, File.ReadAllText(d.Value))
                    Next
                    Assert.Equal("antigo", File.ReadAllText(dp & "/radioesfera.mdb"))
                    Assert.Equal(cfg, File.ReadAllLines(Comum & "/config.ini"))
                    Assert.True(Directory.Exists(dp & "/list") AndAlso Directory.Exists(dp & "/temp"))
                End Sub)
    End Sub

    <Fact> Public Sub Button1_SemInstalacaoEncontradaNaoAtualizaNada()
        Dim f = NovoForm()
        Try
            f.Show()
            ' As Button2_Click leaves the form when the scan finds no installation: an empty list and the update button shown.
            f.List1.Visible = True
            f.Button1.Visible = True
            f.Button1.PerformClick()
            Assert.True(f.Button1.Enabled AndAlso f.List1.Enabled)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact> Public Sub ChecarEnds_TiraABarraFinalEPoeODriveDaInstalacao()
        Dim f = NovoForm()
        Try
            Gravar(f, "EndProg", "D:\Nordevo\")
            Assert.Equal("D:\Musicas", f.ChecarEnds("#:\Musicas\"))
            Assert.Equal("/srv/musicas", f.ChecarEnds("/srv/musicas"))
            Assert.Null(f.ChecarEnds(Nothing))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact> Public Sub AbrirConfig_LeAsLinhas3_8e11DoConfigIni()
        Isolado(Sub(f, pac, inst)
                    f.ChecarPastaComum()
                    File.Delete(Comum & "/config.ini")
                    Assert.False(f.AbrirConfig())
                    File.WriteAllLines(Comum & "/config.ini", Enumerable.Range(1, 12).Select(Function(i) "linha" & i))

                    Assert.True(f.AbrirConfig())
                    Assert.Equal({"linha3", "linha8", "linha11"}, {Ler(f, "EndDirPlayer"), Ler(f, "EndVideoFundo"), Ler(f, "EndVideoPri")})
                End Sub)
    End Sub

    ' Form1 as My.Application builds it, without its start timer: the tick runs the update and ends the process.
    Private Shared Function NovoForm() As Form1
        Dim f As New Form1
        f.Timer1.Enabled = False
        Return f
    End Function

    ' Closing the key writes it to Mono's registry files, where the updater's own OpenSubKey reads it.
    Private Shared Sub GravarDiretorio(valor As Object)
        Using k = Registry.LocalMachine.CreateSubKey(Chave)
            k.SetValue("Diretorio", valor)
        End Using
    End Sub

    Private Shared Sub Escrever(caminho As String, texto As String)
        Directory.CreateDirectory(Path.GetDirectoryName(caminho))
        File.WriteAllText(caminho, texto)
    End Sub

    ''' <summary>
    ''' Runs a test on a shown Form1 (Form1_Load sets the shared folder) with a fresh installation
    ''' folder; afterwards it removes the package it laid out and puts back the shared folder's ini
    ''' files and the registry value as they were; My.Application.Info is pointed at the updater's
    ''' assembly first.
    ''' </summary>
    Private Shared Sub Isolado(teste As Action(Of Form1, String, String))
        Dim app = Global.AtualizadorNordevoPlayer.My.MyProject.Application
        ApontarInfo(app, GetType(Form1).Assembly)
        Dim pac = app.Info.DirectoryPath, inst = Path.Combine(Path.GetTempPath(), "nordevo-" & Guid.NewGuid.ToString("N"))
        Dim havia = Directory.Exists(Comum)
        Dim inis = {"config.ini", "ritmo.ini"}.ToDictionary(Function(n) n, Function(n) If(File.Exists(Comum & "/" & n), File.ReadAllBytes(Comum & "/" & n), Nothing))
        Dim diretorio As Object = Nothing
        Using k = Registry.LocalMachine.OpenSubKey(Chave)
            diretorio = k?.GetValue("Diretorio")
        End Using
        Dim f = NovoForm()
        Try
            f.Show()
            teste(f, pac, inst)
        Finally
            f.Dispose()
            For Each p In {"atu", "dirplayer", "Fundo", "Principal", inst}
                If Directory.Exists(Path.Combine(pac, p)) Then Directory.Delete(Path.Combine(pac, p), True)
            Next
            For Each i In inis
                If i.Value IsNot Nothing Then File.WriteAllBytes(Comum & "/" & i.Key, i.Value) Else If File.Exists(Comum & "/" & i.Key) Then File.Delete(Comum & "/" & i.Key)
            Next
            If Not havia AndAlso Directory.Exists(Comum) AndAlso Not Directory.EnumerateFileSystemEntries(Comum).Any() Then Directory.Delete(Comum)
            If diretorio Is Nothing Then Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\TelteRel", False) Else GravarDiretorio(diretorio)
        End Try
    End Sub
End Class
