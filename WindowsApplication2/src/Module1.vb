' Holds the state shared across the player's forms as public module fields, plus the helpers those
' forms call. The settings form fills many of these fields when it saves, and the player reads
' them afterwards. The helpers parse delimited text, encode and check serial strings, and back up
' or restore the radioesfera.mdb database. They also gather machine details through WMI and
' normalize folder paths. APPPath is joined to file names with no separator and IniPath with a
' leading backslash, so both must be set in those forms before any helper that touches files runs.
Imports Microsoft.VisualBasic.Devices
Imports System.IO
Imports System.Management
Imports System.Data.OleDb
Imports System.Data
Module Module1

    ''' <summary>
    ''' These values match the Win32 SetErrorMode flags of the same names. Combined with Or, they
    ''' suppress the system's critical-error and missing-file message boxes.
    ''' </summary>
    Public Const SEM_NOOPENFILEERRORBOX As Integer = &H8000
    Public Const SEM_FAILCRITICALERRORS As Integer = &H1

    ''' <summary>
    ''' This must end in a backslash, because every use appends a file or folder name directly, as
    ''' in APPPath &amp; "radioesfera.mdb".
    ''' </summary>
    Public APPPath As String

    'Configurações

    Public SEngine As Integer
    Public TipoFundo As Integer 'Linear=0, E1=1 , E2=2, E2B=3, E2C=4, E3=5, E3B=6
    'Linear type:, 0=Off - 1=Horizontal - 2=Vertical - 3=Diagonal Norte - 4=Diagonal Sul
    Public EndBlocoFundo As String
    Public BlocoFundoTipo As Integer
    Public BlocoFundoAtivo As Integer
    Public EndBlocoEspecial As String
    Public BlocoEspecialTipo As Integer
    Public BlocoEspecialAtivo As Integer
    Public BlocoEspecialInt As Integer
    Public BlocoEspecialNV As Integer
    Public BlocoEspecialNVE As Integer
    Public BlocoEspecialNVS As Integer
    Public CModoAi As Integer
    Public DesabilitarAlbumArt As Integer
    Public AjusteVinheta As Integer 'Para diminuir barulho quando a vinheta começa

    'Vinhetas

    Public EndVinheta As String
    ''' <summary>
    ''' Indexes run from 0 to 255, giving room for 256 jingle file paths.
    ''' </summary>
    Public EndVinhetaArq(255) As String
    Public NVinheta As Integer
    Public VinhetaAtu As Integer
    Public FazerVinheta As Boolean
    Public NumVinhetas As Integer
    Public EstadoVinheta As Integer '0=Parado   1=Tocando
    Public PosVinheta As Integer

    Public TocandoVinheta As Boolean
    Public NomeVinheta As String
    Public TipoVinheta As Integer ' 0=Padrao 1=Emergencia
    ''' <summary>
    ''' The emergency window sets this to 1 to start the message and back to 0, together with
    ''' TocandoEmergenciaAtivo, to stop it.
    ''' </summary>
    Public TocandoEmergencia As Integer
    Public TocandoEmergenciaAtivo As Integer

    'Especial
    Public NumEspecial As Integer
    Public MusicaEspecial(30) As String '30 = 1 numero negativo nos Integers
    ''' <summary>
    ''' Each entry is the number of files in the matching special slot. AdicionarMusicaEspecial
    ''' starts a new slot at 1.
    ''' </summary>
    Public NumMusicaEspecial(32) As Integer
    ''' <summary>
    ''' The first index is the special slot and the second is the file within it.
    ''' AdicionarMusicaEspecial stores a slot's first file at index 1, not 0.
    ''' </summary>
    Public MusicaEspecialEnd(30, 32) As String
    Public TocandoEspecial As Boolean

    'Horarios vinheta

    Public DHoraIni As Date
    Public DHoraFim As Date
    Public DHoraIniF As Date
    Public DHoraFimF As Date
    ''' <summary>
    ''' The settings save sets this True only when both the start and end boxes of the single window
    ''' are filled.
    ''' </summary>
    Public ControlarHora As Boolean
    ''' <summary>
    ''' There are seven extra windows, indexes 0 to 6. They hold "hh:mm:ss" strings converted to
    ''' Date, so only the time part is meaningful, and ControlarHoraD marks which slots are active.
    ''' </summary>
    Public DHoraIniD(6) As Date
    Public DHoraFimD(6) As Date
    Public ControlarHoraD(6) As Boolean

    ''' <summary>
    ''' Unlike APPPath, this is kept without a trailing backslash, so callers append "\config.ini",
    ''' "\cad.ini" or "\radioesfera.red".
    ''' </summary>
    Public IniPath As String



    'Versao
    Public FormCadastro As String

    Public VersaoRadioIE As String 'Versao IE que o serviço de cadastro deve Responder
    Public VersaoEnvioLogs As String 'Versão que o serviço de Logs deve Responder

    Public CodPublicacaoVinhetas As Long

    ''' <summary>
    ''' The settings save copies this from ImagemPersonalizada.
    ''' </summary>
    Public ImagemFundo As String

    Public SumirMouse As Integer

    Public GirarInfo As Integer
    Public EndXML As String
    Public AntecipacaoXML As Integer
    Public CanalXML As Integer
    Public ProxMusicaNum As Integer
    ''' <summary>
    ''' The three ProxMusica arrays are parallel, with 256 slots each, and ProxMusicaNum counts how
    ''' many are used.
    ''' </summary>
    Public ProxMusicaNome(255) As String
    Public ProxMusicaArtista(255) As String
    Public ProxMusicaDuracao(255) As Double
    Public MusicaAtualInicio As Date
    Public MusicaAtualDuracao As Double

    Public EventoData As Date
    Public EventoAtu As Integer

    Public ModoRadio As Integer
    Public ModoControle As Integer
    Public ModoLancarVinheta As Integer
    Public ModoShopping As Integer

    Public ModoEspecial As Integer
    Public IrModoEspecial As Boolean
    Public IndoModoEspecial As Boolean

    Public ModoDebug As Boolean

    ''' <summary>
    ''' The settings save stores 2 when the logs box is checked and 0 otherwise, never 1.
    ''' </summary>
    Public EnvioLogsAuto As Integer

    'modomenu
    Public OpConcluido As Boolean
    Public OpSenha As Boolean
    Public OpTipoAtu As Integer

    ''' <summary>
    ''' Two rows of 24 integer columns. The settings save rounds each value from tMRitmo into it
    ''' with CInt.
    ''' </summary>
    Public MRitmo(1, 23) As Integer 'Grafico

    Public BRitmoInt As Integer
    Public BRitmoAjuste As Integer
    ''' <summary>
    ''' BRitmoIni and BRitmoFim bound the range GetRitmoFinal maps onto. The settings save defaults
    ''' them to 0 and 100 when their boxes are empty.
    ''' </summary>
    Public BRitmoIni As Integer
    Public BRitmoFim As Integer


    'modoqualidade
    Public JaQuarentena As Boolean
    Public JaAprovada As Boolean

    Public ModoMono As Boolean

    Public BAvançarSeg As Integer

    'Configuração
    Public CVinhetaCrossFade As Integer
    Public CModoQualidade As Integer
    Public CModoQualidadeAtivo As Integer
    Public CModoQualidadePos As Integer
    Public CModoQualidadeProx As Integer
    ''' <summary>
    ''' This is filled with Val of the cross-fade box, so an empty box gives 0.
    ''' </summary>
    Public TempoCross As Long
    Public CBalance As Integer

    Public CDesabilitarAvancar As Integer
    Public CDesabilitarAvancarV As Integer

    Public CDesabilitarBotao As Integer

    Public tSkin As String

    'Vídeos
    Public VideoPosX As Double
    Public VideoPosY As Double
    ''' <summary>
    ''' VideoFull, VideoCJanela and VideoCMenu are 0/1 flags taken from the fullscreen, borderless
    ''' and no-menu checkboxes.
    ''' </summary>
    Public VideoFull As Integer
    Public VideoTamX As Double
    Public VideoTamY As Double
    Public VideoCJanela As Integer
    Public VideoCMenu As Integer
    Public VideoVolume As Integer

    'Aut's
    Public AutSerial As String
    Public AutChave As String
    Public AutDataLimite As Date
    ''' <summary>
    ''' DesSerial writes the expiry date it derives here, and only when the serial passes every
    ''' check.
    ''' </summary>
    Public AutDataLimiteTemp As Date
    Public AutMensagem As String
    Public AutLiberado As Boolean
    Public AutLiberado2 As Boolean
    Public AutSerialTemp As String
    ''' <summary>
    ''' RegistrarSerial draws this at random when it inserts the first misc row.
    ''' </summary>
    Public AutComputador As Long


    Public NumVinhetaFixa As Integer
    Public PosVinhetaFixa As Integer
    Public EndVinhetaTocando As String
    Public EspecialFundo As Boolean
    Public EspecialFundoTipo As Integer
    Public EspecialFundoEnd As String
    Public EspecialFundoPausado As Boolean

    ''' <summary>
    ''' GetDadosComputador fills these fields as ";"-terminated records with apostrophes doubled.
    ''' </summary>
    Public iProcessador As String
    Public iComputador As String
    Public iMemoriaRam As String
    Public iOS As String
    Public iIP As String
    Public iSom As String

    Public VHNum As Integer
    Public VHNumGrupo As Integer
    Public VHMsg(10) As String
    Public VHMsgQ(10) As Integer
    Public VHMsgTipo(10) As Integer

    ''' <summary>
    ''' The first index runs 0 to 2 and the second 0 to 10, giving 3 × 11 entries per array.
    ''' </summary>
    Public VHMsgIni(2, 10) As String
    Public VHMsgFim(2, 10) As String
    Public VHMsgD(2, 10) As String

    Public ModoVinheta As Integer

    Public VinhetaAtuN As Integer
    Public SequenciaAtu As Integer

    'Agendamento
    Public EspecialShopping(100) As String
    ''' <summary>
    ''' The EspecialShopping arrays are parallel, each with indexes 0 to 100.
    ''' </summary>
    Public EspecialShoppingEnd(100) As String
    Public EspecialShoppingHora(100) As Date
    Public EspecialShoppingDia(100) As Integer
    Public EspecialShoppingUlt(100) As Date
    Public EspecialShoppingAtivo(100) As Boolean
    Public EspecialShoppingData(100) As Date

    'VinhetaFixa
    Public VinhetaFixaEnd(100) As String
    ''' <summary>
    ''' ProcessarTags fills the VinhetaFixa arrays at index NumVinhetaFixa, which it then
    ''' increments.
    ''' </summary>
    Public VinhetaFixaHora(100) As Date
    Public VinhetaFixaDia(100) As Integer
    Public VinhetaFixaUlt(100) As Date

    'Vinheta Horário
    Public VHCod(255) As Long
    Public VHCodOri(255) As Long
    Public VHNome(255) As String
    Public VHArquivo(255) As String
    Public VHCodGrupo(255) As Long 'Codigo do grupo para essa vinheta
    ''' <summary>
    ''' Both indexes run from 0 to 255. VHGrupoFez has the same shape, so the two can be read cell
    ''' by cell.
    ''' </summary>
    Public VHGrupo(255, 255) As Long 'Codigos das vinhetas
    Public VHGrupoFez(255, 255) As Boolean
    Public VHGrupoRestante(255) As Integer
    Public VHGrupoNumVH(255) As Integer
    Public ModoVinhetaHorario As Integer
    Public VHBlocoNum As Integer
    Public VHBlocoTipo(100, 30) As Integer
    Public VHBloco(100, 30) As Long
    Public VHBlocoNumVH(100) As Integer
    Public VHSeqNum As Integer
    Public VHSeqArquivo(100, 30) As String
    Public VHSeqNome(100, 30) As String
    Public VHSeqNumVH(100) As Integer
    Public VHChamadasNum As Integer
    Public VHChamadas(100) As Long

    Public ModoJukebox As Integer

    ''' <summary>
    ''' Adds one to a counter column of the quality-mode list row whose Tag equals tCodMusica, then
    ''' has ModoQualidade refresh that row. Any tTipo other than the three names below returns at
    ''' once and changes nothing.
    ''' </summary>
    Public Sub MarcarModoQualidade(ByVal tCodMusica As Long, ByVal tTipo As String)
        Dim tTipoN As Integer
        Dim i As Integer, y As Integer
        ' The column numbers match CarregarAprovadasModoQualidade: column 1 is loaded from Tipo 4
        ' rows, column 2 from Tipo 5 and column 3 from Tipo 0.
        Select Case tTipo
            Case "aprovar"
                tTipoN = 1
            Case "negar"
                tTipoN = 2
            Case "tocar"
                tTipoN = 3
            Case Else
                Exit Sub
        End Select
        y = 0
        ' Setting i to Count ends the For early once the match is found, so the first matching row
        ' wins.
        For i = 0 To ModoQualidade.ListMusicas.Items.Count - 1
            If ModoQualidade.ListMusicas.Items(i).Tag = tCodMusica Then
                y = i
                i = ModoQualidade.ListMusicas.Items.Count
            End If
        Next
        ' Val turns an empty or non-numeric cell into 0, so the first mark on a blank cell yields
        ' 1.
        ModoQualidade.ListMusicas.Items(y).SubItems(tTipoN).Text = Val(ModoQualidade.ListMusicas.Items(y).SubItems(tTipoN).Text) + 1
        ModoQualidade.AtualizarRegModoQualidade(y)
    End Sub

    ''' <summary>
    ''' Returns True when this machine's AutSerial may play a jingle. tToca is a comma list of
    ''' allowed serials and tNaoToca a comma list of blocked ones. For example, with AutSerial "S2",
    ''' tToca "S1,S2" and tNaoToca "" the result is True. With tNaoToca "S2" it is False.
    ''' </summary>
    Public Function ChecarSeriaisVinheta(ByVal tToca As String, ByVal tNaoToca As String) As Boolean
        Dim tSeriais() As String
        Dim tSeriais2() As String
        Dim tSerial As String
        Dim tSeriaToca As Boolean
        Dim tSeriaNaoToca As Boolean
        Dim ChecarS As String
        ChecarS = AutSerial
        ' An empty list, "-" or a lone comma means no restriction, so every serial is allowed.
        If tToca = "" Or tToca = "-" Or tToca = "," Then
            tSeriaToca = True
        Else
            tSeriaToca = False
            For Each tSerial In tToca.Split(",")
                If tSerial.Trim <> "" Then
                    ' Only the emptiness test trims. The comparison uses the raw piece and is
                    ' case-sensitive, so "S1, S2" yields " S2", which does not equal "S2".
                    If tSerial = ChecarS Then
                        tSeriaToca = True
                    End If
                End If
            Next
        End If
        If tNaoToca = "" Or tNaoToca = "-" Or tNaoToca = "," Then
            tSeriaNaoToca = True
        Else
            ' A serial passes the blocked list unless one of its pieces equals AutSerial.
            tSeriaNaoToca = True
            For Each tSerial In tNaoToca.Split(",")
                If tSerial.Trim <> "" Then
                    If tSerial = ChecarS Then
                        tSeriaNaoToca = False
                    End If
                End If
            Next
        End If
        ' Both lists must pass for the result to be True.
        If tSeriaToca = True And tSeriaNaoToca = True Then
            ChecarSeriaisVinheta = True
        Else
            ChecarSeriaisVinheta = False
        End If
    End Function

    ' Windows lists a folder's files sorted by name, and the queue and the "in order" modes take them
    ' so; Mono lists them as the file system keeps them, so the lists are sorted with this.
    Public Function OrdemDoNome(ByVal a As IO.FileInfo, ByVal b As IO.FileInfo) As Integer
        Return String.Compare(a.Name, b.Name, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Returns the extension with its dot, so "a\song.mp3" gives ".mp3". It returns "" when there
    ''' is none or when GetExtension throws on an invalid path.
    ''' </summary>
    Public Function GetExtensao(ByVal tArq As String) As String
        Dim ret As String = ""
        Try
            ret = System.IO.Path.GetExtension(tArq)
        Catch ex As Exception

        End Try
        GetExtensao = ret
    End Function

    ''' <summary>
    ''' Fills the three counter columns of the quality-mode list from VIEWLogs, then refreshes every
    ''' row. If the connection cannot open, the sub returns with the list untouched.
    ''' </summary>
    Public Sub CarregarAprovadasModoQualidade()
        Dim i As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim dados As OleDbDataReader
        Dim comando As String
        Dim Conn As OleDbConnection
        Dim ExeComando As OleDbCommand
        Try
            Conn = New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & APPPath & "radioesfera.mdb;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
            Conn.Open()
        Catch ex As Exception : Exit Sub : End Try
        ' Pass i2 writes column i2 + 1. Pass 0 reads Tipo 4 rows into column 1, pass 1 reads Tipo
        ' 5 into column 2, and pass 2 reads Tipo 0 into column 3.
        For i2 = 0 To 2
            Select Case i2
                Case 0
                    comando = "Select Tipo, Musica, NReg from VIEWLogs where Tipo = 4 order by Musica"
                Case 1
                    comando = "Select Tipo, Musica, NReg from VIEWLogs where Tipo = 5 order by Musica"
                Case 2
                    comando = "Select Tipo, Musica, NReg from VIEWLogs where Tipo = 0 order by Musica"
            End Select
            Try
                ExeComando = New OleDbCommand(comando, Conn)
                dados = ExeComando.ExecuteReader
                i3 = ModoQualidade.ListMusicas.Items.Count
                While dados.Read
                    For i = 0 To ModoQualidade.ListMusicas.Items.Count - 1
                        ' Each reader row goes to every list item whose Tag equals its Musica
                        ' field, and column 2 of the row, NReg, is the value written.
                        If ModoQualidade.ListMusicas.Items(i).Tag = dados.GetValue(1) Then
                            ModoQualidade.ListMusicas.Items(i).SubItems(i2 + 1).Text = dados.GetValue(2)
                        End If
                    Next
                End While
                dados.Close()
            Catch ex As Exception

            End Try
        Next
        'acerta o vu para quem ja está aprovada ou em Quarentena
        For i = 0 To ModoQualidade.ListMusicas.Items.Count - 1
            ' This runs after all three queries, even when some of them failed inside their own
            ' Try.
            ModoQualidade.AtualizarRegModoQualidade(i)
        Next
        ' The connection is closed here only, so an exception thrown outside the Try blocks above
        ' would leave it open.
        Conn.Close()
    End Sub

    ''' <summary>
    ''' Always returns False, whatever the file or tag.
    ''' </summary>
    Public Function ChecarTags(ByVal tArq As String, ByVal tTag As String) As Boolean
        ChecarTags = False
    End Function

    ''' <summary>
    ''' Reads "&lt;...&gt;" tags from the file name tArq. Each valid tag of the form hora_HHMM_D
    ''' schedules a fixed jingle at that time and day. Entries are appended to the VinhetaFixa
    ''' arrays only when tTipo is 0.
    ''' </summary>
    Public Sub ProcessarTags(ByVal tArq As String, ByVal tTipo As Integer)
        'tTipo = 0 VinhetaFixa
        ' 1 = especial shopping
        Dim tPos As Long
        Dim i As Integer, y As Integer, z As Integer
        Dim tDia(100) As Integer
        Dim tHora(100) As Integer
        Dim tIni(100) As Date
        Dim Exec(100) As Boolean
        Dim Str() As String
        ReDim Str(100)
        i = 0
        ' BuscarTexto moves tPos past each closing ">". When no further tag is found it sets tPos
        ' to the text length, which ends this loop.
        While tPos < Len(tArq)
            Str(i) = BuscarTexto(tArq, tPos, "<", ">")
            If Str(i) <> "" Then i = i + 1
        End While
        ' At least two non-empty tags are needed, so a name with a single tag adds nothing.
        If i > 1 Then
            For z = 0 To i - 1
                If Left(Str(z), 5) = "hora_" Then
                    ' The tag must be exactly 11 characters. For example, "hora_0830_2" reads hour
                    ' "08" from position 6, minutes "30" from position 8, and day 2 from position
                    ' 11, giving 08:30:00 on day 2.
                    If Len(Str(z)) = 11 Then
                        Try
                            tHora(z) = 0
                            ' If CDate cannot parse the time, the Catch leaves Exec(z) False, so
                            ' that tag is skipped.
                            tIni(z) = CDate(Mid(Str(z), 6, 2) & ":" & Mid(Str(z), 8, 2) & ":00")
                            tDia(z) = Val(Mid(Str(z), 11, 1))
                            Exec(z) = True
                        Catch ex As Exception

                        End Try
                    End If
                End If
            Next
            ' tHora is always 0 after parsing, so every tag marked in Exec becomes an entry.
            If tTipo = 0 Then
                For y = 0 To i - 1
                    If Exec(y) = True Then
                        If tHora(y) = 0 Then
                            ' The stored path is the jingle folder joined to the file name, so
                            ' EndVinheta must already end in a backslash.
                            VinhetaFixaEnd(NumVinhetaFixa) = EndVinheta & tArq
                            VinhetaFixaDia(NumVinhetaFixa) = tDia(y)
                            VinhetaFixaHora(NumVinhetaFixa) = tIni(y)
                            NumVinhetaFixa = NumVinhetaFixa + 1
                        End If
                    End If
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns the text between the next tIni and tFim at or after Pos, and moves Pos just past
    ''' tFim. For example, in "&lt;a&gt;&lt;b&gt;" with Pos 1 it returns "a" and sets Pos to 4, and
    ''' the next call returns "b".
    ''' </summary>
    Public Function BuscarTexto(ByRef tTexto As String, ByRef Pos As Long, ByVal tIni As String, ByVal tFim As String) As String
        Dim ii As Long, Pos2 As Long
        Dim Achou As Boolean
        Dim Dentro As Boolean
        Dim Vol As String = ""
        Dim PosFim As Long
        ' Positions are 1-based, as Mid requires, so 0 or less is treated as the start.
        If Pos <= 0 Then Pos = 1
        Achou = False
        For ii = Pos To Len(tTexto)
            If Not Dentro Then
                If Mid(tTexto, ii, Len(tIni)) = tIni Then
                    ' This skips the rest of a multi-character opening delimiter, and the content
                    ' starts right after it.
                    ii = ii + Len(tIni) - 1
                    Pos2 = ii + 1
                    Dentro = True
                End If
            Else
                If Mid(tTexto, ii, Len(tFim)) = tFim Then
                    PosFim = ii
                    ii = ii + Len(tFim) - 1
                    Vol = Mid(tTexto, Pos2, PosFim - Pos2)
                    Dentro = False
                    Achou = True
                    Pos = ii + 1
                    ' Pushing ii past the end stops the For at the first closing delimiter.
                    ii = Len(tTexto) + 1
                End If
            End If
        Next
        ' With no complete pair found, the result is "" and Pos becomes the text length, which
        ' callers use as their stop signal.
        If Not Achou Then
            Pos = Len(tTexto)
        End If
        BuscarTexto = Vol
    End Function

    ''' <summary>
    ''' Returns the text from Pos up to, but not including, the next tFim, and moves Pos just past
    ''' it. For example, "a;bb;" gives "a" with Pos 3, then "bb" with Pos 6.
    ''' </summary>
    Public Function BuscarTextoAte(ByRef tTexto As String, ByRef Pos As Long, ByVal tFim As String) As String
        Dim ii As Long, Pos2 As Long
        Dim Achou As Boolean
        Dim Vol As String = ""
        Dim PosFim As Long
        If Pos <= 0 Then Pos = 1
        Pos2 = Pos
        Achou = False
        For ii = Pos To Len(tTexto)
            If Mid(tTexto, ii, Len(tFim)) = tFim Then
                PosFim = ii
                ii = ii + Len(tFim) - 1

                ' Text after the last delimiter is never returned, because without a closing tFim
                ' the result stays "".
                Vol = Mid(tTexto, Pos2, PosFim - Pos2)
                Achou = True
                Pos = ii + 1
                ii = Len(tTexto) + 1
            End If
        Next
        If Not Achou Then
            Pos = Len(tTexto)
        End If
        BuscarTextoAte = Vol
    End Function

    ''' <summary>
    ''' Records an error for a serial in the LogsErro table through the ConexaoErros connection,
    ''' with the server's getdate() as the time. Any database failure is swallowed, and the function
    ''' returns 1 in every case.
    ''' </summary>
    Public Function EnviarErro(ByVal tSerial As String, ByVal tErro As String) As Integer
        Dim nConexao As New Data.SqlClient.SqlConnection
        ' The message is cut to its first 250 characters before it is stored.
        If Len(tErro) > 250 Then
            Try
                tErro = Mid(tErro, 1, 250)
            Catch ex As Exception

            End Try
        End If
        ' Apostrophes are removed from the message even though it is passed as a parameter.
        tErro = tErro.Replace("'", "")
        Try
            nConexao.ConnectionString = My.Settings.ConexaoErros
            nConexao.Open()
            ' Serial and error are bound as parameters, and a Nothing serial becomes "" through
            ' If.
            Dim Cmd As String = "Insert into LogsErro (Data, Serial, Erro) values (getdate(), @Serial, @Erro);"
            Dim xComando As New SqlClient.SqlCommand(Cmd, nConexao)
            xComando.Parameters.AddWithValue("@Serial", If(tSerial, ""))
            xComando.Parameters.AddWithValue("@Erro", tErro)
            xComando.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            nConexao.Close()
        End Try

        ' The return value never reflects whether the insert succeeded.
        Return 1


    End Function

    ''' <summary>
    ''' Copies radioesfera.mdb into APPPath\backupbanco, creating that folder first. It returns
    ''' False if the copy throws.
    ''' </summary>
    Public Function FazerBackUpBanco(ByVal tOp As Integer) As Boolean
        'op=0 backup normal (se já tiver um backup não faz)
        'op=1 substituir o backup e faz o backup normal
        'op=2 substituir o backup comum
        ChecarPastaBackupBanco()
        Try
            ' In mode 0 an existing backup counts as success, and the copy is skipped.
            If tOp = 0 Then
                If System.IO.File.Exists(APPPath & "backupbanco\radioesfera.mdb") Then
                    FazerBackUpBanco = True
                    Exit Function
                End If
            End If
            Dim tInfo As System.IO.FileInfo
            tInfo = New System.IO.FileInfo(APPPath & "radioesfera.mdb")
            ' Modes 0 and 1 overwrite backupbanco\radioesfera.mdb. Any other mode writes
            ' radioesferaC.mdb, which RecuperarBackupBanco uses to keep the current database
            ' before a restore.
            If tOp = 0 Or tOp = 1 Then
                tInfo.CopyTo(APPPath & "backupbanco\radioesfera.mdb", True)
            Else
                tInfo.CopyTo(APPPath & "backupbanco\radioesferaC.mdb", True)
            End If
            FazerBackUpBanco = True
        Catch ex As Exception
            FazerBackUpBanco = False
        End Try
    End Function

    ''' <summary>
    ''' Restores radioesfera.mdb from backupbanco\radioesfera.mdb and returns False when no backup
    ''' exists or the copy throws.
    ''' </summary>
    Public Function RecuperarBackupBanco(ByVal tOp As Integer) As Boolean
        Try
            ' With tOp 1, a current database is first saved as radioesferaC.mdb, and the restore
            ' is abandoned if that save fails.
            If tOp = 1 Then
                If System.IO.File.Exists(APPPath & "radioesfera.mdb") Then
                    If FazerBackUpBanco(2) = False Then
                        RecuperarBackupBanco = False
                        Exit Function
                    End If
                End If
            End If
            ' The restore overwrites the live file.
            If System.IO.File.Exists(APPPath & "backupbanco\radioesfera.mdb") Then
                Dim tInfo As System.IO.FileInfo
                tInfo = New System.IO.FileInfo(APPPath & "backupbanco\radioesfera.mdb")
                tInfo.CopyTo(APPPath & "radioesfera.mdb", True)
                RecuperarBackupBanco = True
            Else
                RecuperarBackupBanco = False
            End If
        Catch ex As Exception
            RecuperarBackupBanco = False
        End Try
    End Function

    ''' <summary>
    ''' Maps a rhythm value from 0–100 onto the range BRitmoIni to BRitmoFim. For example, with 20
    ''' and 80, an input of 50 gives 50 × 60 / 100 + 20 = 50 and an input of 100 gives 80.
    ''' </summary>
    Public Function GetRitmoFinal(ByVal tRitmo As Integer) As Integer
        Try
            ' The division yields a Double, and assigning it to Integer rounds halves to even.
            ' With bounds 0 and 50, an input of 5 gives 2.5, which becomes 2. With the defaults 0
            ' and 100, the input comes back unchanged.
            GetRitmoFinal = (tRitmo * (BRitmoFim - BRitmoIni)) / 100 + BRitmoIni
        Catch ex As Exception
            GetRitmoFinal = tRitmo
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the six i fields from four WMI queries. Each query sits in its own Try, so one
    ''' failing query empties only its own field.
    ''' </summary>
    Public Sub GetDadosComputador()
        iProcessador = ""
        iComputador = ""
        iMemoriaRam = ""
        iOS = ""
        iIP = ""
        iSom = ""

        'os
        Try
            ' cria um objeto de pesquisa
            Dim objPesquisa = New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")

            ' percorre os objetos retornados
            For Each obj As ManagementBaseObject In objPesquisa.Get()
                ' Each object adds fields joined by "_" and ends with ";". If a property is null,
                ' ToString throws and that query stops, keeping whatever text was already
                ' appended.
                iOS = iOS & obj("name").ToString
                iOS = iOS & "_" & obj("version").ToString
                ' This property is joined without ToString, so a null value adds an empty piece
                ' instead of throwing.
                iOS = iOS & "_" & obj("CSDVersion")
                iOS = iOS & "_" & "Nome Comp:" & obj("csname").ToString
                iOS = iOS & "_" & "Idioma:" & obj("OSLanguage").ToString
                iOS = iOS & "_" & "WinDir:" & obj("windowsdirectory").ToString
                iOS = iOS & ";"

            Next
        Catch ex As Exception

        End Try
        'computador e memória'
        Try
            ' cria um objeto de pesquisa
            Dim objPesquisa = New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")

            ' percorre os objetos retornados
            For Each obj As ManagementBaseObject In objPesquisa.Get()
                ' Memory and model come from the same object, so iMemoriaRam and iComputador gain
                ' one record each per computer-system entry.
                iMemoriaRam = iMemoriaRam & obj("totalphysicalmemory").ToString
                iMemoriaRam = iMemoriaRam & ";"
                iComputador = iComputador & obj("manufacturer").ToString
                iComputador = iComputador & "_" & obj("model").ToString
                iComputador = iComputador & "_" & obj("systemtype").ToString
                iComputador = iComputador & ";"

            Next
        Catch ex As Exception

        End Try

        'Processador
        Try
            ' cria um objeto de pesquisa
            Dim objPesquisa = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")

            ' percorre os objetos retornados
            For Each obj As ManagementBaseObject In objPesquisa.Get()
                ' A machine with several processors gets one ";"-terminated record per processor.
                iProcessador = iProcessador & "Clock Max:" & obj("MaxClockSpeed").ToString
                iProcessador = iProcessador & "_" & "Clock Atual: " & obj("CurrentClockSpeed").ToString
                iProcessador = iProcessador & "_" & "Nucleos:" & obj("NumberofCores").ToString
                iProcessador = iProcessador & "_" & "Nucleos Log:" & obj("NumberofLogicalProcessors").ToString
                iProcessador = iProcessador & "_" & "Cache:" & obj("L2CacheSize").ToString
                iProcessador = iProcessador & "_" & "Bits:" & obj("AddressWidth").ToString
                iProcessador = iProcessador & "_" & "Arquitetura:" & obj("Architecture").ToString
                iProcessador = iProcessador & "_" & "Desc:" & obj("Caption").ToString
                iProcessador = iProcessador & "_" & "Nome:" & obj("Name").ToString
                iProcessador = iProcessador & "_" & "ID:" & obj("ProcessorID").ToString
                iProcessador = iProcessador & ";"

            Next
        Catch ex As Exception

        End Try

        'Som
        Try
            ' cria um objeto de pesquisa
            Dim objPesquisa = New ManagementObjectSearcher("SELECT * FROM Win32_SoundDevice")

            ' percorre os objetos retornados
            For Each obj As ManagementBaseObject In objPesquisa.Get()
                iSom = iSom & obj("Caption").ToString
                iSom = iSom & "_" & "Status: " & obj("Status").ToString
                iSom = iSom & "_" & "StatusInfo:" & obj("StatusInfo").ToString
                iSom = iSom & ";"

            Next
        Catch ex As Exception

        End Try
        ' Apostrophes are doubled only after all the strings are built, so the values can sit
        ' inside single-quoted SQL literals.
        iOS = iOS.Replace("'", "''")
        iProcessador = iProcessador.Replace("'", "''")
        iMemoriaRam = iMemoriaRam.Replace("'", "''")
        iComputador = iComputador.Replace("'", "''")
        iSom = iSom.Replace("'", "''")
    End Sub

    ''' <summary>
    ''' Stores the serial and key in two places: encoded in radioesfera.red under IniPath, and in
    ''' misc row 1 of the database. It returns 1 or 0 from the Resultado flag.
    ''' </summary>
    Public Function RegistrarSerial(ByVal tSerial As String, ByVal tChave As String) As Integer
        Dim arquivo As String
        Dim Conn As OleDbConnection
        Dim dados As OleDbDataReader
        Dim comando As String
        Dim Resultado As Boolean
        Resultado = True
        Dim ExeComando As OleDbCommand
        arquivo = IniPath & "\radioesfera.red"
        Try
            Dim writer As New StreamWriter(arquivo)
            ' CriptografarStr writes each character as a five-digit code, so the file holds two
            ' lines of digits.
            writer.WriteLine(CriptografarStr(tSerial))
            writer.WriteLine(CriptografarStr(tChave))
            writer.Close()
        Catch ex As Exception
            Resultado = False
        End Try
        ' The connection is opened outside any Try, so a missing or locked database throws to the
        ' caller.
        Conn = New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & APPPath & "radioesfera.mdb;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        Conn.Open()
        comando = "Select Codigo, Serial, Chave, Computador from misc where Codigo = 1;"
        Try
            ExeComando = New OleDbCommand(comando, Conn)
            dados = ExeComando.ExecuteReader
            ' An existing row 1 has its serial and key updated in place, and Computador is left as
            ' it was.
            If dados.HasRows Then
                comando = "Update misc SET [Serial] = ?, [Chave] = ? where Codigo = 1;"
                Try
                    ExeComando = New OleDbCommand(comando, Conn)
                    ExeComando.Parameters.AddWithValue("@Serial", If(tSerial, ""))
                    ExeComando.Parameters.AddWithValue("@Chave", If(tChave, ""))
                    ExeComando.ExecuteNonQuery()
                    Resultado = True
                Catch ex As Exception
                    MsgBox("Erro ao autenticar no banco de dados - " & ex.Message)
                End Try
            Else
                Dim RandTest As New Random()
                ' Random.Next excludes its upper bound, so the number lies between 1000000 and
                ' 9999998.
                Dim RandNum As Integer = RandTest.Next(1000000, 9999999)
                AutComputador = RandNum
                comando = "Insert into misc (Codigo, Serial, Chave, Computador) values (1, ?, ?, " & AutComputador & ");"
                Try
                    ExeComando = New OleDbCommand(comando, Conn)
                    ExeComando.Parameters.AddWithValue("@Serial", If(tSerial, ""))
                    ExeComando.Parameters.AddWithValue("@Chave", If(tChave, ""))
                    ExeComando.ExecuteNonQuery()
                    Resultado = True
                Catch ex As Exception
                    Resultado = False
                End Try
            End If
        Catch ex As Exception
            Resultado = False
        End Try
        ' The Integer result mirrors Resultado: 1 for True, 0 for False.
        If Resultado = True Then
            RegistrarSerial = 1
        Else
            RegistrarSerial = 0
        End If
    End Function

    ''' <summary>
    ''' Checks a serial against the store code tSerialLoja. On success it stores the expiry date it
    ''' decodes in AutDataLimiteTemp and returns True. Any failed check or runtime error returns
    ''' False.
    ''' </summary>
    Public Function DesSerial(ByVal tSerial As String, ByVal tSerialLoja As String) As Boolean
        ' Any error, such as a non-digit where a number is needed or a date that cannot be parsed,
        ' jumps to Prox and returns False.
        On Error GoTo Prox
        Dim tTotal As Long
        Dim tNum, i As Integer
        Dim tAno, tMes, tDia As Integer
        Dim tCod1, tCod2, tCod3 As String
        Dim tAnoS, tMesS, tDiaS As String
        Dim NumComp As Long
        Dim DataLim As Date
        tTotal = 0
        ' The last character is a check digit. Every other character except "-" is added up, and
        ' Val gives 0 for non-digits.
        tNum = Val(Mid(tSerial, Len(tSerial), 1))
        For i = 1 To Len(tSerial) - 1
            If Mid(tSerial, i, 1) <> "-" Then
                tTotal = tTotal + Val(Mid(tSerial, i, 1))
            End If
        Next
        Dim tNum2 As Integer
        ' The check digit must equal that sum modulo 10. For example, "12-36" sums 1 + 2 + 3 = 6,
        ' which matches its final 6.
        tNum2 = tTotal Mod 10
        If tNum <> tNum2 Then
            GoTo Prox
        End If
        ' This digit is subtracted as an offset from every value decoded below.
        tCod1 = Mid(tSerial, 7, 1)

        ' Month, year and day are each assembled from digits at fixed positions in the serial.
        tMesS = Mid(tSerial, 3, 1) + Mid(tSerial, 5, 1)
        tAnoS = Mid(tSerial, 8, 1) + Mid(tSerial, 10, 1)
        tDiaS = Mid(tSerial, 14, 1) + Mid(tSerial, 17, 1) + Mid(tSerial, 20, 1) + Mid(tSerial, 22, 1)
        tCod2 = Mid(tSerial, 2, 1) + Mid(tSerial, 4, 1) + Mid(tSerial, 9, 1) + Mid(tSerial, 13, 1)
        tCod2 = tCod2 + Mid(tSerial, 16, 1) + Mid(tSerial, 19, 1) + Mid(tSerial, 21, 1)

        NumComp = Val(Mid(tSerialLoja, 1, 4)) * 1000
        NumComp = NumComp + Val(Mid(tSerialLoja, 6, 3))

        NumComp = NumComp + (tCod1 * 1)
        NumComp = NumComp + (tCod1 * 10)
        NumComp = NumComp + (tCod1 * 1000)
        NumComp = NumComp + (tCod1 * 100000)

        ' The number compared with the store code comes from the seven digits in tCod2: subtract
        ' 1000001, halve, subtract 317492, then subtract tCod1 × 101011 in the four steps below.
        NumComp = Val(tCod2) - 1000001
        ' Dividing gives a Double, and storing it in the Long rounds halves to even.
        NumComp = NumComp / 2
        NumComp = NumComp - 317492

        NumComp = NumComp - (tCod1 * 1)
        NumComp = NumComp - (tCod1 * 10)
        NumComp = NumComp - (tCod1 * 1000)
        NumComp = NumComp - (tCod1 * 100000)

        ' Each part is divided, rounded to Integer, and reduced by tCod1. The day is also reduced
        ' by tCod1 × 100.
        tAno = Val(tAnoS) / 2
        tAno = tAno - tCod1

        tMes = Val(tMesS) / 4
        tMes = tMes - tCod1

        tDia = Val(tDiaS) / 3
        tDia = tDia - tCod1
        tDia = tDia - (tCod1 * 100)

        ' CDate must accept "year/month/day", so an impossible month or day raises an error and
        ' the result is False.
        DataLim = CDate("" & tAno & "/" & tMes & "/" & tDia)

        Dim NumCompS As String
        NumCompS = NumComp
        ' The number is reshaped as its first four digits, a dash and the next three, and must
        ' equal tSerialLoja exactly.
        NumCompS = Mid(NumCompS, 1, 4) & "-" & Mid(NumCompS, 5, 3)
        If NumCompS <> tSerialLoja Then
            GoTo Prox
        End If
        ' The expiry date is stored only after every check has passed.
        AutDataLimiteTemp = DataLim
        Return True
Prox:
        Return False
    End Function

    ''' <summary>
    ''' Runs the same checks as DesSerial and returns the same result, but does not store the expiry
    ''' date anywhere.
    ''' </summary>
    Public Function DesSerial2(ByVal tSerial As String, ByVal tSerialLoja As String) As Boolean
        On Error GoTo Prox
        Dim tTotal As Long
        Dim tNum, i As Integer
        Dim tAno, tMes, tDia As Integer
        Dim tCod1, tCod2, tCod3 As String
        Dim tAnoS, tMesS, tDiaS As String
        Dim NumComp As Long
        Dim DataLim As Date
        tTotal = 0
        tNum = Val(Mid(tSerial, Len(tSerial), 1))
        For i = 1 To Len(tSerial) - 1
            If Mid(tSerial, i, 1) <> "-" Then
                tTotal = tTotal + Val(Mid(tSerial, i, 1))
            End If
        Next
        Dim tNum2 As Integer
        tNum2 = tTotal Mod 10
        If tNum <> tNum2 Then
            GoTo Prox
        End If
        tCod1 = Mid(tSerial, 7, 1)

        tMesS = Mid(tSerial, 3, 1) + Mid(tSerial, 5, 1)
        tAnoS = Mid(tSerial, 8, 1) + Mid(tSerial, 10, 1)
        tDiaS = Mid(tSerial, 14, 1) + Mid(tSerial, 17, 1) + Mid(tSerial, 20, 1) + Mid(tSerial, 22, 1)
        tCod2 = Mid(tSerial, 2, 1) + Mid(tSerial, 4, 1) + Mid(tSerial, 9, 1) + Mid(tSerial, 13, 1)
        tCod2 = tCod2 + Mid(tSerial, 16, 1) + Mid(tSerial, 19, 1) + Mid(tSerial, 21, 1)

        NumComp = Val(Mid(tSerialLoja, 1, 4)) * 1000
        NumComp = NumComp + Val(Mid(tSerialLoja, 6, 3))

        NumComp = NumComp + (tCod1 * 1)
        NumComp = NumComp + (tCod1 * 10)
        NumComp = NumComp + (tCod1 * 1000)
        NumComp = NumComp + (tCod1 * 100000)

        NumComp = Val(tCod2) - 1000001
        NumComp = NumComp / 2
        NumComp = NumComp - 317492

        NumComp = NumComp - (tCod1 * 1)
        NumComp = NumComp - (tCod1 * 10)
        NumComp = NumComp - (tCod1 * 1000)
        NumComp = NumComp - (tCod1 * 100000)

        tAno = Val(tAnoS) / 2
        tAno = tAno - tCod1

        tMes = Val(tMesS) / 4
        tMes = tMes - tCod1

        tDia = Val(tDiaS) / 3
        tDia = tDia - tCod1
        tDia = tDia - (tCod1 * 100)

        DataLim = CDate("" & tAno & "/" & tMes & "/" & tDia)

        Dim NumCompS As String
        NumCompS = NumComp
        NumCompS = Mid(NumCompS, 1, 4) & "-" & Mid(NumCompS, 5, 3)
        If NumCompS <> tSerialLoja Then
            GoTo Prox
        End If

        Return True
Prox:
        Return False
    End Function

    ''' <summary>
    ''' Reverses CriptografarStr: every five digits become one character. For example, "0006500066"
    ''' gives "AB".
    ''' </summary>
    Public Function DesCriptografarStr(ByVal tTexto As String) As String
        Dim ii As Long
        Dim Volta As String = ""
        For ii = 1 To Len(tTexto)
            ' Double-quote characters are skipped, so a value that arrives quoted still decodes.
            If Mid(tTexto, ii, 1) = Chr(34) Then
            Else
                Volta = Volta & Chr(Val(Mid(tTexto, ii, 5)))
                ii = ii + 4
            End If
        Next
        DesCriptografarStr = Volta
    End Function

    ''' <summary>
    ''' Writes each character as its Asc code padded to five digits, so "AB" becomes "0006500066"
    ''' and the output is five times as long.
    ''' </summary>
    Public Function CriptografarStr(ByVal tTexto As String) As String
        Dim ii As Long
        Dim Volta As String = ""
        For ii = 1 To Len(tTexto)
            Volta = Volta & Format(Asc(Mid(tTexto, ii, 1)), "00000")
        Next
        CriptografarStr = Volta
    End Function

    ''' <summary>
    ''' Splits tDados into tNumReg fields, each ending in ";", and writes them in order to the ByRef
    ''' outputs tDado1 to Tdado8. Fields past the eighth are read but not stored.
    ''' </summary>
    Public Function PegarDados(ByVal tDados As String, ByRef tDado1 As String, ByRef tDado2 As String, ByRef tDado3 As String, ByRef tDado4 As String, ByRef tDado5 As String, ByVal tNumReg As Integer, ByRef tDado6 As String, ByRef Tdado7 As String, ByRef Tdado8 As String) As Boolean
        Dim Pos As Long
        Dim i As Integer
        Dim tDado As String
        i = 1
        Pos = 1
        While i <= tNumReg
            tDado = BuscarTextoAte(tDados, Pos, ";")
            ' An empty field or a missing final ";" returns False. For example, "a;b" with two
            ' fields fails on "b", and any outputs already written keep their new values.
            If tDado = "" Then
                PegarDados = False
                Exit Function
            Else
                If i = 1 Then
                    tDado1 = tDado
                ElseIf i = 2 Then
                    tDado2 = tDado
                ElseIf i = 3 Then
                    tDado3 = tDado
                ElseIf i = 4 Then
                    tDado4 = tDado
                ElseIf i = 5 Then
                    tDado5 = tDado
                ElseIf i = 6 Then
                    tDado6 = tDado
                ElseIf i = 7 Then
                    Tdado7 = tDado
                ElseIf i = 8 Then
                    Tdado8 = tDado
                End If
            End If
            i = i + 1
        End While
        PegarDados = True
    End Function

    ''' <summary>
    ''' Replaces accented Latin letters and cedillas with plain ones, so "Ação" becomes "Acao".
    ''' Other characters pass through unchanged.
    ''' </summary>
    Public Function TirarCaracteres(ByVal Lt As String) As String
        Dim tPos As Integer
        Dim Lt2 As String
        Dim Lt3 As String = ""
        For tPos = 1 To Len(Lt)
            Lt2 = Mid(Lt, tPos, 1)
            Select Case Lt2
                Case "Á", "Â", "À", "Ã", "Ä", "Å"
                    Lt2 = "A"
                Case "È", "É", "Ê", "Ë"
                    Lt2 = "E"
                Case "Ì", "Í", "Î", "Ï"
                    Lt2 = "I"
                Case "Ò", "Ó", "Ô", "Õ", "Ö"
                    Lt2 = "O"
                Case "Ù", "Ú", "Û", "Ü"
                    Lt2 = "U"
                Case "á", "â", "à", "ã", "ä"
                    Lt2 = "a"
                Case "è", "é", "ê", "ë"
                    Lt2 = "e"
                Case "ì", "í", "î", "ï"
                    Lt2 = "i"
                Case "ò", "ó", "ô", "õ", "ö"
                    Lt2 = "o"
                Case "ù", "ú", "û", "ü"
                    Lt2 = "u"
                Case "Ç"
                    Lt2 = "C"
                Case "ç"
                    Lt2 = "c"
            End Select
            Lt3 = Lt3 + Lt2
        Next
        Return Lt3
    End Function

    ''' <summary>
    ''' Returns whether the file exists, and returns False if the check throws.
    ''' </summary>
    Public Function ChecarArquivo(ByVal tArq As String) As Boolean
        Try
            If Not System.IO.File.Exists(tArq) Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A path starting with "#" takes the executable's drive letter in place of the "#". With the
    ''' program on drive D, "#:\Musicas\" becomes "D:\Musicas\".
    ''' </summary>
    Public Function ChecarEnds(ByVal tEnd As String) As String


        If Mid(tEnd, 1, 1) = "#" Then
            tEnd = Mid(My.Application.Info.DirectoryPath, 1, 1) & Mid(tEnd, 2, Len(tEnd) - 1)
        End If
        Return tEnd
    End Function

    ''' <summary>
    ''' Ensures the Windows Media Player registry entries for the .mrt extension exist under the
    ''' current user.
    ''' </summary>
    Public Sub ChecarRegMRT()
        Try
            Dim reg As Microsoft.Win32.RegistryKey
            reg = Microsoft.Win32.Registry.CurrentUser
            ' The test reads the Permissions value of the Extensions key itself, while the values
            ' are written to its .mrt subkey. The write therefore runs whenever the Extensions key
            ' lacks that value.
            If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\MediaPlayer\Player\Extensions", "Permissions", Nothing) Is Nothing Then
                Dim SubKey As Microsoft.Win32.RegistryKey = reg.CreateSubKey("Software\Microsoft\MediaPlayer\Player\Extensions\.mrt")
                SubKey.SetValue("Permissions", "1", Microsoft.Win32.RegistryValueKind.DWord)
                SubKey.SetValue("Runtime", "1", Microsoft.Win32.RegistryValueKind.DWord)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates the application's folder under CommonApplicationData if it is missing. A failure is
    ''' shown in a message box and not thrown.
    ''' </summary>
    Public Sub ChecarPastaComum()
        Try
            Dim tPasta As String
            tPasta = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Radio Nordevo"
            If Not My.Computer.FileSystem.DirectoryExists(tPasta) Then
                System.IO.Directory.CreateDirectory(tPasta)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates APPPath\backupbanco silently, so the copies in FazerBackUpBanco have a target
    ''' folder.
    ''' </summary>
    Public Sub ChecarPastaBackupBanco()
        Try
            Dim tPasta As String
            tPasta = APPPath & "backupbanco"
            If Not My.Computer.FileSystem.DirectoryExists(tPasta) Then
                System.IO.Directory.CreateDirectory(tPasta)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Strips the folder and extension, so "C:\a\song.mp3" gives "song".
    ''' </summary>
    Public Function GetNomeArquivo(ByVal FullPath As String) As String
        Return System.IO.Path.GetFileNameWithoutExtension(FullPath)
    End Function

    ''' <summary>
    ''' Appends a new special slot holding one file. Slots are filled from index 1, because the
    ''' count is increased only after the write.
    ''' </summary>
    Public Sub AdicionarMusicaEspecial(ByVal tNome As String, ByVal tEnd As String)
        MusicaEspecial(NumEspecial + 1) = tNome
        NumMusicaEspecial(NumEspecial + 1) = 1
        MusicaEspecialEnd(NumEspecial + 1, 1) = tEnd
        NumEspecial = NumEspecial + 1
    End Sub

    ''' <summary>
    ''' Writes FormCadastro to cad.ini under IniPath, overwriting the file. If the write fails,
    ''' FormCadastro is cleared.
    ''' </summary>
    Public Sub AtualizarFormCadastro()
        Dim arquivo As String
        arquivo = IniPath & "\cad.ini"
        Try
            Dim writer As New StreamWriter(arquivo)
            writer.Write(FormCadastro)
            writer.Close()
        Catch ex As Exception
            FormCadastro = ""
        End Try
    End Sub

End Module
