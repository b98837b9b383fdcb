Imports WMPLib
Imports System.Runtime.InteropServices
Imports System.Management

Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Flags the current track as quarantined and shows a banner. Quarantining is logged only once,
    ''' because JaQuarentena stays True after the first call. In quality mode the action depends on
    ''' CModoQualidadeAtivo: when it is set, the counter on the selected list row goes up by one;
    ''' otherwise the track is marked "negar".
    ''' </summary>
    Public Function MusicaQuarentena()
        If JaQuarentena = False Then
            SalvarLog(5, "nada")
            JaQuarentena = True
        End If
        If CModoQualidade > 0 Then
            If CModoQualidadeAtivo > 0 Then
                Try
                    ' Column 2 holds a count stored as text. Val turns it into a number, so "3"
                    ' becomes 4; an empty or non-numeric cell counts as 0 and becomes 1. Any
                    ' failure, such as an out-of-range CModoQualidadePos, is swallowed.
                    ModoQualidade.ListMusicas.Items(CModoQualidadePos).SubItems(2).Text = Val(ModoQualidade.ListMusicas.Items(CModoQualidadePos).SubItems(2).Text) + 1
                    ModoQualidade.AtualizarRegModoQualidade(CModoQualidadePos)
                Catch ex As Exception
                End Try
            Else
                MarcarModoQualidade(MusicaTocando, "negar")
            End If
        End If
        LabelButao.Text = "Música em Quarentena"
        LabelButao.Visible = True
        ' Starts Timer6 at the same moment the banner label is made visible.
        Timer6.Enabled = True
        Return 0
    End Function
    ''' <summary>
    ''' Reads the whole file and writes a copy in which each byte is replaced by 255 minus that
    ''' byte. Applying the same step twice gives back the original, for example 16 becomes 239 and
    ''' then 16 again, so the decoding methods below use the identical loop.
    ''' </summary>
    Public Function CriptografarMusica(ByVal tEnd As String)
        Dim Arquivo As New System.IO.FileStream(tEnd, IO.FileMode.Open)
        Dim Arquivo2 As System.IO.BinaryWriter
        ' An upper bound of Length - 1 makes each array hold exactly Length bytes. For an empty
        ' file the loop below does not run and the output is empty.
        Dim ArquivoRd(Arquivo.Length - 1) As Byte
        Dim ArquivoWr(Arquivo.Length - 1) As Byte
        Dim Arquivo3 As System.IO.FileStream
        Arquivo.Read(ArquivoRd, 0, Arquivo.Length)
        Arquivo.Close()
        Dim j As Long
        'criptografar para ctrl+c do computador
        For j = 0 To ArquivoRd.Length - 1
            ArquivoWr(j) = 255 - ArquivoRd(j)
        Next
        ' The output name is always mre\0001.mre. FileMode.CreateNew throws if that file already
        ' exists, and no exception is caught here.
        Arquivo3 = New System.IO.FileStream(APPPath & "mre\0001.mre", IO.FileMode.CreateNew)
        Arquivo2 = New System.IO.BinaryWriter(Arquivo3)
        Arquivo2.Write(ArquivoWr)
        Arquivo2.Close()
        Arquivo3.Close()
        Return 0
    End Function
    Public Function DesCriptografarMusica(ByVal tEnd As String)
        Dim Arquivo As New System.IO.FileStream(tEnd, IO.FileMode.Open)
        Dim Arquivo2 As System.IO.BinaryWriter
        Dim ArquivoRd(Arquivo.Length - 1) As Byte
        Dim ArquivoWr(Arquivo.Length - 1) As Byte
        Dim Arquivo3 As System.IO.FileStream

        Arquivo.Read(ArquivoRd, 0, Arquivo.Length)
        Arquivo.Close()
        Dim j As Long
        For j = 0 To ArquivoRd.Length - 1
            ArquivoWr(j) = 255 - ArquivoRd(j)
        Next
        ' The old temp file is deleted first because FileMode.CreateNew below would throw if it
        ' were still there.
        If System.IO.File.Exists(APPPath & "temp\misc.mp3") = True Then
            System.IO.File.Delete(APPPath & "temp\misc.mp3")
        End If
        Arquivo3 = New System.IO.FileStream(APPPath & "temp\misc.mp3", IO.FileMode.CreateNew)
        Arquivo2 = New System.IO.BinaryWriter(Arquivo3)
        Arquivo2.Write(ArquivoWr)
        Arquivo2.Close()
        Arquivo3.Close()
        Return 0
    End Function
    ''' <summary>
    ''' Decodes tEnd into temp\&lt;tArq&gt;.mrt with the same 255-minus-byte step. It returns False
    ''' on any exception, including a missing source file, instead of throwing.
    ''' </summary>
    Public Function DesCriptografarMusicaModoQualidade(ByVal tEnd As String, ByVal tArq As String) As Boolean
        Try
            Dim Arquivo3 As New System.IO.FileStream(tEnd, IO.FileMode.Open)
            Dim Arquivo As System.IO.BinaryWriter
            Dim ArquivoRd(Arquivo3.Length - 1) As Byte
            Dim ArquivoWr(Arquivo3.Length - 1) As Byte
            Dim Arquivo2 As System.IO.FileStream
            Arquivo3.Read(ArquivoRd, 0, Arquivo3.Length)
            Arquivo3.Close()
            Dim j As Long
            For j = 0 To ArquivoRd.Length - 1
                ArquivoWr(j) = 255 - ArquivoRd(j)
            Next
            If System.IO.File.Exists(APPPath & "temp\" & tArq & ".mrt") = True Then
                System.IO.File.Delete(APPPath & "temp\" & tArq & ".mrt")
            End If
            Arquivo2 = New System.IO.FileStream(APPPath & "temp\" & tArq & ".mrt", IO.FileMode.CreateNew)
            Arquivo = New System.IO.BinaryWriter(Arquivo2)
            Arquivo.Write(ArquivoWr)
            Arquivo.Close()
            Arquivo2.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Advances the three-line "now / previous / before" display by one track. Older text, names
    ''' and album images shift down one slot, then slot 0 is filled from the jingle name, the
    ''' special item, or the current track's Tags row.
    ''' </summary>
    Public Function AtualizarDisplay()
        ' When the special item already recorded in UltTocadoEspecial is still playing, the method
        ' returns before anything shifts, so the history is not pushed down twice.
        If TocandoEspecial = True AndAlso UltTocadoEspecial = MusicaEspecial(1) Then
            Return 0
        End If
        Dim PV As Integer
        PV = GetPosMusica(MusicaTocando)
        'Atualiza Display Null
        LabelArtista.Left = 3
        LabelArtista2.Left = 3
        LabelArtista3.Left = 3
        LabelMusica.Left = 3
        LabelMusica2.Left = 3
        LabelMusica3.Left = 3
        ' The copies must run from oldest to newest. Slot 3 takes slot 2 before slot 2 takes slot
        ' 1, otherwise the same entry would appear twice.
        LabelMusica3.Text = LabelMusica2.Text
        NomeArtista(2) = NomeArtista(1)
        LabelArtista3.Text = NomeArtista(2)
        LabelMusica2.Text = LabelMusica.Text
        NomeArtista(1) = NomeArtista(0)
        LabelArtista2.Text = NomeArtista(1)
        ' Album images shift in the same oldest-first order as the text.
        HAlbum3.BackgroundImage = HAlbum2.BackgroundImage
        HAlbum2.BackgroundImage = HAlbum1.BackgroundImage
        If TocandoVinheta = True Then
            LabelArtista.Text = NomeVinheta
            LabelMusica.Text = ""
            ' Jingles and special items have no catalogue duration, so 999 is used, the same value
            ' given to the placeholder row Tags(0).
            MusicaDuracao = 999
            NomeArtista(0) = NomeVinheta
            Try
                ' When the jingle folder has no vinheta.jpg or the image cannot load, the built-in
                ' _02 resource is shown instead.
                HAlbum1.BackgroundImage = Image.FromStream(IO.File.OpenRead(EndVinheta & "vinheta.jpg"))
            Catch ex As Exception
                HAlbum1.BackgroundImage = My.Resources._02
            End Try
        Else
            If TocandoEspecial = True Then
                LabelArtista.Text = MusicaEspecial(1)
                LabelMusica.Text = ""
                MusicaDuracao = 999
                NomeArtista(0) = MusicaEspecial(1)
                Try
                    HAlbum1.BackgroundImage = Image.FromStream(IO.File.OpenRead(EndVinheta & "vinheta.jpg"))
                Catch ex As Exception
                    HAlbum1.BackgroundImage = My.Resources._02
                End Try
            Else
                ' Column 1 holds the artist, shown in upper case, and column 3 holds the title. PV
                ' comes from GetPosMusica, so a code that is not found depends on what that call
                ' returns.
                LabelArtista.Text = UCase(Tags(PV, 1))
                LabelMusica.Text = Tags(PV, 3)
                If ModoDebug = True Then
                    LabelMusica.Text = LabelMusica.Text & " (" & GetVibe(PV) & ")"
                End If
                NomeArtista(0) = UCase(Tags(PV, 1))
                MusicaDuracao = Val(Tags(PV, 18))
                ' When album art is disabled HAlbum1 is not reassigned, so it keeps the image it
                ' had from the previous track.
                If DesabilitarAlbumArt <> 1 Then
                    Try
                        ' The file name is the track code padded to seven digits, so code 123
                        ' gives alb\0000123.jpg.
                        HAlbum1.BackgroundImage = Image.FromStream(IO.File.OpenRead(APPPath & "alb\" & Format(MusicaTocando, "0000000") & ".jpg"))
                    Catch ex As Exception
                        HAlbum1.BackgroundImage = My.Resources._02
                    End Try
                End If
            End If
        End If
        LabelDur.Text = ""
        ' Clears the duration text and resets the EfeitoDur counter to 100 for each new track.
        EfeitoDur = 100
        ' Only Album1 is given an image here. The other panels are just repainted, so their
        ' content comes from their own paint code.
        Album1.BackgroundImage = HAlbum1.BackgroundImage
        Album2.Refresh()
        Album3.Refresh()
        Espelho.Refresh()
        Espelho2.Refresh()
        Espelho3.Refresh()
        BMusica1.Refresh()
        BMusica2.Refresh()
        BMusica3.Refresh()
        ' With GirarInfo = 1 every label carries its full text as a tooltip. Any other value
        ' clears the tooltips.
        If GirarInfo = 1 Then
            ToolTip1.SetToolTip(LabelMusica3, LabelMusica3.Text)
            ToolTip1.SetToolTip(LabelMusica2, LabelMusica2.Text)
            ToolTip1.SetToolTip(LabelMusica, LabelMusica.Text)
            ToolTip1.SetToolTip(LabelArtista3, LabelArtista3.Text)
            ToolTip1.SetToolTip(LabelArtista2, LabelArtista2.Text)
            ToolTip1.SetToolTip(LabelArtista, LabelArtista.Text)
        Else
            ToolTip1.SetToolTip(LabelMusica3, "")
            ToolTip1.SetToolTip(LabelMusica2, "")
            ToolTip1.SetToolTip(LabelMusica, "")
            ToolTip1.SetToolTip(LabelArtista3, "")
            ToolTip1.SetToolTip(LabelArtista2, "")
            ToolTip1.SetToolTip(LabelArtista, "")
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Rebuilds the playlist table from pl.rdb. Each valid line has a start date in characters 1–8,
    ''' an end date in characters 10–17 and a folder name from character 19 onward. A missing or
    ''' unreadable file leaves only slot 0.
    ''' </summary>
    Public Sub AbrirPlaylists()
        Dim dat3 As String
        Dim dat5 As String
        Dim DataIni, DataFim As String
        Dim FileReader As System.IO.StreamReader
        Dim FileReaderFs As System.IO.FileStream
        NPlaylist = 0
        Playlist(0) = APPPath
        NPlaylist = 1
        'Carregar PlayList
        Try
            FileReaderFs = New System.IO.FileStream(APPPath & "pl.rdb", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            FileReader = New System.IO.StreamReader(FileReaderFs)
            FileReader.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            Do While FileReader.Peek() > -1
                dat3 = FileReader.ReadLine()
                DataIni = ""
                DataFim = ""
                dat5 = ""
                ' Lines of 18 characters or fewer keep empty fields, so IsDate fails and the line
                ' is skipped. For a 25-character line, dat5 is characters 19 to 25.
                If Len(dat3) > 18 Then
                    DataIni = Mid(dat3, 1, 8)
                    DataFim = Mid(dat3, 10, 8)
                    dat5 = Mid(dat3, 19, Len(dat3) - 19 + 1)
                End If
                ' Both dates must parse and the folder name must be non-empty. Otherwise the line
                ' adds nothing and NPlaylist does not move.
                If IsDate(DataIni) = True And IsDate(DataFim) = True Then
                    If dat5 <> "" Then
                        Playlist(NPlaylist) = APPPath & dat5
                        PlayListIni(NPlaylist) = CDate(DataIni)
                        PlaylistFim(NPlaylist) = CDate(DataFim)
                        NPlaylist = NPlaylist + 1
                    End If
                End If
            Loop
            FileReader.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads the song catalogue from redb.rdb in every playlist folder into Tags. When fewer than 5
    ''' main-playlist songs load, it runs the download dialog and reloads itself. It also fills the
    ''' quality-review lists and the jukebox pool. tListagem = 0 additionally loads the approved
    ''' songs in quality mode.
    ''' </summary>
    Public Function CarregarMusicas(Optional ByVal tListagem As Integer = 0)
        Dim i, j, PosTag, NumMusicas, a As Integer
        Dim MusicaBaixada As Boolean
        Dim srAr As System.IO.StreamReader
        Dim frAr As System.IO.FileStream
        Dim MusicaItem As ListViewItem
        Dim LDTexto As String
        AbrirPlaylists()
        'Carregar Musicas
        j = 0
        i = 0
        NumMusicas = 0
        ' Blanks rows 0–6000 and columns 0–33, so these bounds must fit within the Tags array.
        Do While j <= 6000
            i = 0
            Do While i <= 33
                Tags(j, i) = ""
                i = i + 1
            Loop
            j = j + 1
        Loop
        ' Row 0 is the "Sem Info" placeholder with duration 999. Real songs start at row 1.
        Tags(0, 0) = 0
        Tags(0, 1) = "Sem Info"
        Tags(0, 18) = 999
        PosTag = 1
        j = 0
        Dim NumBaixando As Integer = 0
        If CModoQualidade > 0 Then
            ModoQualidade.ListMusicas.Items.Clear()
            ModoQualidade.ListMusicas2.Items.Clear()
        End If
        For a = 0 To NPlaylist - 1
            Try
                frAr = New System.IO.FileStream(Playlist(a) & "\redb.rdb", System.IO.FileMode.Open, System.IO.FileAccess.Read)
                srAr = New System.IO.StreamReader(frAr)
                srAr.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
                Do While srAr.Peek() > -1
                    ' Each line is decoded on its own. Every song uses exactly 33 consecutive
                    ' lines, one per column 0–32.
                    Tags(PosTag, j) = DesCriptografarStr(srAr.ReadLine)
                    j = j + 1
                    ' After the 33rd line of a song, column 33 is filled from GetVibe and the next
                    ' song starts. A file of 66 lines therefore fills rows PosTag and PosTag + 1.
                    ' j and PosTag carry on across playlists.
                    If j > 32 Then
                        j = 0
                        Tags(PosTag, 33) = GetVibe(PosTag)

                        If CModoQualidade > 0 Then
                            ' A song counts as downloaded only when its encoded file exists, for
                            ' example mre\0000123.mre for code 123. Missing ones are counted in
                            ' NumBaixando.
                            If My.Computer.FileSystem.FileExists(APPPath & "mre\" & Format(Val(Tags(PosTag, 0)), "0000000") & ".mre") = False Then
                                NumBaixando = NumBaixando + 1
                                MusicaBaixada = False
                            Else
                                MusicaBaixada = True
                            End If
                            If MusicaBaixada = True Then
                                LDTexto = Tags(PosTag, 1) & " - " & Tags(PosTag, 3)
                            Else
                                LDTexto = Tags(PosTag, 1) & " - " & Tags(PosTag, 3)
                            End If
                            MusicaItem = New ListViewItem(LDTexto)
                            MusicaItem.ForeColor = Color.White
                            MusicaItem.Tag = Tags(PosTag, 0)
                            ' Sub-items 1–3 start at "0", and sub-item 2 is the counter
                            ' MusicaQuarentena increments. Sub-item 5 is "1" when the encoded file
                            ' is missing.
                            MusicaItem.SubItems.Add("0")
                            MusicaItem.SubItems.Add("0")
                            MusicaItem.SubItems.Add("0")
                            MusicaItem.SubItems.Add(Tags(PosTag, 1) & " - " & Tags(PosTag, 3))
                            If MusicaBaixada = True Then
                                MusicaItem.SubItems.Add("0")
                            Else
                                MusicaItem.SubItems.Add("1")
                            End If
                            If MusicaBaixada = True Then
                                ' Downloaded songs go to ListMusicas (the "Prontas" tab). Missing
                                ' ones go to ListMusicas2 (the "Baixando" tab).
                                ModoQualidade.ListMusicas.Items.Add(MusicaItem)
                            Else
                                ModoQualidade.ListMusicas2.Items.Add(MusicaItem)
                            End If
                        End If
                        PosTag = PosTag + 1
                    End If
                Loop

                'Relatorio de musicas 3 MODO QUALIDADE
                If a = 0 Then  'playlist principal
                    ' NumMusicas is set to the number of songs read from the main playlist, which is
                    ' slot 0, before any other playlist is read.
                    NumMusicas = PosTag - 1
                End If
                If CModoQualidade > 0 Then
                    ModoQualidade.TControl.TabPages(0).Text = "Prontas (" & NumMusicas - NumBaixando & ")"
                    ModoQualidade.TControl.TabPages(1).Text = "Baixando (" & NumBaixando & ")"
                    If tListagem = 0 Then
                        CarregarAprovadasModoQualidade()
                    End If
                End If
                ' Lines left over that do not complete a 33-line song mean a truncated file. NumMusicas
                ' is forced to 1, which sends the download path below, and an error report is
                ' sent.
                If j <> 0 Then
                    NumMusicas = 1
                    EnviarErro(AutSerial, "Arquivo de musicas corrompido")
                End If
                srAr.Close()
            Catch ex As Exception
            End Try
        Next

        ' Fewer than 5 songs, or a corrupt file, opens the update dialog with OpTipoAtu = 1. On
        ' success the config is reapplied and loading starts over recursively, and that load's
        ' jukebox pool stands. On failure the user is told and the program ends.
        If NumMusicas < 5 Then
            OpConcluido = False
            OpTipoAtu = 1
            Atualizar.ShowDialog()
            If OpConcluido = True Then
                AbrirConfig(1)
                AplicarConfig()
                Return CarregarMusicas()
            Else
                MsgBox("Não foi possivel fazer o download do Acervo. Abra o Nordevo Player novamente,  ou entre em contato com  o suporte da Radio Nordevo: (21) 5555-0100", MsgBoxStyle.Exclamation, "Nordevo Player")
                Me.Close()
                End
            End If
        End If

        ' Builds the jukebox pool. The last-played history (6 slots) is cleared to -1, and only
        ' songs of category "9" or "10" that have an encoded file are added.
        If ModoJukebox > 0 Then
            JukeBoxN = 0
            For i = 0 To 5
                JukeBoxUltMusicas(i) = -1
            Next
            For i = 0 To NumMusicas
                If Tags(i, 9) = "9" Or Tags(i, 9) = "10" Then
                    If My.Computer.FileSystem.FileExists(APPPath & "mre\" & Format(Val(Tags(i, 0)), "0000000") & ".mre") = True Then
                        JukeBox(JukeBoxN) = i
                        JukeBoxN = JukeBoxN + 1
                    End If
                End If
            Next
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Returns True when VH.txt's publication code, on its first line, differs from the one last
    ''' loaded. A missing file or one of a single line returns True only if a code above 0 was
    ''' loaded, which marks a change from a loaded set to none.
    ''' </summary>
    Public Function ChecarNovasVinhetas() As Boolean
        Dim Rows(2048) As String
        Dim NumLinha As Integer = 0
        Try
            Dim frVH As New System.IO.FileStream(APPPath & "\VH.txt", IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim srVH As New System.IO.StreamReader(frVH)
            srVH.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            Do While srVH.Peek() > -1
                Rows(NumLinha) = srVH.ReadLine
                NumLinha = NumLinha + 1
            Loop
            srVH.Close()
        Catch ex As Exception
        End Try

        If NumLinha > 1 Then
            If CodPublicacaoVinhetas <> Val(Rows(0)) Then
                Return True
            Else
                Return False
            End If
        Else
            If CodPublicacaoVinhetas > 0 Then
                Return True
            Else
                Return False
            End If
        End If
        'comparar codpublicacao
    End Function
    Public Function CarregarVinhetasNovo()
        Dim Rows(2048) As String
        Dim LV As Integer
        Dim D1, D2, D3, D4, D5, D6 As String
        Dim D7, D8, D9, D10 As String
        Dim DStr As String
        Dim NumLinha As Integer = 0
        Dim i, J, f, HPont As Integer
        Dim Valido As Boolean
        VHNum = 0
        VHNumGrupo = 0
        VHBlocoNum = 0
        VHChamadasNum = 0
        Dim LinhaAtual As Integer = 0
        Try
            Dim frVH As New System.IO.FileStream(APPPath & "\VH.txt", IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim srVH As New System.IO.StreamReader(frVH)
            srVH.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            Do While srVH.Peek() > -1
                Rows(NumLinha) = srVH.ReadLine
                NumLinha = NumLinha + 1
            Loop
            srVH.Close()
        Catch ex As Exception
        End Try
        ' Resetting to 0 here means a missing or empty file leaves the code at 0, so
        ' ChecarNovasVinhetas then returns False until a file appears.
        CodPublicacaoVinhetas = 0
        If NumLinha > 1 Then
            LinhaAtual = 0
            CodPublicacaoVinhetas = Val(Rows(0))
            NVinheta = Val(Rows(1))
            For LV = 3 To NumLinha - 1
                If Rows(LV) = "==@FIM@==" Then
                    LinhaAtual = LinhaAtual + 1
                Else
                    D1 = ""
                    D2 = ""
                    D3 = ""
                    D4 = ""
                    D5 = ""
                    D6 = ""
                    D7 = ""
                    D8 = ""
                    HPont = LinhaAtual
                    ' LinhaAtual counts the separators already passed, so it picks which table the
                    ' current line belongs to. A sixth or later section is ignored.
                    Select Case HPont
                        Case 0
                            ' Jingle lines need a code above 0 and an existing file in VH\. An
                            ' empty or "-" start or end date means no limit. A start date in the
                            ' future, an end date already passed, or a failed serial check drops
                            ' the jingle.
                            If PegarDados(Rows(LV), D1, D2, D3, D4, D5, 8, D6, D7, D8) = True Then
                                If Val(D1) > 0 Then
                                    If ChecarArquivo(APPPath & "VH\" & D5) = True Then
                                        Valido = True
                                        If D3 <> "" And D3 <> "-" Then
                                            If IsDate(D3) = True Then
                                                If Now < CDate(D3) Then
                                                    Valido = False
                                                End If
                                            End If
                                        End If
                                        If D4 <> "" And D4 <> "-" Then
                                            If IsDate(D4) = True Then
                                                If Now > CDate(D4) Then
                                                    Valido = False
                                                End If
                                            End If
                                        End If
                                        If ChecarSeriaisVinheta(D7, D8) = False Then
                                            Valido = False
                                        End If
                                        If Valido = True Then
                                            VHCod(VHNum) = Val(D1)
                                            ' The display name adds the original code, so name
                                            ' "Promo" with D6 "42" becomes "Promo COD:42.".
                                            VHNome(VHNum) = D2 & " COD:" & Val(D6) & "."
                                            VHArquivo(VHNum) = D5
                                            VHCodOri(VHNum) = Val(D6)
                                            VHNum = VHNum + 1
                                        End If
                                    End If
                                End If
                            End If
                        Case 1
                            If PegarDados(Rows(LV), D1, D2, D3, D4, D5, 2, D6, D7, D8) = True Then
                                If Val(D1) > 0 And D2 <> "" Then
                                    'PEGAR GRUPOS
                                    'CRIAR GRUPO
                                    J = 1
                                    HPont = 0
                                    ' Splits the list at "+". The loop ends only when J reaches
                                    ' the string length, so it depends on BuscarTextoAte moving J
                                    ' forward.
                                    Do While J < Len(D2)
                                        DStr = BuscarTextoAte(D2, J, "+")
                                        If Val(DStr) > 0 Then
                                            Valido = False
                                            'PROCURAR NO ARRAY
                                            For i = 0 To VHNum - 1
                                                If Val(DStr) = VHCod(i) Then
                                                    Valido = True
                                                    i = VHNum
                                                End If
                                            Next
                                            If Valido = True Then
                                                VHGrupo(VHNumGrupo, HPont) = Val(DStr)
                                                HPont = HPont + 1
                                            End If
                                        End If
                                    Loop
                                    If HPont > 0 Then
                                        VHGrupoNumVH(VHNumGrupo) = HPont
                                        VHCodGrupo(VHNumGrupo) = Val(D1)
                                        VHNumGrupo = VHNumGrupo + 1
                                    End If
                                End If
                            End If
                        Case 2
                            If PegarDados(Rows(LV), D1, D2, D3, D4, D5, 4, D6, D7, D8) = True Then
                                If Val(D1) > 0 And D4 <> "" Then
                                    J = 1
                                    HPont = 0
                                    Do While J < Len(D4)
                                        DStr = BuscarTextoAte(D4, J, "+")
                                        ' Block entries start with "G" for a group (type 0) or "V"
                                        ' for a single jingle (type 1), followed by its code.
                                        ' "G3+V12" becomes types 0 and 1 with codes 3 and 12.
                                        ' Entries with any other first letter are skipped.
                                        If Mid(DStr, 1, 1) = "G" Or Mid(DStr, 1, 1) = "V" Then
                                            If Mid(DStr, 1, 1) = "G" Then
                                                VHBlocoTipo(VHBlocoNum, HPont) = 0
                                            Else
                                                VHBlocoTipo(VHBlocoNum, HPont) = 1
                                            End If
                                            DStr = Mid(DStr, 2, Len(DStr) - 1)
                                            VHBloco(VHBlocoNum, HPont) = Val(DStr)
                                            HPont = HPont + 1
                                        End If
                                    Loop
                                    If HPont > 0 Then
                                        VHBlocoNumVH(VHBlocoNum) = HPont
                                        VHBlocoNum = VHBlocoNum + 1
                                    End If
                                End If
                            End If
                        Case 3
                            If PegarDados(Rows(LV), D1, D2, D3, D4, D5, 1, D6, D7, D8) = True Then
                                If Val(D1) > 0 Then
                                    ' Call codes are appended at VHChamadasNum, reset above with
                                    ' the other counts.
                                    VHChamadas(VHChamadasNum) = Val(D1)
                                    VHChamadasNum = VHChamadasNum + 1
                                End If
                            End If
                        Case 4
                            If PegarDados(Rows(LV), D1, D2, D3, D4, D5, 3, D6, D7, D8) = True Then
                                If Val(D1) > 0 Then
                                    'adicionar ao shopping
                                    D9 = D2 'cods 
                                    D10 = D3 'prods
                                    ' f is the running index of shopping entries. It starts at 0
                                    ' as a new local and goes up once per valid line. Any valid
                                    ' line also switches ModoVinhetaHorario on.
                                    LancarShoppingNovo(Val(D1), D9, D10, f)
                                    f = f + 1
                                    ModoVinhetaHorario = 1
                                End If
                            End If
                    End Select
                End If
            Next
            ' Set only when VH.txt had more than one line. FazerSequenciaVinhetas runs after every
            ' table is filled.
            ModoVinheta = 1
            'PEGAR GRUPOS TOP
            FazerSequenciaVinhetas()
        End If
        Return 0
    End Function
End Class
