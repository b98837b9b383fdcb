''' <summary>
''' Helpers for the player's tests: a fresh installation in a temp folder, laid out as the build lays
''' out the player's folder (IniPath with config.ini, dirplayer\ with the shipped files), and the
''' globals that a passed licence check leaves, so that a test starts behind the check; the catalogue,
''' queue and audio that the companion programs leave there, and the log the player writes.
''' </summary>
Friend Module Instalacao

    ' Lays out the installation and points IniPath and APPPath (ending in "\") at it, and the
    ' player's My.Application.Info at the player's assembly beside the tests. linhas sets
    ' config.ini lines by their number (1 is the first); line 3 names the dirplayer folder, and the
    ' others stay empty unless given. Returns APPPath.
    Function NovaInstalacao(Optional linhas As Dictionary(Of Integer, String) = Nothing) As String
        ApontarInfo(WindowsApplication2.My.MyProject.Application, GetType(NordevoPlayer).Assembly)
        Dim raiz = Path.Combine(Path.GetTempPath(), "player-" & Guid.NewGuid().ToString("N"))
        Dim dirplayer = raiz & "/dirplayer"
        Directory.CreateDirectory(raiz & "/ini")
        Directory.CreateDirectory(dirplayer)
        For Each f In Directory.GetFiles(Path.Combine(PastaDosTestes(), "dirplayer"))
            File.Copy(f, Path.Combine(dirplayer, Path.GetFileName(f)))
        Next
        Dim config(70) As String
        config(2) = dirplayer
        If linhas IsNot Nothing Then
            For Each l In linhas
                config(l.Key - 1) = l.Value
            Next
        End If
        File.WriteAllLines(raiz & "/ini/config.ini", config)
        IniPath = raiz & "/ini"
        APPPath = dirplayer & "\"
        Return APPPath
    End Function

    ' The globals a passed ChecarAutenticaçao leaves.
    Sub Liberar(Optional serial As String = "0001-001")
        AutSerial = serial
        AutLiberado = True
        AutDataLimite = Today.AddDays(30)
    End Sub

    ' The player's main form, the default instance that the modules and other forms reach.
    Function Player() As NordevoPlayer
        Return WindowsApplication2.My.MyProject.Forms.NordevoPlayer
    End Function

    ' The player's default form instances.
    ReadOnly Property Formas As WindowsApplication2.My.MyProject.MyForms = WindowsApplication2.My.MyProject.Forms

    ' A new installation behind the licence with the given config.ini lines, a catalogue (Acervo) of
    ' which the first prontas songs are downloaded (mre\NNNNNNN.mre), and empty list\, temp\ and
    ' controle\; no jingle or special pending; the form f (the main form unless given) as Form1_Load
    ' leaves it past the licence check, stopped. The main form's timers are off: a test that pumps
    ' the message loop would run them against this installation. Returns APPPath.
    Function Preparar(Optional linhas As Dictionary(Of Integer, String) = Nothing, Optional musicas As Integer = 8, Optional categoria As String = "", Optional prontas As Integer = 0, Optional f As NordevoPlayer = Nothing, Optional artista As String = "Artista") As String
        Dim dir = NovaInstalacao(linhas)
        Liberar()
        Acervo(dir, musicas, categoria, artista)
        For Each pasta In {"list", "temp", "controle", "mre"}
            Directory.CreateDirectory(dir & pasta)
        Next
        For i = 1 To prontas
            File.WriteAllText(dir & "mre\" & Format(100 + i, "0000000") & ".mre", "")
        Next
        For Each t In GetType(NordevoPlayer).GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(c) c.FieldType Is GetType(Timer))
            CType(t.GetValue(Player()), Timer).Enabled = False
        Next
        TocandoEspecial = False : TocandoEmergencia = 0 : NumEspecial = 0 : IrModoEspecial = False : ModoEspecial = 0
        NumVinhetaFixa = 0 : PosVinhetaFixa = 0 : FazerVinheta = False : TocandoVinheta = False : ModoVinheta = 0
        For i = 0 To 100
            EspecialShopping(i) = "" : EspecialShoppingUlt(i) = Nothing
        Next
        f = If(f, Player())
        f.AbrirConfig(1)
        f.CarregarMusicas(0)
        If SEngine = 0 Then
            For Each z In {"ZPlayer", "ZPlayer2", "ZPlayer3"}
                Gravar(f, z, New libZPlay.ZPlay)
            Next
        End If
        Gravar(f, "EstadoPlayer", 1) : Gravar(f, "CanalAtual", 0) : Gravar(f, "EfeitoCrossVinheta", 0)
        For Each efeito In {"EfeitoFade", "EfeitoAvançar", "EfeitoCross", "EfeitoMudandoRitmo"}
            Gravar(f, efeito, False)
        Next
        Return dir
    End Function

    ' The catalogue redb.rdb as the companion program leaves it and CarregarMusicas reads it: 33 lines
    ' a song, each character as its 5-digit code. Song i: code 100 + i, artist "<artista> i", title
    ' "Musica i", category (column 9), duration 100 + i seconds (18) and the tags "Normal;" (19) and
    ' "Animado;Sexy;" (25), a vibe of 7,5.
    Sub Acervo(pasta As String, musicas As Integer, Optional categoria As String = "", Optional artista As String = "Artista")
        Dim linhas As New List(Of String)
        For i = 1 To musicas
            Dim col(32) As String
            col(0) = 100 + i : col(1) = artista & " " & i : col(3) = "Musica " & i : col(9) = categoria : col(18) = 100 + i
            col(19) = "Normal;" : col(25) = "Animado;Sexy;"
            linhas.AddRange(col.Select(Function(c) String.Concat(If(c, "").Select(Function(x) AscW(x).ToString("00000")))))
        Next
        File.WriteAllLines(pasta & "redb.rdb", linhas)
    End Sub

    ' Queues song i of the catalogue as queue item n, as the download helper leaves it: the audio
    ' temp\NNNNNN.mrt, a silent WAV of that many seconds, then list\NNNNNN_<code>_<ritmo><sufixo>.lre.
    Sub Enfileirar(n As Integer, i As Integer, Optional segundos As Double = 130, Optional ritmo As Integer = 50, Optional sufixo As String = "")
        Wav(APPPath & "temp\" & Format(n, "000000") & ".mrt", segundos)
        File.WriteAllText(APPPath & "list\" & Format(n, "000000") & "_" & Format(100 + i, "0000000") & "_" & Format(ritmo, "000") & sufixo & ".lre", "")
    End Sub

    ' A silent WAV (8-bit mono, 1000 samples a second) of the given length; its folder is made.
    Sub Wav(arquivo As String, Optional segundos As Double = 0.2)
        Directory.CreateDirectory(Path.GetDirectoryName(arquivo))
        Using w As New NAudio.Wave.WaveFileWriter(arquivo, New NAudio.Wave.WaveFormat(1000, 8, 1))
            Dim dados(CInt(segundos * 1000) - 1) As Byte
            w.Write(dados, 0, dados.Length)
        End Using
    End Sub

    ' Rows of table Logs, oldest first, as the given columns joined by "|", read through the
    ' player's database classes.
    Function Logs(Optional colunas As String = "Tipo, Musica") As List(Of String)
        Dim asm = GetType(NordevoPlayer).Assembly
        Dim con As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"), "Data Source=" & APPPath & "radioesfera.mdb")
        con.Open()
        Dim r As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbCommand"), "Select " & colunas & " From Logs Order By Codigo", con).ExecuteReader()
        Dim linhas As New List(Of String)
        Dim n = colunas.Split(","c).Length
        Do While r.Read()
            linhas.Add(String.Join("|", Enumerable.Range(0, n).Select(Function(i) CStr(r.GetValue(i)))))
        Loop
        con.Close()
        Return linhas
    End Function

    ' A shell script that runs comando, made executable.
    Sub Executavel(arquivo As String, comando As String)
        File.WriteAllText(arquivo, "#!/bin/sh" & vbLf & comando & vbLf)
        Process.Start("chmod", "+x """ & arquivo.Replace("\"c, "/"c) & """").WaitForExit()
    End Sub
End Module
