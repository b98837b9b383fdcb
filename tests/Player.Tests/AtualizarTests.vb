''' <summary>
''' The update dialog, opened as the player opens it (OpConcluido cleared, OpTipoAtu set,
''' Atualizar.ShowDialog), behind the licence. The files come from the update server's stand-in
''' (stubs/ServidorAtualizacao), reached through http_proxy as the player sees it when started so.
''' </summary>
Public Class AtualizarTests

    <Fact> Public Sub Acervo_BaixaOsArquivosDoSerialECopiaNoDirplayer()
        Dim dir = NovaInstalacao()
        Liberar("0001-001")
        Dim nomes = {"redb.rdb", "reie0.rdb", "reie1.rdb", "reie2.rdb", "config.ini", "ritmo.ini", "BG.png"}
        Dim servidor = Servir(nomes.ToDictionary(Function(n) "www.updates.example/atu/misc/tags/0001/" & n, Function(n) "novo " & n))
        Try
            Assert.Null(Abrir(1))
        Finally
            servidor.Kill()
        End Try
        Assert.True(OpConcluido)
        For Each n In nomes
            Assert.Equal("novo " & n, File.ReadAllText(dir & "tempplayer\" & n))
            Assert.Equal("novo " & n, File.ReadAllText(dir & n))
        Next
    End Sub

    <Fact> Public Sub RadioIE_BaixaOExecutavelECopiaNoDirplayer()
        Dim dir = NovaInstalacao()
        Liberar()
        Dim servidor = Servir(New Dictionary(Of String, String) From {{"www.updates.example/atu/misc/atuesfera/radioesferaie.rea", "novo IE"}})
        Try
            Assert.Null(Abrir(2))
        Finally
            servidor.Kill()
        End Try
        Assert.True(OpConcluido)
        Assert.Equal("novo IE", File.ReadAllText(dir & "tempplayer\RadioNordevoIE.exe"))
        Assert.Equal("novo IE", File.ReadAllText(dir & "RadioNordevoIE.exe"))
    End Sub

    <Fact> Public Sub SemServidor_AvisaQueTentaraNovamente()
        Dim dir = NovaInstalacao()
        Liberar()
        Dim servidor = Servir(New Dictionary(Of String, String))
        servidor.Kill()
        servidor.WaitForExit()
        Assert.Equal("Não foi possível fazer o download do RadioNordevoIE. O atualizador tentará novamente em instantes.", Abrir(2))
        Assert.False(OpConcluido)
        Assert.False(File.Exists(dir & "tempplayer\RadioNordevoIE.exe"))
    End Sub

    ' Starts the stand-in on a free port over a temp folder holding the given files (path under the
    ' folder -> text) and points http_proxy, and the default proxy made from it, at it.
    Private Function Servir(arquivos As Dictionary(Of String, String)) As Process
        Dim pasta = Path.Combine(Path.GetTempPath(), "servidor-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pasta)
        For Each a In arquivos
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(pasta, a.Key)))
            File.WriteAllText(Path.Combine(pasta, a.Key), a.Value)
        Next
        Dim exe = Path.Combine(PastaDosTestes(), "ServidorAtualizacao.exe")
        Dim p = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" ""{pasta}"" 0") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Environment.SetEnvironmentVariable("http_proxy", p.StandardOutput.ReadLine())
        Net.WebRequest.DefaultWebProxy = Net.WebRequest.GetSystemWebProxy()
        Return p
    End Function

    ' Opens a fresh dialog as the player does; returns the message it shows in Label2, closing it
    ' then, or Nothing when it closes by itself.
    Private Function Abrir(tipo As Integer) As String
        Formas.Atualizar = Nothing
        OpConcluido = False
        OpTipoAtu = tipo
        Dim aviso As String = Nothing
        Dialogos(Sub() Formas.Atualizar.ShowDialog(),
                 Sub(f)
                     aviso = CType(f, Atualizar).Label2.Text
                     If aviso <> "" Then f.Close() Else aviso = Nothing
                 End Sub)
        Return aviso
    End Function

End Class
