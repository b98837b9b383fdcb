''' <summary>
''' Plays muted background clips in a window and, when the main window asks for it, swaps in a block
''' of special clips with sound. Loading methods scan folders into fixed-size path arrays, and
''' sequence builders turn those arrays into an ordered playlist. Timer1_Tick polls the player on
''' every tick and starts the next entry whenever the current one stops or stalls. The shared flags
''' ModoEspecial, IndoModoEspecial and EspecialFundoPausado steer each tick to the background list
''' (EndVideo), to the special list (EndVideoEsp2) or to no work at all. Video_Load must load and
''' sequence the lists before a tick can play them, and EstadoVideo 99 from a failed load makes the
''' next tick close the window.
''' </summary>
Public Class Video
    'EstadoVideo: 0 off
    'EstadoVideo: 1 carregando as imagens
    'EstadoVideo: 2 executando
    Dim EstadoVideo As Integer
    ''' <summary>
    ''' Background playlist with slots 0 to 100, counted by NumVideos. It holds folder order for the
    ''' standard and shuffled modes, or the generated taco sequence when BlocoFundoTipo is 2.
    ''' </summary>
    Dim EndVideo(100) As String
    ''' <summary>
    ''' Shuffled order of EndVideo slots used when BlocoFundoTipo is 1; NovaSequenciaVideo fills it
    ''' as a permutation of 0 to NumVideos - 1.
    ''' </summary>
    Dim OrdemTocar(100) As Integer
    ''' <summary>
    ''' Every video file found in the special folder, in name order and counted by NumVideosEsp;
    ''' EntrarModoEspecial sorts them into groups by file-name prefix.
    ''' </summary>
    Dim EndVideoEsp(200) As String
    ''' <summary>
    ''' The special playlist that VideoTocarEsp actually plays, counted by NumVideosEsp2 and walked
    ''' by VideoAtuEsp2. In taco mode it may hold several blocks, each closed by the "FINAL" marker.
    ''' </summary>
    Dim EndVideoEsp2(200) As String
    ''' <summary>
    ''' Scratch lists that EntrarModoEspecial fills with the opening commercials, the middle clips
    ''' and the closing commercials of a non-taco special block.
    ''' </summary>
    Dim EndVideoEspE(100) As String
    Dim EndVideoEspP(100) As String
    Dim EndVideoEspS(100) As String
    ''' <summary>
    ''' Taco clip paths, one array per subfolder; EndTacoComercialFundo is filled from the top of
    ''' the background folder itself. Row i of EndTacoRir2 holds the clips of the folder paired with
    ''' comedy clip EndTacoRir(i).
    ''' </summary>
    Dim EndTacoComercial(100) As String
    Dim EndTacoComercialFundo(100) As String
    Dim EndTacoMusic(100) As String
    Dim EndTacoAbertura(100) As String
    Dim EndTacoSaida(100) As String
    Dim EndTacoRir(100) As String
    Dim EndTacoRir2(100, 100) As String
    ''' <summary>
    ''' Used-slot counts for the taco arrays above. A folder with no files at all leaves its count
    ''' at the previous value.
    ''' </summary>
    Dim NumTacoComercial As Integer
    Dim NumTacoComercialFundo As Integer
    Dim NumTacoMusic As Integer
    Dim NumTacoAbertura As Integer
    Dim NumTacoSaida As Integer
    Dim NumTacoRir As Integer
    Dim NumTacoRir2(100) As Integer
    ''' <summary>
    ''' Index orders into EndVideoEspE, EndVideoEspP and EndVideoEspS for the special block being
    ''' built.
    ''' </summary>
    Dim OrdemTocarE(100) As Integer
    Dim OrdemTocarP(100) As Integer
    Dim OrdemTocarS(100) As Integer
    ''' <summary>
    ''' Position in the background list. It starts at -1 so that the first VideoTocar plays slot 0,
    ''' and NovaSequenciaVideo reads -1 as the very first shuffle.
    ''' </summary>
    Dim VideoAtu As Integer
    Dim NumVideos As Integer
    Dim NumVideosEsp As Integer
    ''' <summary>
    ''' Rotation start points for the sequential special mode; they are kept between blocks so each
    ''' new block continues the rotation instead of starting over.
    ''' </summary>
    Dim VideoAtuEsp As Integer
    Dim VideoAtuEspE As Integer
    Dim VideoAtuEspS As Integer
    ''' <summary>
    ''' Length and current position of EndVideoEsp2. VideoAtuEsp2 survives between special entries,
    ''' which lets taco mode play one stored block per entry.
    ''' </summary>
    Dim NumVideosEsp2 As Integer
    Dim VideoAtuEsp2 As Integer
    ''' <summary>
    ''' Set once the window goes full screen and never cleared in this class, so every later clip
    ''' change repeats the full-screen hand-off.
    ''' </summary>
    Dim WMPFull As Boolean
    ''' <summary>
    ''' Pending full-screen request: the player stays hidden until Timer1_Tick sees playState
    ''' Playing, then turns on fullScreen and shows it again.
    ''' </summary>
    Dim WMPFull2 As Boolean
    ''' <summary>
    ''' Counts play() retries while the player sits in the Ready state. Every new clip resets it,
    ''' and Timer1_Tick skips to the next clip once it passes 5.
    ''' </summary>
    Dim ErrosVideo As Integer
    ''' <summary>
    ''' Undoes the load-time cursor hiding and the special-mode flag, so neither outlives this
    ''' window.
    ''' </summary>
    Private Sub Video_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ModoEspecial = 0 'Fecham as configuracoes do modo especial
        ShowCursor(1) 'voltamos com o mouse
    End Sub
    ''' <summary>
    ''' Starts muted; volume is raised only while a special block runs, through AjusteVolumeVideo.
    ''' EstadoVideo becomes 1 once a list is ready, which is the cue Timer1_Tick waits for before
    ''' playing the first clip.
    ''' </summary>
    Private Sub Video_Load(sender As Object, e As EventArgs) Handles Me.Load
        WMPVideo.settings.volume = 0
        If SumirMouse = 1 Then
            ShowCursor(0)
        End If
        If ModoDebug = False Then
            ' uiMode "none" hides the player's own controls; debug mode leaves them visible.
            WMPVideo.uiMode = "none"
        End If
        EstadoVideo = 0
        VideoAtu = -1
        Try
            ' TipoFundo 0 loads nothing and 1 loads video folders. TipoFundo 2 only sets the
            ' state, so that Timer1_Tick loops APPPath & "ini.mp3".
            Select Case TipoFundo
                Case 0 'verificar se não tem configurado o fundo
                Case 1
                    'TipoBlocoFundo ("1 - Padrão")||("2 - Bloco Taco")|
                    If BlocoFundoTipo = 2 Then
                        ' Taco lists load whatever BlocoFundoAtivo says, but Timer1_Tick still
                        ' plays the background only when BlocoFundoAtivo is 1.
                        CarregarVideosTaco()
                        ' The taco background list is built right away. EstadoVideo is set here
                        ' because CarregarVideosTaco, unlike CarregarVideosFundo, never sets it.
                        NovaSequenciaVideoTaco()
                        EstadoVideo = 1
                    Else
                        If BlocoFundoAtivo = 1 Then
                            CarregarVideosFundo()
                            ' Only the shuffled mode needs an order up front; the standard mode
                            ' plays EndVideo in folder order.
                            If BlocoFundoTipo = 1 Then NovaSequenciaVideo()
                        End If
                        If BlocoEspecialAtivo = 1 Then
                            ' This only loads the special files. The special playlist itself is
                            ' rebuilt by EntrarModoEspecial each time a block starts.
                            CarregarVideosEspecial()
                        End If
                    End If
                Case 2
                    EstadoVideo = 1
            End Select

        Catch ex As Exception
            ' Any failure here, such as GetFiles raising DirectoryNotFoundException for a missing
            ' folder, is shown once. EstadoVideo 99 then makes the next Timer1_Tick close the
            ' window.
            MsgBox(ex.Message)
            EstadoVideo = 99
        End Try
    End Sub
    ''' <summary>
    ''' Collects the background folder's video files into EndVideo by testing each file name's
    ''' ending against a fixed list of extensions. EndBlocoFundo is joined directly to the file
    ''' name, so it must end with a path separator.
    ''' </summary>
    Public Sub CarregarVideosFundo()
        Dim Diretorio, Arquivos, Consulta, Item As Integer
        Dim qDir As New System.IO.DirectoryInfo(EndBlocoFundo)
        Dim fiArr As System.IO.FileInfo() = qDir.GetFiles("*.*")
        Array.Sort(fiArr, AddressOf OrdemDoNome)
        Dim fri As System.IO.FileInfo
        Arquivos = 0
        ' A folder with no files leaves NumVideos and EstadoVideo as they were, so Timer1_Tick has
        ' nothing to start.
        If fiArr.Length > 0 Then             'Se o Length for maior que 0 no diretório foram localizados arquivos de vídeo
            For Item = 0 To fiArr.Length - 1
                ' EndVideo holds 101 paths, so a larger folder plays its first 101 videos.
                If Arquivos > 100 Then Exit For
                ' Mid from Len - 3 returns the last four characters: for "clip.wmv" (length 8) it
                ' starts at position 5 and yields ".wmv". The start is Len - 4 for ".mpeg" and Len
                ' - 2 for ".ts", to match those lengths.
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".wmv" Then EndVideo(Arquivos) = EndBlocoFundo + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".avi" Then EndVideo(Arquivos) = EndBlocoFundo + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 4) = ".mpeg" Then EndVideo(Arquivos) = EndBlocoFundo + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mpg" Then EndVideo(Arquivos) = EndBlocoFundo + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".flv" Then EndVideo(Arquivos) = EndBlocoFundo + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mov" Then EndVideo(Arquivos) = EndBlocoFundo + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mp4" Then EndVideo(Arquivos) = EndBlocoFundo + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".vob" Then EndVideo(Arquivos) = EndBlocoFundo + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mkv" Then EndVideo(Arquivos) = EndBlocoFundo + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 2) = ".ts" Then EndVideo(Arquivos) = EndBlocoFundo + fiArr(Item).Name : Arquivos += 1
            Next
            ' Files with other extensions are skipped, so NumVideos can be lower than the folder's
            ' file count.
            NumVideos = Arquivos
            EstadoVideo = 1
        End If
    End Sub
    ''' <summary>
    ''' Fills the taco arrays from fixed subfolders of the background folder, with the folder's own
    ''' top-level videos becoming the background commercials (type 5). Every subfolder must exist,
    ''' because GetFiles raises on a missing one and Video_Load then closes the window.
    ''' </summary>
    Public Sub CarregarVideosTaco()
        'vou usar as variaveis de END especial para carregar os end da TACOs
        CarregarVideosEnd(EndBlocoFundo & "tacoabertura\", 1)
        CarregarVideosEnd(EndBlocoFundo & "tacocomercial\", 2)
        CarregarVideosEnd(EndBlocoFundo & "tacomusic\", 3)
        CarregarVideosEnd(EndBlocoFundo & "tacosaida\", 4)
        CarregarVideosEnd(EndBlocoFundo, 5)
        'para a pasta principal tacorir temos que fazer em duas etapas... 1 diretorios
        CarregarVideosRir(EndBlocoFundo & "tacorir\")
    End Sub
    ''' <summary>
    ''' Scans one folder with the same extension test as CarregarVideosFundo into a local buffer. It
    ''' then copies the buffer into the array chosen by tTipo and sets that array's count. A tTipo
    ''' outside 1 to 5 scans the folder but stores nothing.
    ''' </summary>
    Public Sub CarregarVideosEnd(ByVal tEnd As String, ByVal tTipo As Integer)
        'TEND = O endereco da pasta
        'tTipo = 1 = aberturas, 2 = comercial, 3 = music, 4 = saida, 5 = comercial especial
        Dim Item, Arquivos As Integer
        Dim EForn(100) As String
        Dim qDir As New System.IO.DirectoryInfo(tEnd)
        Dim fiArr As System.IO.FileInfo() = qDir.GetFiles("*.*")
        Array.Sort(fiArr, AddressOf OrdemDoNome)
        Dim fri As System.IO.FileInfo
        Arquivos = 0
        ' A folder with no files skips the copy, leaving the target array and its count as they
        ' were.
        If fiArr.Length > 0 Then             'Se o Length for maior que 0 no diretório foram localizados arquivos de vídeo
            For Item = 0 To fiArr.Length - 1
                If Arquivos > 100 Then Exit For
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".wmv" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".avi" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 4) = ".mpeg" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mpg" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mp4" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".flv" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mov" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".vob" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mkv" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 2) = ".ts" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
            Next
            Select Case tTipo
                Case 1
                    For Item = 0 To Arquivos - 1
                        EndTacoAbertura(Item) = EForn(Item)
                    Next
                    NumTacoAbertura = Arquivos
                Case 2
                    For Item = 0 To Arquivos - 1
                        EndTacoComercial(Item) = EForn(Item)
                    Next
                    NumTacoComercial = Arquivos
                Case 3
                    For Item = 0 To Arquivos - 1
                        EndTacoMusic(Item) = EForn(Item)
                    Next
                    NumTacoMusic = Arquivos
                Case 4
                    For Item = 0 To Arquivos - 1
                        EndTacoSaida(Item) = EForn(Item)
                    Next
                    NumTacoSaida = Arquivos
                Case 5
                    For Item = 0 To Arquivos - 1
                        EndTacoComercialFundo(Item) = EForn(Item)
                    Next
                    NumTacoComercialFundo = Arquivos
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Uses the same scan as CarregarVideosEnd, but stores into row tTipo of EndTacoRir2 and into
    ''' NumTacoRir2(tTipo). Here tTipo is the index of the comedy clip that the folder belongs to.
    ''' </summary>
    Public Sub CarregarVideosEndArt(ByVal tEnd As String, ByVal tTipo As Integer)
        Dim Item, Arquivos As Integer
        Dim EForn(100) As String
        Dim qDir As New System.IO.DirectoryInfo(tEnd)
        Dim fiArr As System.IO.FileInfo() = qDir.GetFiles("*.*")
        Array.Sort(fiArr, AddressOf OrdemDoNome)
        Dim fri As System.IO.FileInfo
        Arquivos = 0
        If fiArr.Length > 0 Then             'Se o Length for maior que 0 no diretório foram localizados arquivos de vídeo
            For Item = 0 To fiArr.Length - 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".wmv" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".avi" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 4) = ".mpeg" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mpg" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mp4" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".flv" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mov" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".vob" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mkv" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 2) = ".ts" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
            Next
            For Item = 0 To Arquivos - 1
                EndTacoRir2(tTipo, Item) = EForn(Item)
            Next
            NumTacoRir2(tTipo) = Arquivos
        End If
    End Sub
    ''' <summary>
    ''' Loads the comedy clips of tacorir and, for each one, the folder paired with it. Clip i of
    ''' EndTacoRir and row i of EndTacoRir2 must stay aligned, because NovaSequenciaVideoTacoEsp
    ''' picks the follow-up clip by that shared index.
    ''' </summary>
    Public Sub CarregarVideosRir(ByVal tEnd As String)
        Dim Diretorio, Item, Arquivos As Integer
        Dim EForn(100) As String
        Dim qDir As New System.IO.DirectoryInfo(tEnd)
        Dim fiArr As System.IO.FileInfo() = qDir.GetFiles("*.*")
        Array.Sort(fiArr, AddressOf OrdemDoNome)
        Dim fri As System.IO.FileInfo
        Arquivos = 0
        If fiArr.Length > 0 Then             'Se o Length for maior que 0 no diretório foram localizados arquivos de vídeo
            For Item = 0 To fiArr.Length - 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".wmv" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".avi" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 4) = ".mpeg" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mpg" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mp4" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".flv" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mov" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".vob" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mkv" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 2) = ".ts" Then EForn(Arquivos) = tEnd + fiArr(Item).Name : Arquivos += 1
            Next
            For Item = 0 To Arquivos - 1
                EndTacoRir(Item) = EForn(Item)
                ' The subfolder name is what GetNomeArquivo returns for the clip's path, placed
                ' under tEnd, so each clip needs such a subfolder on disk.
                CarregarVideosEndArt(tEnd & GetNomeArquivo(EndTacoRir(Item)) & "\", Item)
            Next
            NumTacoRir = Arquivos
        End If
    End Sub
    ''' <summary>
    ''' Collects the special folder's video files into EndVideoEsp. It leaves EstadoVideo alone, so
    ''' the background load alone decides when playback starts.
    ''' </summary>
    Public Sub CarregarVideosEspecial()
        Dim Diretorio, Arquivos, Consulta, Item As Integer
        Dim qDir As New System.IO.DirectoryInfo(EndBlocoEspecial)
        Dim fiArr As System.IO.FileInfo() = qDir.GetFiles("*.*")
        Array.Sort(fiArr, AddressOf OrdemDoNome)
        Dim fri As System.IO.FileInfo
        Arquivos = 0
        If fiArr.Length > 0 Then             'Se o Length for maior que 0 no diretório foram localizados arquivos de vídeo
            For Item = 0 To fiArr.Length - 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".wmv" Then EndVideoEsp(Arquivos) = EndBlocoEspecial + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".avi" Then EndVideoEsp(Arquivos) = EndBlocoEspecial + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 4) = ".mpeg" Then EndVideoEsp(Arquivos) = EndBlocoEspecial + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mpg" Then EndVideoEsp(Arquivos) = EndBlocoEspecial + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mp4" Then EndVideoEsp(Arquivos) = EndBlocoEspecial + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".flv" Then EndVideoEsp(Arquivos) = EndBlocoEspecial + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mov" Then EndVideoEsp(Arquivos) = EndBlocoEspecial + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".vob" Then EndVideoEsp(Arquivos) = EndBlocoEspecial + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 3) = ".mkv" Then EndVideoEsp(Arquivos) = EndBlocoEspecial + fiArr(Item).Name : Arquivos += 1
                If Mid(fiArr(Item).Name, Len(fiArr(Item).Name) - 2) = ".ts" Then EndVideoEsp(Arquivos) = EndBlocoEspecial + fiArr(Item).Name : Arquivos += 1
            Next
            NumVideosEsp = Arquivos
        End If
        '_________ FIM ______________________________________________________________
    End Sub

    Private Sub WMPVideo_Enter(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Advances to the next background clip in the way BlocoFundoTipo selects and starts it.
    ''' Wrapping past the last slot returns to 0; in the shuffled and taco modes it also builds a
    ''' fresh sequence first. Errors are swallowed and EstadoVideo keeps its value, so Timer1_Tick
    ''' tries again on a later tick.
    ''' </summary>
    Public Sub VideoTocar()
        If BlocoFundoTipo = 0 Then
            VideoAtu += 1
            ' With NumVideos = 3, VideoAtu runs 0, 1, 2 and then wraps from 3 to 0.
            If VideoAtu > NumVideos - 1 Then VideoAtu = 0
            Try
                ErrosVideo = 0 'zerar contador para nao entrar em loop
                ' The URL is reassigned only when it changes, so a one-clip list is restarted with
                ' play() rather than reloaded.
                If WMPVideo.URL <> EndVideo(VideoAtu) Then WMPVideo.URL = EndVideo(VideoAtu)
                'Verificar se o player esta em fullscreen para fazer gambiarra..tem quwe sumir o player
                'fazer sumir o player, esperar playing e colocar em full!!!!!!
                If WMPFull = True Then
                    ' The player stays hidden until the clip is playing; Timer1_Tick then sets
                    ' fullScreen and shows it again.
                    WMPVideo.Visible = False
                    WMPFull2 = True
                End If
                WMPVideo.Ctlcontrols.play()
                ' State 2 makes Timer1_Tick watch playState for the end of this clip.
                EstadoVideo = 2
            Catch ex As Exception
            End Try
        Else
            If BlocoFundoTipo = 1 Then
                VideoAtu += 1
                '*********************************************************************************************************************************
                'TIPO 0 = Play list normal oder de pasta
                'TIPO 1 = Play list aleatorio oder de pasta

                If VideoAtu > NumVideos - 1 Then
                    VideoAtu = 0
                    ' A reshuffle happens only after the whole order has played, and the new order
                    ' avoids starting with the clip that just finished.
                    NovaSequenciaVideo()
                End If

                Try
                    ErrosVideo = 0 'zerar contador para nao entrar em loop
                    ' OrdemTocar maps the play position to an EndVideo slot.
                    If WMPVideo.URL <> EndVideo(OrdemTocar(VideoAtu)) Then WMPVideo.URL = EndVideo(OrdemTocar(VideoAtu))
                    'Verificar se o player esta em fullscreen para fazer gambiarra..tem quwe sumir o player
                    'fazer sumir o player, esperar playing e colocar em full!!!!!!
                    If WMPFull = True Then
                        WMPVideo.Visible = False
                        WMPFull2 = True
                    End If
                    WMPVideo.Ctlcontrols.play()
                    EstadoVideo = 2
                Catch ex As Exception
                End Try
            Else
                'propria opcao taco opcao 2
                VideoAtu += 1
                If VideoAtu > NumVideos - 1 Then
                    VideoAtu = 0
                    ' Rebuilding the taco sequence overwrites EndVideo and NumVideos, so the new
                    ' cycle may have a different length.
                    NovaSequenciaVideoTaco() 'criar nova seq aqui
                End If
                Try
                    ErrosVideo = 0 'zerar contador para nao entrar em loop
                    If WMPVideo.URL <> EndVideo(VideoAtu) Then WMPVideo.URL = EndVideo(VideoAtu)
                    'Verificar se o player esta em fullscreen para fazer gambiarra..tem quwe sumir o player
                    'fazer sumir o player, esperar playing e colocar em full!!!!!!
                    If WMPFull = True Then
                        WMPVideo.Visible = False
                        WMPFull2 = True
                    End If
                    WMPVideo.Ctlcontrols.play()
                    EstadoVideo = 2
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Plays the next entry of EndVideoEsp2, or leaves special mode when the list ends or the entry
    ''' is the "FINAL" marker. VideoAtuEsp2 is left on the marker, so the next taco entry resumes
    ''' with the block after it.
    ''' </summary>
    Public Sub VideoTocarEsp()
        VideoAtuEsp2 += 1
        If VideoAtuEsp2 > NumVideosEsp2 - 1 Then
            SairModoEspecial()
        Else
            If EndVideoEsp2(VideoAtuEsp2) = "FINAL" Then
                SairModoEspecial()
            Else
                Try
                    ErrosVideo = 0 'zerar contador para nao entrar em loop
                    ' The URL is always assigned here, so two identical entries in a row are both
                    ' loaded.
                    WMPVideo.URL = EndVideoEsp2(VideoAtuEsp2)
                    'Verificar se o player esta em fullscreen para fazer gambiarra..tem quwe sumir o player
                    'fazer sumir o player, esperar playing e colocar em full!!!!!!
                    If WMPFull = True Then
                        WMPVideo.Visible = False
                        WMPFull2 = True
                    End If
                    WMPVideo.Ctlcontrols.play()
                    EstadoVideo = 2
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a random permutation of 0 to NumVideos - 1 into OrdemTocar by drawing indices and
    ''' rejecting any already placed; Random.Next(0, NumVideos) returns 0 to NumVideos - 1.
    ''' </summary>
    Public Sub NovaSequenciaVideo()
        Dim NoSeq As Boolean
        Dim VideoAtu2, Arq2 As Integer
        Dim gerador As New Random
        For Arq2 = 0 To NumVideos - 1
            NoSeq = False
            While NoSeq = False
                VideoAtu2 = gerador.Next(0, NumVideos)
                NoSeq = True
                ' On a reshuffle, slot 0 may not repeat the previous order's last clip unless it is the
                ' only one. With NumVideos = 3 and an old order of 2, 0, 1, the new order cannot begin
                ' with 1.
                If Arq2 = 0 And VideoAtu <> -1 And NumVideos > 1 Then If VideoAtu2 = OrdemTocar(NumVideos - 1) Then NoSeq = False
                If NoSeq = True Then
                    For Item = 0 To Arq2 - 1
                        ' Setting Item past Arq2 - 1 ends the For loop early, a way of leaving
                        ' loops used throughout this class.
                        If OrdemTocar(Item) = VideoAtu2 Then NoSeq = False : Item = Arq2 + 1
                    Next
                    If NoSeq = True Then OrdemTocar(Arq2) = VideoAtu2
                End If
            End While
        Next
        ' Debug mode copies the play order into FormDebug's list.
        If ModoDebug = True Then
            FormDebug.List1.Items.Clear()
            For Item = 0 To NumVideos - 1
                FormDebug.List1.Items.Add(EndVideo(OrdemTocar(Item)))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds the taco background playlist directly into EndVideo as rounds of two background
    ''' commercials, plus one music clip when BlocoEspecialTipo is 2. IndComercial holds each slot's
    ''' commercial index and IndMusica its music index, with -1 for the other kind. Until every clip of a
    ''' kind has been used once, picks of that kind are unique across the whole list; after that
    ''' they only have to differ from the last four slots, or for commercials from the last
    ''' (commercials - 1) slots when there are fewer, so that one clip always lies outside them. The
    ''' four slots hold one music pick, so a single music clip is simply repeated.
    ''' </summary>
    Public Sub NovaSequenciaVideoTaco()
        Dim NoSeq As Boolean
        Dim FimSeq As Boolean
        Dim VideoAtu2, Arq2, A, Item, VcomercialFundo, VMusic As Integer
        Dim gerador As New Random
        Dim IndComercial(100), IndMusica(100) As Object
        'criar uma sequencia de abertura, comercial, musica, comercial, abertura musica comercial
        FimSeq = False
        ' Example with 5 commercials and no music: rounds fill slots 0 and 1, then 2 and 3, then
        ' slot 4 with the fifth distinct clip. Slot 5 falls under the last-four rule, and slots 1
        ' to 4 block four clips, so it repeats slot 0's clip. The loop then ends with NumVideos =
        ' 6.
        Arq2 = 0
        While FimSeq = False
            For A = 0 To 1 ' o comercial
                NoSeq = False
                While NoSeq = False
                    VideoAtu2 = gerador.Next(0, NumTacoComercialFundo)
                    NoSeq = True
                    ' VcomercialFundo counts the distinct commercials placed so far; once it
                    ' reaches NumTacoComercialFundo, the looser recent-window check below applies.
                    If VcomercialFundo <> NumTacoComercialFundo Then
                        If NoSeq = True Then
                            For Item = 0 To Arq2 - 1
                                If IndComercial(Item) = VideoAtu2 Then NoSeq = False : Item = Arq2 + 1
                            Next
                            If NoSeq = True Then IndComercial(Arq2) = VideoAtu2 : IndMusica(Arq2) = -1 : EndVideo(Arq2) = EndTacoComercialFundo(VideoAtu2) : Arq2 += 1 : VcomercialFundo += 1
                        End If
                    Else
                        If NoSeq = True Then
                            ' The window starts at Arq2 - 4, or closer with fewer than five
                            ' commercials, and indices below 0 near the start of the list are skipped.
                            For Item = Arq2 - Math.Min(4, NumTacoComercialFundo - 1) To Arq2 - 1
                                If Item >= 0 Then
                                    If IndComercial(Item) = VideoAtu2 Then NoSeq = False : Item = Arq2 + 1
                                End If
                            Next
                            If NoSeq = True Then IndComercial(Arq2) = VideoAtu2 : IndMusica(Arq2) = -1 : EndVideo(Arq2) = EndTacoComercialFundo(VideoAtu2) : Arq2 += 1
                        End If
                    End If

                End While
            Next
            If BlocoEspecialTipo = 2 Then
                NoSeq = False
                While NoSeq = False
                    VideoAtu2 = gerador.Next(0, NumTacoMusic)
                    NoSeq = True
                    If VMusic <> NumTacoMusic Then
                        If NoSeq = True Then
                            For Item = 0 To Arq2 - 1
                                If IndMusica(Item) = VideoAtu2 Then NoSeq = False : Item = Arq2 + 1
                            Next
                            If NoSeq = True Then IndMusica(Arq2) = VideoAtu2 : IndComercial(Arq2) = -1 : EndVideo(Arq2) = EndTacoMusic(VideoAtu2) : Arq2 += 1 : VMusic += 1
                        End If
                    Else
                        If NoSeq = True Then
                            For Item = Arq2 - 4 To Arq2 - 1
                                If Item >= 0 And NumTacoMusic > 1 Then
                                    If IndMusica(Item) = VideoAtu2 Then NoSeq = False : Item = Arq2 + 1
                                End If
                            Next
                            If NoSeq = True Then IndMusica(Arq2) = VideoAtu2 : IndComercial(Arq2) = -1 : EndVideo(Arq2) = EndTacoMusic(VideoAtu2) : Arq2 += 1
                        End If
                    End If
                End While
            End If
            ' The limit is checked only after a whole round of at most three slots, so the list
            ' stops at 93 slots at most, within EndVideo's 101.
            If Arq2 > 90 Then FimSeq = True 'quebrar o loop pois foi ultrapassado o limite de programas
            If BlocoEspecialTipo = 2 Then
                ' The list ends once every commercial, and with BlocoEspecialTipo 2 every music
                ' clip, has appeared at least once.
                If VcomercialFundo >= NumTacoComercialFundo And VMusic >= NumTacoMusic Then FimSeq = True
            Else
                If VcomercialFundo >= NumTacoComercialFundo Then FimSeq = True
            End If

        End While
        NumVideos = Arq2
        If ModoDebug = True Then
            FormDebug.List1.Items.Clear()
            For Item = 0 To NumVideos - 1
                FormDebug.List1.Items.Add(EndVideo(Item))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds taco special blocks into EndVideoEsp2. Each block is the first opening clip, then one
    ''' commercial, then (with BlocoEspecialTipo 2) one comedy clip and a random clip from that
    ''' comedy clip's paired folder, then the first ending clip and a "FINAL" marker. Picks follow
    ''' the background builder's uniqueness rule, but with a seven-slot window that holds the
    ''' previous block's pick, so a kind with a single clip repeats it. Blocks repeat until
    ''' every commercial, and comedy clip if used, has appeared, or until the list passes 190 slots.
    ''' </summary>
    Public Sub NovaSequenciaVideoTacoEsp()
        Dim NoSeq As Boolean
        Dim FimSeq As Boolean
        Dim VideoAtu2, Arq2, A, Item, Vcomercial, VRir As Integer
        Dim gerador As New Random
        Dim IndComercial(200), IndRir(200) As Object
        'criar uma sequencia de abertura, comercial, musica, comercial, abertura musica comercial
        FimSeq = False
        Arq2 = 0
        While FimSeq = False
            ' Only EndTacoAbertura(0) and, below, EndTacoSaida(0) are ever used from those
            ' folders. Their IndComercial and IndRir entries are -1, so these slots never block a pick.
            EndVideoEsp2(Arq2) = EndTacoAbertura(0)
            IndComercial(Arq2) = -1 : IndRir(Arq2) = -1 : Arq2 += 1
            NoSeq = False
            While NoSeq = False
                VideoAtu2 = gerador.Next(0, NumTacoComercial)
                NoSeq = True
                If Vcomercial <> NumTacoComercial Then
                    If NoSeq = True Then
                        For Item = 0 To Arq2 - 1
                            If IndComercial(Item) = VideoAtu2 Then NoSeq = False : Item = Arq2 + 1
                        Next
                        If NoSeq = True Then IndComercial(Arq2) = VideoAtu2 : IndRir(Arq2) = -1 : EndVideoEsp2(Arq2) = EndTacoComercial(VideoAtu2) : Arq2 += 1 : Vcomercial += 1
                    End If
                Else
                    If NoSeq = True Then
                        For Item = Arq2 - 7 To Arq2 - 1
                            If Item >= 0 And NumTacoComercial > 1 Then
                                If IndComercial(Item) = VideoAtu2 Then NoSeq = False : Item = Arq2 + 1
                            End If
                        Next
                        If NoSeq = True Then IndComercial(Arq2) = VideoAtu2 : IndRir(Arq2) = -1 : EndVideoEsp2(Arq2) = EndTacoComercial(VideoAtu2) : Arq2 += 1
                    End If
                End If

            End While
            If BlocoEspecialTipo = 2 Then
                NoSeq = False
                While NoSeq = False
                    VideoAtu2 = gerador.Next(0, NumTacoRir)
                    NoSeq = True
                    If VRir <> NumTacoRir Then
                        If NoSeq = True Then
                            For Item = 0 To Arq2 - 1
                                If IndRir(Item) = VideoAtu2 Then NoSeq = False : Item = Arq2 + 1
                            Next
                            If NoSeq = True Then IndRir(Arq2) = VideoAtu2 : IndComercial(Arq2) = -1 : EndVideoEsp2(Arq2) = EndTacoRir(VideoAtu2) : Arq2 += 1 : VRir += 1
                        End If
                    Else
                        If NoSeq = True Then
                            For Item = Arq2 - 7 To Arq2 - 1
                                If Item >= 0 And NumTacoRir > 1 Then
                                    If IndRir(Item) = VideoAtu2 Then NoSeq = False : Item = Arq2 + 1
                                End If
                            Next
                            If NoSeq = True Then IndRir(Arq2) = VideoAtu2 : IndComercial(Arq2) = -1 : EndVideoEsp2(Arq2) = EndTacoRir(VideoAtu2) : Arq2 += 1
                        End If
                    End If
                End While
                'aqui caso foi um rir entramos nessa etapa para inserir um outro rir dentro do rir
                Item = CInt(IndRir(Arq2 - 1))
                ' The comedy clip was just placed at Arq2 - 1, so its IndRir entry is its index in
                ' EndTacoRir and selects the matching row of EndTacoRir2.
                VideoAtu2 = gerador.Next(0, NumTacoRir2(Item))
                EndVideoEsp2(Arq2) = EndTacoRir2(Item, VideoAtu2)
                IndComercial(Arq2) = -1 : IndRir(Arq2) = -1 : Arq2 += 1
            End If
            EndVideoEsp2(Arq2) = EndTacoSaida(0)
            IndComercial(Arq2) = -1 : IndRir(Arq2) = -1 : Arq2 += 1
            ' The marker stops VideoTocarEsp at the end of each block, so one block plays per
            ' special entry.
            EndVideoEsp2(Arq2) = "FINAL"
            IndComercial(Arq2) = -1 : IndRir(Arq2) = -1 : Arq2 += 1
            ' The limit is checked after a whole block of at most six slots, so the list stops at
            ' 196 slots at most, within EndVideoEsp2's 201.
            If Arq2 > 190 Then FimSeq = True 'quebrar o loop pois foi ultrapassado o limite de programas
            If BlocoEspecialTipo = 2 Then
                If Vcomercial >= NumTacoComercial And VRir >= NumTacoRir Then FimSeq = True
            Else
                If Vcomercial >= NumTacoComercial Then FimSeq = True
            End If

        End While
        ' Set to -1 so that VideoTocarEsp starts at slot 0. With 2 commercials and
        ' BlocoEspecialTipo 3, two four-slot blocks give NumVideosEsp2 = 8, with markers at slots
        ' 3 and 7.
        VideoAtuEsp2 = -1
        NumVideosEsp2 = Arq2
        If ModoDebug = True Then
            FormDebug.List1.Items.Clear()
            For Item = 0 To NumVideosEsp2 - 1
                FormDebug.List1.Items.Add(EndVideoEsp2(Item))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Pauses the background while a special block runs elsewhere: the flag makes Timer1_Tick skip
    ''' all work, and the player is stopped and hidden.
    ''' </summary>
    Public Sub EntrarModoEspecialFundo()
        'esse programa é usado unicamente em modo taco RIR
        'pausar o video de fundo
        'chamado no modo especial
        'este do fundo e não do especial
        EspecialFundoPausado = True
        WMPVideo.Ctlcontrols.stop()
        WMPVideo.Visible = False
    End Sub
    ''' <summary>
    ''' Does not restart playback itself. When not in special mode, the next tick sees the stopped
    ''' player in state 2 and calls VideoTocar, which moves on to the next clip.
    ''' </summary>
    Public Sub SairModoEspecialFundo()
        EspecialFundoPausado = False
        WMPVideo.Visible = True
    End Sub

    ''' <summary>
    ''' Drives all playback. Windows Forms timers raise Tick on the UI thread, here at the default
    ''' 100 ms interval since none is set. Each tick finishes any pending full-screen switch, starts
    ''' a requested special block, and then tends the list that TipoFundo and ModoEspecial select.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If EstadoVideo = 99 Then Me.Close()
        ' While paused, nothing runs, including the full-screen switch.
        If EspecialFundoPausado = True Then
        Else
            If WMPFull2 = True Then
                ' The switch waits until the clip is really playing, which matches the hiding done
                ' in VideoTocar, VideoTocarEsp and IrFullScreen.
                If WMPVideo.playState = WMPLib.WMPPlayState.wmppsPlaying Then WMPVideo.fullScreen = True : WMPVideo.Visible = True : WMPFull2 = False
            End If
            ' EntrarModoEspecial clears IndoModoEspecial, so each request is served once, and the
            ' same tick then takes the special branch below.
            If ModoEspecial = 1 And IndoModoEspecial = True Then EntrarModoEspecial()
            Select Case TipoFundo
                Case 0 'verificar se não tem configurado o fundo
                Case 1
                    If ModoEspecial = 1 And IndoModoEspecial = False Then
                        ' Reapplied on every tick, so changes to the main window's volume slider
                        ' take effect during a block. The background branch never raises the
                        ' volume, so background clips stay at the 0 set by Video_Load and
                        ' SairModoEspecial.
                        WMPVideo.settings.volume = AjusteVolumeVideo
                        If BlocoEspecialAtivo = 1 Then
                            'AQUI TOCO DA LISTA VIDEO OU VIDEO ESP LEVANTADO?????????
                            'Usar condição $# Bloco especial ativo #$
                            If EstadoVideo = 1 Then VideoTocarEsp()
                            ' EntrarModoEspecial stops the player, so the Stopped state seen here
                            ' is what starts the first clip of a block.
                            If EstadoVideo = 2 Then
                                If WMPVideo.playState = WMPLib.WMPPlayState.wmppsStopped Then VideoTocarEsp()
                                ' Ready means a clip is loaded but not playing. play() is retried
                                ' on six ticks (ErrosVideo 0 to 5), and on the seventh tick the
                                ' clip is skipped.
                                If WMPVideo.playState = WMPLib.WMPPlayState.wmppsReady Then
                                    If ErrosVideo > 5 Then
                                        VideoTocarEsp()
                                    Else
                                        Try
                                            ErrosVideo += 1
                                            WMPVideo.Ctlcontrols.play()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If BlocoFundoAtivo = 1 Then
                            If EstadoVideo = 1 Then VideoTocar() 'SE EstadoVideo = 1 acabamos de trocar o bloco...começar a tocar o 1o video
                            ' Stopped marks the end of a clip, or a stop made by
                            ' EntrarModoEspecialFundo, and moves on to the next one.
                            If EstadoVideo = 2 Then
                                If WMPVideo.playState = WMPLib.WMPPlayState.wmppsStopped Then VideoTocar()
                                ' The same Ready retry rule as in the special branch applies here.
                                If WMPVideo.playState = WMPLib.WMPPlayState.wmppsReady Then
                                    If ErrosVideo > 5 Then
                                        VideoTocar()
                                    Else
                                        Try
                                            ErrosVideo += 1
                                            WMPVideo.Ctlcontrols.play()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        End If
                    End If
                ' Plays APPPath & "ini.mp3" on an endless loop: it is started once from state 1
                ' and restarted whenever it stops.
                Case 2
                    If EstadoVideo = 1 Then
                        Try
                            EstadoVideo = 2
                            WMPVideo.URL = APPPath & "ini.mp3"
                            WMPVideo.Ctlcontrols.play()
                        Catch ex As Exception
                        End Try
                    End If
                    If EstadoVideo = 2 Then
                        Try
                            If WMPVideo.playState = WMPLib.WMPPlayState.wmppsStopped Then
                                WMPVideo.Ctlcontrols.play()
                            End If
                        Catch ex As Exception
                        End Try
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Builds a non-taco special block in EndVideoEsp2 from the special folder by upper-cased
    ''' file-name prefix. The order is all INICIO files, then up to BlocoEspecialNVE COMERCIALINI
    ''' files, then up to BlocoEspecialNV other files, then up to BlocoEspecialNVS COMERCIALFIM
    ''' files, then all FIM files. Each limited group is taken in rotation when BlocoEspecialTipo is
    ''' 0, and as distinct random picks otherwise. Taco types 2 and 3 go to EntrarModoEspecialTaco
    ''' instead.
    ''' </summary>
    Public Sub EntrarModoEspecial()
        Dim VC, VC1, A, NumTocar, AtuVideo, Item, Sequ, VideoAtu2 As Integer
        Dim NoSeq As Boolean
        Dim gerador As New Random
        ' Stopping the player is what lets Timer1_Tick see Stopped and begin the new block.
        WMPVideo.Ctlcontrols.stop()
        If BlocoEspecialTipo = 2 Or BlocoEspecialTipo = 3 Then
            EntrarModoEspecialTaco()
        Else
            VC = 0
            VC1 = 0
            For A = 0 To NumVideosEsp - 1
                ' Mid from Len(EndBlocoEspecial) + 1 skips the folder part, so the prefix is
                ' tested on the file name alone.
                If UCase(Mid(EndVideoEsp(A), Len(EndBlocoEspecial) + 1, 6)) = "INICIO" Then EndVideoEsp2(VC) = EndVideoEsp(A) : VC += 1
            Next
            For A = 0 To NumVideosEsp - 1
                If UCase(Mid(EndVideoEsp(A), Len(EndBlocoEspecial) + 1, 12)) = "COMERCIALINI" Then EndVideoEspE(VC1) = EndVideoEsp(A) : VC1 += 1
            Next
            ' The count is capped by what exists: with NVE 3 but only 2 COMERCIALINI files, 2 are
            ' played.
            If BlocoEspecialNVE < VC1 Then
                NumTocar = BlocoEspecialNVE
            Else
                NumTocar = VC1
            End If
            If BlocoEspecialTipo = 0 Then
                'modo sequencial
                A = 0
                ' Sequential rotation from VideoAtuEspE; setting AtuVideo to -1 wraps it, since
                ' Next then makes it 0. With 3 files, NVE 2 and VideoAtuEspE 2, the order is 2, 0,
                ' and VideoAtuEspE becomes 1 for the next block.
                For AtuVideo = VideoAtuEspE To VC1 - 1
                    OrdemTocarE(A) = AtuVideo
                    A += 1
                    If A >= BlocoEspecialNVE Then
                        If AtuVideo >= VC1 - 1 Then VideoAtuEspE = 0 Else VideoAtuEspE = AtuVideo + 1
                        AtuVideo = VC1
                    End If
                    If AtuVideo = VC1 - 1 Then If A < BlocoEspecialNVE Then AtuVideo = -1
                Next
            Else
                ' Rejection sampling yields NumTocar distinct indices in random order.
                For Item = 0 To NumTocar - 1
                    NoSeq = False
                    While NoSeq = False
                        VideoAtu2 = gerador.Next(0, VC1)
                        NoSeq = True
                        For Sequ = 0 To Item - 1
                            If OrdemTocarE(Sequ) = VideoAtu2 Then
                                NoSeq = False
                                Sequ = Item + 1
                            End If
                        Next
                        If NoSeq = True Then OrdemTocarE(Item) = VideoAtu2
                    End While
                Next
            End If
            For Item = 0 To NumTocar - 1
                EndVideoEsp2(VC) = EndVideoEspE(OrdemTocarE(Item))
                VC += 1
            Next
            VC1 = 0
            For A = 0 To NumVideosEsp - 1
                ' Any file whose name starts with none of the four reserved prefixes counts as a
                ' middle clip.
                If UCase(Mid(EndVideoEsp(A), Len(EndBlocoEspecial) + 1, 6)) <> "INICIO" And UCase(Mid(EndVideoEsp(A), Len(EndBlocoEspecial) + 1, 3)) <> "FIM" And UCase(Mid(EndVideoEsp(A), Len(EndBlocoEspecial) + 1, 12)) <> "COMERCIALINI" And UCase(Mid(EndVideoEsp(A), Len(EndBlocoEspecial) + 1, 12)) <> "COMERCIALFIM" Then EndVideoEspP(VC1) = EndVideoEsp(A) : VC1 += 1
            Next
            If BlocoEspecialNV < VC1 Then
                NumTocar = BlocoEspecialNV
            Else
                NumTocar = VC1
            End If
            If BlocoEspecialTipo = 0 Then
                'modo sequencial
                A = 0
                ' The same rotation as for the opening commercials, with its start kept in
                ' VideoAtuEsp.
                For AtuVideo = VideoAtuEsp To VC1 - 1
                    OrdemTocarP(A) = AtuVideo
                    A += 1
                    If A >= BlocoEspecialNV Then
                        If AtuVideo >= VC1 - 1 Then VideoAtuEsp = 0 Else VideoAtuEsp = AtuVideo + 1
                        AtuVideo = VC1
                    End If
                    If AtuVideo = VC1 - 1 Then If A < BlocoEspecialNV Then AtuVideo = -1
                Next
            Else
                For Item = 0 To NumTocar - 1
                    NoSeq = False
                    While NoSeq = False
                        VideoAtu2 = gerador.Next(0, VC1)
                        NoSeq = True
                        For Sequ = 0 To Item - 1
                            If OrdemTocarP(Sequ) = VideoAtu2 Then
                                NoSeq = False
                                Sequ = Item + 1
                            End If
                        Next
                        If NoSeq = True Then OrdemTocarP(Item) = VideoAtu2
                    End While
                Next
            End If
            For Item = 0 To NumTocar - 1
                EndVideoEsp2(VC) = EndVideoEspP(OrdemTocarP(Item))
                VC += 1
            Next
            VC1 = 0
            For A = 0 To NumVideosEsp - 1
                If UCase(Mid(EndVideoEsp(A), Len(EndBlocoEspecial) + 1, 12)) = "COMERCIALFIM" Then EndVideoEspS(VC1) = EndVideoEsp(A) : VC1 += 1
            Next
            If BlocoEspecialNVS < VC1 Then
                NumTocar = BlocoEspecialNVS
            Else
                NumTocar = VC1
            End If
            If BlocoEspecialTipo = 0 Then
                'modo sequencial
                A = 0
                For AtuVideo = VideoAtuEspS To VC1 - 1
                    OrdemTocarS(A) = AtuVideo
                    A += 1
                    If A >= BlocoEspecialNVS Then VideoAtuEspS = (AtuVideo + 1) Mod VC1 : AtuVideo = VC1
                    If AtuVideo = VC1 - 1 Then If A < BlocoEspecialNVS Then AtuVideo = -1
                Next
            Else
                For Item = 0 To NumTocar - 1
                    NoSeq = False
                    While NoSeq = False
                        VideoAtu2 = gerador.Next(0, VC1)
                        NoSeq = True
                        For Sequ = 0 To Item - 1
                            If OrdemTocarS(Sequ) = VideoAtu2 Then
                                NoSeq = False
                                Sequ = Item + 1
                            End If
                        Next
                        If NoSeq = True Then OrdemTocarS(Item) = VideoAtu2
                    End While
                Next
            End If
            For Item = 0 To NumTocar - 1
                EndVideoEsp2(VC) = EndVideoEspS(OrdemTocarS(Item))
                VC += 1
            Next
            VC1 = 0
            For A = 0 To NumVideosEsp - 1
                ' The INICIO and FIM groups have no limit and keep name order.
                If UCase(Mid(EndVideoEsp(A), Len(EndBlocoEspecial) + 1, 3)) = "FIM" Then EndVideoEsp2(VC) = EndVideoEsp(A) : VC += 1
            Next
            ' The new block starts at slot 0.
            VideoAtuEsp2 = -1
            NumVideosEsp2 = VC
        End If
        If ModoDebug = True Then
            FormDebug.List1.Items.Clear()
            For Item = 0 To NumVideosEsp2 - 1
                FormDebug.List1.Items.Add(EndVideoEsp2(Item))
            Next
        End If
        ' Clearing the request lets Timer1_Tick enter the special branch instead of rebuilding the
        ' block again.
        IndoModoEspecial = False
        WMPVideo.settings.volume = AjusteVolumeVideo
    End Sub
    Public Sub EntrarModoEspecialTaco()
        ' A taco list holds several blocks, so a new one is built only when the stored list is
        ' used up or too short, as on first use when both counters are 0. With NumVideosEsp2 = 8,
        ' the first block stops at the marker at slot 3, and 3 is below 7, so the next entry
        ' resumes at slot 4. After the marker at slot 7, a new list is built.
        If VideoAtuEsp2 >= NumVideosEsp2 - 1 Or NumVideosEsp2 < 5 Then NovaSequenciaVideoTacoEsp()
    End Sub
    Public Sub SairModoEspecial()
        'se for o final do clip, voltamos ao modo normal
        WMPVideo.settings.volume = 0
        ModoEspecial = 0
        NordevoPlayer.SairModoEspecial()
    End Sub

    Private Sub FullScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FullScreenToolStripMenuItem.Click
        IrFullScreen()
    End Sub
    ''' <summary>
    ''' Makes the window borderless and maximized with the menu hidden, then turns on the player's
    ''' own full screen. fullScreen is set here only while a clip plays; otherwise the player is
    ''' hidden and WMPFull2 leaves the switch to Timer1_Tick.
    ''' </summary>
    Public Sub IrFullScreen()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        WMPVideo.stretchToFit = True
        MenuStrip1.Visible = False
        If WMPVideo.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            WMPVideo.fullScreen = True
            WMPFull2 = False
        Else
            WMPFull2 = True
            WMPVideo.Visible = False
        End If
        ' From now on, every clip change reruns the hide-then-full-screen switch.
        WMPFull = True
    End Sub

    Private Sub Video_Move(sender As Object, e As EventArgs) Handles Me.Move
        ' Shows the window's current left and top in the title on every move.
        Me.Text = "Nordevo Player - X: " & Me.Left & "  Y: " & Me.Top
    End Sub

    Private Sub Video_RegionChanged(sender As Object, e As EventArgs) Handles Me.RegionChanged

    End Sub

    ''' <summary>
    ''' Returns the main window's BVolume value plus the VideoVolume offset, clamped to 0 to 100; a
    ''' slider at 0 always mutes. Slider 80 with offset 30 gives 100, slider 20 with offset -30
    ''' gives 0, and slider 50 with offset 10 gives 60.
    ''' </summary>
    Public Function AjusteVolumeVideo() As Integer
        If NordevoPlayer.BVolume.Value = 0 Then
            Return 0
        End If
        If NordevoPlayer.BVolume.Value + VideoVolume > 100 Then Return 100
        If NordevoPlayer.BVolume.Value + VideoVolume < 0 Then Return 0
        Return NordevoPlayer.BVolume.Value + VideoVolume
    End Function
End Class
