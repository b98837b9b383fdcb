Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports WMPLib
Imports System.Threading


Imports System.Management
Imports TrackBar
Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Runs the whole startup in a fixed order. Flags and timers are reset first. Then come the
    ''' single-instance check, configuration, the database and updater checks, and licence
    ''' validation. After that the pace, players and jingles are set up, and the timers are switched
    ''' on only at the very end. Every fatal branch shows a message and calls End, which stops the
    ''' process at once.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Inicializando dados:

        ModoControle = 1

        'SEngine: 0 - Zplay  / 1 - Windows Media Player 1
        'FadeLivre:  0 - Usar cortina padrão / 1 - Usar cortina sem fade 
        'DesabilitarAlbumArt: 0 - Não desabilitar /  1 - Desabilitar exibição de Capas de Álbuns (Tentativa de Aumentar velocade de execução)
        IniPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Radio Nordevo"
        ' With SEngine fixed at 1, the player setup further down takes the Windows Media Player
        ' branch, and the libZPlay objects are never created here.
        SEngine = 1
        DesabilitarAlbumArt = 0
        EventoData = Now
        EventoAtu = 0
        EndXML = "Z:\"
        AntecipacaoXML = 4

        AutChave = ""
        AutSerial = ""
        AutLiberado = False
        MudarDados = False
        MudançaRitmoAuto = False
        ' All timers stay off during setup. Timers 1, 3, 4, TimerVol, 9 and 10 are re-enabled only
        ' after Carregado becomes True at the end of this method, and Timer2 stays off.
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer3.Enabled = False
        Timer4.Enabled = False
        TimerVol.Enabled = False

        'Checar se a aplicaçao já está aberta
        If (Diagnostics.Process.GetProcessesByName(My.Application.Info.ProductName).Length > 1) Then
            ' The count includes the current process, so a value above 1 means another copy is
            ' already running.
            MsgBox("Já existe um Nordevo Player aberto.")
            End
        End If

        'Checagem de Autenticação de Uso
        AutDataLimite = CDate("01/01/1900")

        DefinirPrioridadeAlta()


        TempoCross = 5000

        ' The dirplayer path and AbrirConfig(1) are read again after the Config dialog closes, so
        ' the path and settings the user saved there are picked up. A second empty APPPath ends
        ' the program.
        AbrirEndDirPlayer()
        AbrirConfig(1)
        If (APPPath = "") Then
            Config.ShowDialog()
            AbrirEndDirPlayer()
            AbrirConfig(1)
            If (APPPath = "") Then
                MsgBox("Um endereço para o Dirplayer não foi configurado. Por Favor, entre em contato com o suporte da Radio Nordevo no telefone (21) 5555-0100.")
                Me.Close()
                End
            End If
        End If

        FazerBackUpBanco(0)
        EstadoPlayer = 0
        ' Starts from whatever value the volume slider already holds.
        VolumeAtual = BVolume.Value
        IrModoEspecial = False
        ModoEspecial = 0


        EfeitoCross = False
        EfeitoFadePause = False

        ' Error reports inside the database loop use AutSerialTemp and are sent only when it is
        ' non-empty, because the licence serial in AutSerial is not known until ChecarAutenticaçao
        ' runs.
        PegarSerialTemp()

        ' Allows at most two passes (TentativasBanco 0, then 1). GoTo TentarDenovoBanco jumps to
        ' the Loop line and tests the condition again. Example: on the first pass the database is
        ' missing but a backup restores, so TentativasBanco becomes 1. The second pass finds the
        ' file, authenticates and jumps to OKBanco. If it is still missing on the second pass, the
        ' program ends.
        Dim TentativasBanco As Integer = 0
        Do While TentativasBanco <= 1
            If File.Exists(APPPath & "radioesfera.mdb") = True Then
                GetDadosComputador()
                ' A failed licence check closes the program before any player or timer is started.
                If ChecarAutenticaçao() = False Then
                    Me.Close()
                    End
                End If
                GoTo OKBanco
            Else
                ' When the updater executable is present, this block is skipped and only a backup
                ' restore is tried. When it is absent too, the Config dialog is shown so the path
                ' can be corrected.
                If File.Exists(APPPath & "RadioNordevoIE.exe") = False Then
                    If AutSerialTemp <> "" Then
                        EnviarErro(AutSerialTemp, "Não foi possivel  encontrar o Banco de Dados nem o RadioNordevoIE em:  " & APPPath)
                    End If

                    Config.ShowDialog()
                    AbrirEndDirPlayer()
                    AbrirConfig(1)

                    If TentativasBanco = 0 Then
                        TentativasBanco = 1
                        GoTo TentarDenovoBanco
                    Else
                        If AutSerialTemp <> "" Then
                            EnviarErro(AutSerialTemp, "Não foi possivel  encontrar o Banco de Dados nem o RadioNordevoIE, o player foi fechado:  " & APPPath)
                        End If
                        MsgBox("Arquivo RadioNordevoIE.exe não foi encontrado. Por Favor, entre em contato  com o suporte da Radio Nordevo no telefone (21) 5555-0100.")
                        Me.Close()
                        End
                        GoTo OKBanco
                    End If
                End If


                If AutSerialTemp <> "" Then
                    EnviarErro(AutSerialTemp, "Não foi possivel  encontrar o Banco de Dados em:  " & APPPath)
                End If
                ' A failed restore is fatal on either pass. A successful restore still requires
                ' the next pass to find the database file.
                If RecuperarBackupBanco(0) = False Then
                    If AutSerialTemp <> "" Then
                        EnviarErro(AutSerialTemp, "Não foi possivel restaurar um BackUp do banco de dados")
                    End If
                    MsgBox("Arquivo RadioNordevo.mdb não foi encontrado. Por Favor, entre em contato  com o suporte da Radio Nordevo no telefone (21) 5555-0100.")
                    Me.Close()
                    End
                    GoTo OKBanco
                End If
                If TentativasBanco = 0 Then
                    TentativasBanco = 1
                    GoTo TentarDenovoBanco
                Else
                    If AutSerialTemp <> "" Then
                        EnviarErro(AutSerialTemp, "Não foi possivel encontrar o Banco de Dados na segunda tentativa:" & APPPath)
                    End If
                    MsgBox("Arquivo RadioNordevo.mdb não foi encontrado. Por Favor, entre em contato  com o suporte da Radio Nordevo no telefone (21) 5555-0100.")
                    Me.Close()
                    End
                    GoTo OKBanco
                End If

            End If
TentarDenovoBanco:
        Loop

OKBanco:
        ' Past OKBanco the database is in place, but the updater executable is also required.
        ' Atualizar is opened with OpTipoAtu = 2, and OpConcluido is cleared first so the result
        ' reflects this call. In both outcomes the file is checked again, and startup continues
        ' only if it now exists.
        If File.Exists(APPPath & "RadioNordevoIE.exe") = False Then
            EnviarErro(AutSerial, "Não foi possivel  encontrar o RadioNordevoIE em:  " & APPPath)
            OpTipoAtu = 2
            OpConcluido = False
            Atualizar.ShowDialog()
            If OpConcluido = False Then
                If File.Exists(APPPath & "RadioNordevoIE.exe") = False Then
                    EnviarErro(AutSerial, "Não foi possivel  encontrar nem fazer o download do RadioNordevoIE em:  " & APPPath)
                    MsgBox("Arquivo RadioNordevoIE.exe não foi encontrado e não foi possível fazer o download. Favor entrar em contato com o suporte Radio Nordevo no telefone: (21) 5555-0100.")
                    Me.Close()
                    End
                End If
            Else
                If File.Exists(APPPath & "RadioNordevoIE.exe") = False Then
                    EnviarErro(AutSerial, "Não foi possivel  encontrar o RadioNordevoIE depois do download em:  " & APPPath)
                    MsgBox("Arquivo RadioNordevoIE.exe não foi encontrado e não foi possível fazer o download. Favor entrar em contato com o suporte Radio Nordevo no telefone: (21) 5555-0100.")
                    Me.Close()
                    End
                End If
            End If

        End If
        ' Songs are loaded before AplicarConfig, and PegarVersoes runs before the tooltips that
        ' display its results.
        ClearDisplay()
        CarregarMusicas(0)
        AplicarConfig()
        ChecarRegMRT()
        PegarVersoes()

        ToolTip1.SetToolTip(BotaoAprovado, "Aprovada")
        ToolTip1.SetToolTip(BotaoQuarentena, "Quarentena")
        ToolTip1.SetToolTip(BotaoPause, "Pause/Play")
        ToolTip1.SetToolTip(BotaoAvancar, "Avançar Música")
        ToolTip1.SetToolTip(BotaoVolume, "Volume")
        ToolTip1.SetToolTip(BotaoMinimizar, "Minimizar")
        ToolTip1.SetToolTip(BotaoFerramentas, "Configurações")
        ToolTip1.SetToolTip(BotaoFechar, "Fechar")
        ToolTip1.SetToolTip(MyPanel1, "Serial: " & AutSerial & "     - Versão: " & My.Application.Info.Version.ToString & " / " & VersaoRadioIE & " / " & VersaoEnvioLogs)
        ToolTip1.SetToolTip(Label6, "www.musica-ambiente.example - (21) 5555-0100 - suporte@musica-ambiente.example")
        ToolTip1.SetToolTip(BRitmo, "Ritmo")
        Dim HoraAtu As Integer
        Dim Horario As Integer
        ' Horario picks the row of MRitmo: 0 for Monday to Friday, 1 for Saturday and Sunday.
        ' HoraAtu (0 to 23) picks the column. Example: a Saturday at 14:00 with MRitmo(1, 14) = 3
        ' gives PosRitmoAtual = 30, which is then set on the pace slider.
        HoraAtu = DateAndTime.Hour(Now) 'pego a hora do computador
        If Now.Date.DayOfWeek = DayOfWeek.Sunday Or Now.Date.DayOfWeek = DayOfWeek.Saturday Then
            Horario = 1 ' 0 = semana / 1 = fds
        Else
            Horario = 0
        End If
        PosRitmoAtual = MRitmo(Horario, HoraAtu) * 10
        ' MudarDados is True only while the slider value is assigned from code, and is cleared
        ' straight afterwards.
        MudarDados = True
        RitmoAtual = PosRitmoAtual
        BRitmo.Value = RitmoAtual
        MudarDados = False
        GerarArquivoRitmo(1)
        ' The updater is started only if no process of that name is running. The UI thread then
        ' blocks for 4 s when CModoAi is 2, otherwise 1 s, before setup continues.
        If (Diagnostics.Process.GetProcessesByName("RadioNordevoIE").Length <= 0) Then
            Shell(APPPath & "RadioNordevoIE.exe", vbMinimizedFocus)
            If CModoAi = 2 Then
                Thread.Sleep(4000)
            Else
                Thread.Sleep(1000)
            End If

        End If
        Carregado = False


        'Inicializando as variaveis
        MusicaTocando = 0
        ' Playback counters start at zero, so the first timer tick sees no song as playing or
        ' already played.
        MusicaTocada1 = 0
        MusicaTocada2 = 0
        CliqueAvançar = 0

        EfeitoLabelArtistaDur = 0

        'Inicializando os Players
        WMP.settings.enableErrorDialogs = False
        WMP2.settings.enableErrorDialogs = False
        WMP3.settings.enableErrorDialogs = False
        EfeitoLabelArtistaPos = 1

        'Inicializando os Efeitos
        EfeitoMudandoRitmo = False
        CanalAtual = 0
        If ModoRadio = 1 Then
            ListaMusicas.Show()
        End If

        'Tentando iniciar o Zplay
        Try
            ' Exceptions here are swallowed. If creating or configuring a player fails,
            ' EstadoPlayer keeps the 0 set earlier.
            If SEngine = 0 Then
                ZPlayer = New libZPlay.ZPlay
                ZPlayer2 = New libZPlay.ZPlay
                ZPlayer3 = New libZPlay.ZPlay
                If ModoMono = True Then
                    ZPlayer.MixChannels(True, 50, 50)
                    ZPlayer2.MixChannels(True, 50, 50)
                    ZPlayer3.MixChannels(True, 50, 50)
                End If
                EstadoPlayer = 1
            Else
                ' All three players receive the same start level, GetVolume(50), so a crossfade
                ' between them starts balanced.
                WMP.settings.volume = GetVolume(50)
                WMP2.settings.volume = GetVolume(50)
                WMP3.settings.volume = GetVolume(50)
                EstadoPlayer = 1
            End If
        Catch ex As Exception

        End Try

        AbrirDJ()

        NomeVinheta = ""

        Dim BlocoVinheta As Boolean = False


        ' With background type 0 and no regular jingles configured, a special block with more than
        ' one entry takes over. Its folder EndBlocoFundo becomes the jingle folder, its count
        ' becomes NVinheta, and TipoVinheta is forced to 0. Example: NVinheta = 0 and
        ' BlocoEspecialNV = 3 give NVinheta = 3, read from EndBlocoFundo.
        If TipoFundo = 0 Then
            If NVinheta <= 0 Then
                If BlocoEspecialNV > 1 Then
                    BlocoVinheta = True
                    EndVinheta = EndBlocoFundo
                    NVinheta = BlocoEspecialNV
                    TipoVinheta = 0
                End If
            End If
        End If

        VinhetaAtu = 0

        PosVinheta = NVinheta

        FazerVinheta = False

        TocandoVinheta = False

        ModoVinheta = 0

        ' Normal jingles need a count above 0, while block jingles need above 1. Loading errors
        ' are swallowed, and FazerVinheta then stays False, so playback runs without jingles.
        If BlocoVinheta = False Then
            If NVinheta > 0 Then
                Try
                    CarregarVinhetas()
                    If NumVinhetas > 0 Then
                        FazerVinheta = True
                    End If
                Catch ex As Exception

                End Try
            End If
        Else
            If NVinheta > 1 Then
                Try
                    CarregarVinhetas()
                    If NumVinhetas > 0 Then
                        FazerVinheta = True
                    End If
                Catch ex As Exception

                End Try
            End If

        End If


        CarregarVinhetasNovo()

        ' PosVinheta is assigned again after CarregarVinhetasNovo, so it matches NVinheta as it
        ' stands after that call.
        PosVinheta = NVinheta

        'Inicializar Barras Cinza


        Barra1.BackColor = Color.FromArgb(60, Color.White)
        Barra2.BackColor = Color.FromArgb(60, Color.White)
        BMusica1.BackColor = Color.FromArgb(40, Color.White)
        BMusica2.BackColor = Color.FromArgb(20, Color.White)
        BMusica3.BackColor = Color.FromArgb(10, Color.White)

        FundoTransp = 20

        Carregado = True

        Timer1.Enabled = True
        Timer3.Enabled = True
        Timer4.Enabled = True
        TimerVol.Enabled = True
        Timer8.Enabled = False 'Era TimerHora
        Timer9.Enabled = True

        ChecarDwlMusicas()
        ' ModoControle is set to 1 at the top of this method, so stale commands are always deleted
        ' before Timer10 starts handling new ones.
        If ModoControle = 1 Then
            ApagarComandos()
            Timer10.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Deletes every .cre file in the controle folder under APPPath. Any error, such as a missing
    ''' folder or a locked file, is swallowed, and files not yet reached stay on disk.
    ''' </summary>
    Public Sub ApagarComandos()
        Try
            Dim DirInfo As New DirectoryInfo(APPPath & "\controle")
            Dim FilesArray As FileInfo() = DirInfo.GetFiles("*.cre")
            If FilesArray.Length > 0 Then

                Dim i As Integer
                For i = 0 To FilesArray.Length - 1
                    Dim Arq As String
                    Arq = APPPath & "\controle\" & FilesArray(i).Name
                    System.IO.File.Delete(Arq)
                Next i
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Always returns 1 and does nothing else.
    ''' </summary>
    Function EnviarConfig() As Integer
        EnviarConfig = 1
    End Function


    ''' <summary>
    ''' Each version is read independently. If a file is missing or unreadable, that version stays
    ''' an empty string, and the tooltip shows it blank. JaltaVio is looked up beside this
    ''' program, while the updater is looked up under APPPath.
    ''' </summary>
    Sub PegarVersoes()
        VersaoEnvioLogs = ""
        VersaoRadioIE = ""
        Try
            VersaoEnvioLogs = FileVersionInfo.GetVersionInfo(My.Application.Info.DirectoryPath & "\JaltaVio.exe").ProductVersion.ToString
        Catch ex As Exception

        End Try
        Try
            VersaoRadioIE = FileVersionInfo.GetVersionInfo(APPPath & "RadioNordevoIE.exe").ProductVersion.ToString
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Scans EndVinheta and sorts audio files into two groups. Files tagged "fixo" by ChecarTags
    ''' are collected locally and passed to ProcessarTags. All others go into EndVinhetaArq, and
    ''' their count becomes NumVinhetas. When the folder has no files, NumVinhetas and EstadoVinheta
    ''' are left as they were. NovaSequenciaVinheta runs only when TipoVinheta is 1.
    ''' </summary>
    Sub CarregarVinhetas()

        ' Holds up to 101 fixed jingle paths, indexes 0 to 100.
        Dim VinhetaFixa(100) As String
        Dim DirInfo As New DirectoryInfo(EndVinheta)
        Dim FilesArray As FileInfo() = DirInfo.GetFiles("*.*") 'Pegando os arquivos de audio do diretório
        Array.Sort(FilesArray, AddressOf OrdemDoNome)

        Dim TotalVinhetas As Integer = 0
        Dim VinhetaAtual As Integer = 0
        Dim TotalTempVinhetas As Integer = 0
        'Loop que Cria o Array
        If FilesArray.Length > 0 Then


            For i = 0 To FilesArray.Length - 1
                ' Mid from Len − 3 takes the last four characters. Example: "spot.mp3" has length
                ' 8, so Mid(name, 5) gives ".mp3". The comparison is case-sensitive, so ".MP3"
                ' does not match.
                If Mid(FilesArray(i).Name, Len(FilesArray(i).Name) - 3) = ".mp3" Then
                    If ChecarTags(FilesArray(i).Name, "fixo") = True Then
                        VinhetaFixa(TotalTempVinhetas) = EndVinheta & FilesArray(i).Name
                        TotalTempVinhetas = TotalTempVinhetas + 1
                    Else
                        EndVinhetaArq(TotalVinhetas) = EndVinheta & FilesArray(i).Name
                        TotalVinhetas = TotalVinhetas + 1
                    End If
                End If
                If Mid(FilesArray(i).Name, Len(FilesArray(i).Name) - 3) = ".wav" Then
                    If ChecarTags(FilesArray(i).Name, "fixo") = True Then
                        VinhetaFixa(TotalTempVinhetas) = EndVinheta & FilesArray(i).Name
                        TotalTempVinhetas = TotalTempVinhetas + 1
                    Else
                        EndVinhetaArq(TotalVinhetas) = EndVinheta & FilesArray(i).Name
                        TotalVinhetas = TotalVinhetas + 1
                    End If
                End If
            Next i

            ' NumVinhetas counts only the untagged files. NumVinhetaFixa is reset before the
            ' tagged files are processed.
            NumVinhetas = TotalVinhetas
            NumVinhetaFixa = 0
            If TotalTempVinhetas > 0 Then
                Dim v As Integer

                For v = 0 To TotalTempVinhetas - 1
                    ProcessarTags(VinhetaFixa(v), 0)
                Next

            End If


            EstadoVinheta = 1
        End If


        If TipoVinheta = 1 Then
            NovaSequenciaVinheta()
        End If
    End Sub

End Class
