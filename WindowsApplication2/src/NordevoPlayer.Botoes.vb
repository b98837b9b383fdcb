Imports WMPLib
Imports System.IO

Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shuffles the first NumVinhetas entries of EndVinhetaArq in place. It uses rejection
    ''' sampling: for each slot it draws a random index and draws again if that index was already
    ''' taken. For example, with NumVinhetas = 3 the draws 2, 2, 0, 0, 1 give the order 2, 0, 1. The
    ''' scratch buffers have 256 entries, so NumVinhetas must not exceed 256. With NumVinhetas = 0
    ''' nothing changes.
    ''' </summary>
    Public Sub NovaSequenciaVinheta()
        Dim ListaVinhetas(255) As String
        Dim ListaVinhetas2(255) As Integer

        Dim rnd As New Random
        Dim SomaVetor As New Integer

        For SomaVetor = 0 To NumVinhetas - 1
            Dim Restart As Boolean = True
            Do While Restart
                ' Random.Next excludes its upper bound, so CVinheta is in the range 0 to
                ' NumVinhetas - 1.
                Dim CVinheta = rnd.Next(0, NumVinhetas)
                Restart = False
                For i As Integer = 0 To SomaVetor - 1
                    If ListaVinhetas2(i) = CVinheta Then
                        Restart = True
                        ' Pushes the loop variable past its limit so the For loop ends at the
                        ' first duplicate. The Do loop then draws again.
                        i = SomaVetor + 1
                    End If
                Next
                If Restart = False Then
                    ' ListaVinhetas2 records which source indices are taken. ListaVinhetas
                    ' collects the file names in their new order.
                    ListaVinhetas2(SomaVetor) = CVinheta
                    ListaVinhetas(SomaVetor) = EndVinhetaArq(CVinheta)
                End If
            Loop
        Next

        ' The names are copied back only after every slot is chosen. Writing into EndVinhetaArq
        ' during selection would overwrite entries that later draws still read by their original
        ' index.
        For i As Integer = 0 To NumVinhetas - 1
            EndVinhetaArq(i) = ListaVinhetas(i)
        Next

        ' In debug mode the new order is mirrored into FormDebug.List3, replacing its previous
        ' contents.
        If ModoDebug = True Then
            FormDebug.List3.Items.Clear()
            For i As Integer = 0 To NumVinhetas - 1
                FormDebug.List3.Items.Add(EndVinhetaArq(i))
            Next
        End If

    End Sub

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        tOldTop = e.Y
        tOldLeft = e.X
        tMover = True
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If tMover = True Then
            ' Moves the form by the cursor's offset from the grab point, so the grabbed spot stays
            ' under the pointer. Because the form follows the cursor, e.X and e.Y fall back near
            ' the grab point after each move.
            Me.Top = Me.Top + (e.Y - tOldTop)
            Me.Left = Me.Left + (e.X - tOldLeft)
        End If
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        tMover = False
    End Sub

    Private Sub BotaoAprovado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotaoAprovado.Click
        MusicaAprovar()
    End Sub

    Private Sub BotaoAprovado_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoAprovado.MouseDown
        ' MouseUp sets the Over image rather than Normal, because the cursor is still over the
        ' button after a click. The same pattern is used for the close and quarantine buttons.
        BotaoAprovado.BackgroundImage = My.Resources.Aprovado_Down
    End Sub

    Private Sub BotaoAprovado_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoAprovado.MouseEnter
        BotaoAprovado.BackgroundImage = My.Resources.Aprovado_Over
    End Sub

    Private Sub BotaoAprovado_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoAprovado.MouseLeave
        BotaoAprovado.BackgroundImage = My.Resources.Aprovado_Normal
    End Sub

    Private Sub BotaoAprovado_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoAprovado.MouseUp
        BotaoAprovado.BackgroundImage = My.Resources.Aprovado_Over
    End Sub

    Private Sub BotaoAprovado_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BotaoAprovado.Paint
    End Sub

    Private Sub BotaoFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotaoFechar.Click
        FecharPlayer()
    End Sub

    Private Sub BotaoFechar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoFechar.MouseDown
        BotaoFechar.BackgroundImage = My.Resources.Botao_Fechar_Down
    End Sub

    Private Sub BotaoFechar_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoFechar.MouseEnter
        BotaoFechar.BackgroundImage = My.Resources.Botao_Fechar_Over
    End Sub

    Private Sub BotaoFechar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoFechar.MouseLeave
        BotaoFechar.BackgroundImage = My.Resources.Botao_Fechar
    End Sub

    Private Sub BotaoFechar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoFechar.MouseUp
        BotaoFechar.BackgroundImage = My.Resources.Botao_Fechar_Over
    End Sub

    Private Sub BotaoFechar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BotaoFechar.Paint

    End Sub

    Public Sub DesenharEspelho()
    End Sub

    ''' <summary>
    ''' Rebuilds the upcoming-songs arrays, but only when ModoRadio is 1; in any other mode it does
    ''' nothing. Slot 0 is the current song. After it comes one slot per .lre file in the list
    ''' folder, in name order. The method then refreshes the ListaMusicas
    ''' window, writes the schedule file through GerarXML and increments EventoAtu. tPri is passed
    ''' on unchanged: 1 starts the schedule at the next song, 0 includes the current one.
    ''' </summary>
    Public Sub GerarProximasMusicas(Optional ByVal tPri As Integer = 1)
        If Not ModoRadio = 1 Then

        Else

            Dim dInfo As DirectoryInfo
            Dim DirFiles() As FileInfo


            ' APPPath is joined by plain concatenation, so it must already end with a path
            ' separator.
            dInfo = New DirectoryInfo(APPPath & "list")
            DirFiles = dInfo.GetFiles("*.lre")
            Array.Sort(DirFiles, AddressOf OrdemDoNome)

            Dim cont As Integer
            Dim Posi As Integer
            Dim MusicaArq As String
            Dim SubArq As String
            Dim MusicaNum As Long


            ' The two label pairs on this form are copied into ListaMusicas as "artist - title".
            ListaMusicas.Label1.Text = Me.LabelArtista.Text & " - " & Me.LabelMusica.Text
            ListaMusicas.Label3.Text = Me.LabelArtista2.Text & " - " & Me.LabelMusica2.Text

            cont = 0
            Posi = GetPosMusica(Me.MusicaTocando)
            ProxMusicaArtista(cont) = UCase(Tags(Posi, 1))
            ProxMusicaNome(cont) = Tags(Posi, 3)
            ' Val reads the leading number of the duration column; text with no leading number
            ' gives 0.
            ProxMusicaDuracao(cont) = Val(Tags(Posi, 18))
            cont += 1

            If DirFiles.Length > 0 Then
                For i As Integer = 0 To DirFiles.Length - 1
                    ' Mid is 1-based. Characters 8 to 14 of the file name are the song number and
                    ' characters 1 to 6 form SubArq; character 7 is skipped. For example,
                    ' "ABCDEF_0001234.lre" gives 1234.
                    MusicaArq = Mid(DirFiles(i).Name, 8, 7)
                    SubArq = Mid(DirFiles(i).Name, 1, 6)

                    ' CLng raises an exception when those seven characters are not numeric, and
                    ' nothing in this method catches it.
                    MusicaNum = CLng(MusicaArq)

                    Posi = GetPosMusica(MusicaNum)
                    ProxMusicaArtista(cont) = UCase(Tags(Posi, 1))
                    ProxMusicaNome(cont) = Tags(Posi, 3)
                    ProxMusicaDuracao(cont) = Val(Tags(Posi, 18))
                    cont += 1
                Next
            End If

            ' ProxMusicaNum is a count that includes slot 0. With two .lre files it is 3.
            ProxMusicaNum = cont


            ListaMusicas.ListMusicas.Items.Clear()
            ' Starts at 1, so the visible list leaves out the song now playing.
            For i As Integer = 1 To cont - 1
                ListaMusicas.ListMusicas.Items.Add(ProxMusicaArtista(i) & " - " & ProxMusicaNome(i) & " - " & ProxMusicaDuracao(i))
            Next

            GerarXML(tPri)
            ' Runs after GerarXML, so each rebuild shifts the event numbers of the next file by
            ' one.
            Module1.EventoAtu += 1
        End If
    End Sub

    ''' <summary>
    ''' Writes a plain-text schedule file, not XML. The file holds SOF, TIMEOFFSET and SERVICE
    ''' lines, then one SED...EED block per upcoming song, then EOF. The path is EndXML plus the
    ''' channel as four digits plus ".sdf", so channel 7 gives "0007.sdf". StreamWriter replaces any
    ''' existing file. The method does nothing when EndXML is empty or a single space. Any exception
    ''' while writing ends it silently.
    ''' </summary>
    Private Sub GerarXML(Optional ByVal tPri As Integer = 1)
        If EndXML = "" Or EndXML = " " Then
            Exit Sub
        End If


        Dim String1 As String
        Dim String2 As String
        Dim String3 As String
        Dim String4 As String
        Dim String5 As String


        Dim fil As StreamWriter

        Dim CamArq As String
        Dim tdur As Double
        Dim minutos As Integer
        Dim segundos As Integer

        Dim tdataI As Date = Nothing
        Dim TimeOff As Integer

        Dim UltBloco As Integer

        ' TempoCross is in milliseconds. It is turned into whole seconds of overlap between songs,
        ' so 3000 gives 3. Each scheduled start is pulled earlier by this amount.
        TimeOff = TempoCross / 1000

        ' The last block is the smaller of AntecipacaoXML and the last filled slot, ProxMusicaNum - 1.
        ' The loop below runs from tPri up to that value inclusive.
        If ProxMusicaNum > AntecipacaoXML Then
            UltBloco = AntecipacaoXML
        Else : UltBloco = ProxMusicaNum - 1
        End If

        CamArq = EndXML & Format(CanalXML, "0000") & ".sdf"
        Try
            fil = New StreamWriter(CamArq)

            fil.WriteLine("SOF")
            fil.WriteLine("TIMEOFFSET=-3;")

            fil.WriteLine("SERVICE=" & Format(CanalXML, "0000") & ";")
            ' With tPri = 1 the first block is the next song, starting when the current one ends
            ' minus the overlap. For example, a start of 10:00:00, a duration of 200 s and TimeOff
            ' 3 give 10:03:17. Otherwise the first block is the current song at its real start
            ' time.
            If tPri = 1 Then
                tdataI = DateAdd("s", MusicaAtualDuracao - TimeOff, MusicaAtualInicio)
            Else : tdataI = MusicaAtualInicio
            End If

            For b As Integer = tPri To UltBloco
                String1 = "  START=" & Format(Hour(tdataI), "00") & ":" & Format(Minute(tdataI), "00") & ":" & Format(Second(tdataI), "00") & ";"
                tdur = ProxMusicaDuracao(b)
                ' The seconds are split with integer division into whole minutes (held in minutos)
                ' and leftover seconds (segundos). For example, 245 gives 4 and 5, which is written as
                ' "DURATION=00:04:05;".
                minutos = tdur \ 60
                segundos = tdur - (minutos * 60)

                String2 = "  DURATION=00:" & Format(minutos, "00") & ":" & Format(segundos, "00") & ";"
                String3 = "  DATE=" & Format(Year(tdataI), "0000") & "/" & Format(Month(tdataI), "00") & "/" & Format(tdataI.Day, "00") & ";"
                ' The event ID joins the channel as two digits, the EventoData date as eight
                ' digits and EventoAtu + b as six digits. With channel 7, EventoAtu 40 and b = 1
                ' it is "07", the date digits, then "000041".
                String4 = "  EVENTID=" & Format(CanalXML, "00") & Format(Year(EventoData), "0000") & Format(Month(EventoData), "00") & Format(EventoData.Day, "00") & Format(EventoAtu + b, "000000") & ";"  '= evento canal + data

                ' The EPG line holds three quoted fields: the title, a single space and the
                ' artist. Title and artist are upper-cased and passed through TirarCaracteres. In
                ' the literal, each pair of doubled quotes writes one quote character.
                String5 = "  EPG=ENG,""" & TirarCaracteres(UCase(ProxMusicaNome(b))) & ""","" "",""" & TirarCaracteres(UCase(ProxMusicaArtista(b))) & """,E;"   'titulo' e 'artista'

                ' Each block is written in a fixed order: SED, EVENTID, DATE, START, DURATION,
                ' fixed RATING and IGNORESD, EPG, THEME, EED.
                fil.WriteLine("SED")
                fil.WriteLine(String4)
                fil.WriteLine(String3)
                fil.WriteLine(String1)
                fil.WriteLine(String2)
                fil.WriteLine("  RATING=<DEFAULT>;")
                fil.WriteLine("  IGNORESD=<DEFAULT>;")
                fil.WriteLine(String5)
                fil.WriteLine("  THEME=0;")
                fil.WriteLine("EED")
                ' The next block starts where this song ends, again minus the overlap, so the
                ' start times build up in a chain.
                tdataI = DateAdd("s", ProxMusicaDuracao(b) - TimeOff, tdataI)
            Next

            fil.WriteLine("EOF")

            ' Close flushes the buffered text. Before this call the file on disk may be
            ' incomplete.
            fil.Close()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Draws a fading mirror image of HAlbum1's picture. The picture is scaled to 94x93 and its
    ''' bottom 31 rows (62 to 92) are copied upside down into a 94x31 bitmap. Alpha is (wy - 62) *
    ''' 4, so row 92 lands at the top with alpha 120 and row 62 lands at the bottom with alpha 0.
    ''' HAlbum1.BackgroundImage must be set, or the Bitmap constructor throws. The whole bitmap is
    ''' rebuilt pixel by pixel on every paint.
    ''' </summary>
    Private Sub Espelho_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Espelho.Paint

        Dim AlbumOri As New Bitmap(HAlbum1.BackgroundImage, 94, 93)
        Dim AlbumFim As New Bitmap(HAlbum1.BackgroundImage, 94, 31)

        AlbumFim.MakeTransparent()
        Dim TF As Integer

        For wx As Integer = 0 To 93
            For wy As Integer = 62 To 92
                TF = 0 + (((wy) - 62) * 4)
                AlbumFim.SetPixel(wx, 92 - wy, Color.FromArgb(TF, AlbumOri.GetPixel(wx, wy)))

            Next
        Next

        e.Graphics.DrawImage(AlbumFim, 0, 0, 94, 31)
        AlbumOri.Dispose()
        AlbumFim.Dispose()


    End Sub

    ''' <summary>
    ''' Paints HAlbum2's picture, scaled to this panel, with every pixel's alpha replaced by 200,
    ''' about 78% opaque. Any transparency in the source is lost.
    ''' </summary>
    Private Sub Album2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Album2.Paint
        Dim Width2 As Integer = Album2.Width
        Dim Height2 As Integer = Album2.Height
        Dim AlbumOri As New Bitmap(HAlbum2.BackgroundImage, Width2, Height2)
        Dim AlbumFim As New Bitmap(HAlbum2.BackgroundImage, Width2, Height2)
        AlbumFim.MakeTransparent()

        Dim Alfa As Integer = 200
        Dim wy As Integer

        For wx As Integer = 0 To Width2 - 1
            For wy = 0 To Height2 - 1
                AlbumFim.SetPixel(wx, wy, Color.FromArgb(Alfa, AlbumOri.GetPixel(wx, wy)))
            Next
        Next

        e.Graphics.DrawImage(AlbumFim, 0, 0, Width2, Height2)
        AlbumOri.Dispose()
        AlbumFim.Dispose()


    End Sub

    ''' <summary>
    ''' Same as Album2_Paint, but for HAlbum3 at alpha 130, about 51% opaque. This makes the later
    ''' song look fainter.
    ''' </summary>
    Private Sub Album3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Album3.Paint
        Dim Width2 As Integer = Album3.Width
        Dim Height2 As Integer = Album3.Height
        Dim AlbumOri As New Bitmap(HAlbum3.BackgroundImage, Width2, Height2)
        Dim AlbumFim As New Bitmap(HAlbum3.BackgroundImage, Width2, Height2)
        AlbumFim.MakeTransparent()

        Dim Alfa As Integer = 130
        Dim wy As Integer

        For wx As Integer = 0 To Width2 - 1
            For wy = 0 To Height2 - 1
                AlbumFim.SetPixel(wx, wy, Color.FromArgb(Alfa, AlbumOri.GetPixel(wx, wy)))
            Next
        Next

        e.Graphics.DrawImage(AlbumFim, 0, 0, Width2, Height2)
        AlbumOri.Dispose()
        AlbumFim.Dispose()

    End Sub

    Private Sub RectangleShape1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RectangleShape1.Click
    End Sub

    ''' <summary>
    ''' Media keys reach this handler only while RectangleShape1 has keyboard focus. Play/pause goes
    ''' through AcaoPause and the next-track key goes through MusicaAvancar, the same paths as the
    ''' on-screen buttons.
    ''' </summary>
    Private Sub RectangleShape1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RectangleShape1.KeyDown
        If e.KeyCode = Keys.MediaPlayPause Or e.KeyCode = Keys.Play Or e.KeyCode = Keys.MediaPlayPause Then
            AcaoPause()
        End If

        If e.KeyCode = Keys.MediaNextTrack Then
            MusicaAvancar()
        End If

    End Sub

    ''' <summary>
    ''' Same drag logic as the form's handlers. The coordinates are relative to the shape, but only
    ''' their difference from the grab point is used.
    ''' </summary>
    Private Sub RectangleShape1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RectangleShape1.MouseDown
        tOldTop = e.Y
        tOldLeft = e.X
        tMover = True
    End Sub

    Private Sub RectangleShape1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RectangleShape1.MouseMove
        If tMover = True Then
            Me.Top = Me.Top + (e.Y - tOldTop)
            Me.Left = Me.Left + (e.X - tOldLeft)
        End If
    End Sub

    Private Sub RectangleShape1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RectangleShape1.MouseUp
        tMover = False
    End Sub

    Private Sub RectangleShape1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles RectangleShape1.Move

    End Sub

    Private Sub BotaoQuarentena_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotaoQuarentena.Click
        MusicaQuarentena()
    End Sub

    Private Sub BotaoQuarentena_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoQuarentena.MouseDown
        BotaoQuarentena.BackgroundImage = My.Resources.Botao_Quarentena_Down
    End Sub

    Private Sub BotaoQuarentena_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoQuarentena.MouseEnter
        BotaoQuarentena.BackgroundImage = My.Resources.Botao_Quarentena_Over
    End Sub

    Private Sub BotaoQuarentena_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoQuarentena.MouseLeave
        BotaoQuarentena.BackgroundImage = My.Resources.Botao_Quarentena_Normal
    End Sub

    Private Sub BotaoQuarentena_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoQuarentena.MouseUp
        BotaoQuarentena.BackgroundImage = My.Resources.Botao_Quarentena_Over
    End Sub

    Private Sub BotaoQuarentena_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BotaoQuarentena.Paint

    End Sub

    Private Sub BotaoPause_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles BotaoPause.ChangeUICues
    End Sub

    Private Sub BotaoPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotaoPause.Click
        AcaoPause()
    End Sub

    ''' <summary>
    ''' The pause button's image comes from the shared state in every mouse handler. While a fade
    ''' runs, it shows Down if the fade is a pause and Normal otherwise. At other times the image
    ''' follows EstadoPlayer: Down shows when pressed, Over shows under the cursor and Normal shows
    ''' on leave.
    ''' </summary>
    Private Sub BotaoPause_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoPause.MouseDown
        If EfeitoFade Then
            If EfeitoFadePause Then
                BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Down
            Else : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
            End If

        Else

            Select Case EstadoPlayer
                Case 0 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 1 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 2 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Down
                Case 3 : BotaoPause.BackgroundImage = My.Resources.Botao_Play_Down
                Case 4 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 9 : BotaoPause.BackgroundImage = My.Resources.Botao_Play_Down
            End Select
        End If
    End Sub

    Private Sub BotaoPause_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoPause.MouseEnter
        If EfeitoFade Then
            If EfeitoFadePause Then
                BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Down

            Else : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
            End If
        Else

            Select Case EstadoPlayer
                Case 0 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 1 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 2 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Over
                Case 3 : BotaoPause.BackgroundImage = My.Resources.Botao_Play_Over
                Case 4 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 9 : BotaoPause.BackgroundImage = My.Resources.Botao_Play_Over
            End Select
        End If
    End Sub

    Private Sub BotaoPause_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoPause.MouseHover
    End Sub

    Private Sub BotaoPause_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoPause.MouseLeave
        If EfeitoFade Then
            If EfeitoFadePause Then
                BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Down

            Else : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
            End If
        Else

            Select Case EstadoPlayer
                Case 0 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 1 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 2 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 3 : BotaoPause.BackgroundImage = My.Resources.Botao_Play_Normal
                Case 4 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 9 : BotaoPause.BackgroundImage = My.Resources.Botao_Play_Normal
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Ignores the request while a fade is in progress. Otherwise it calls MusicaPausar and then
    ''' redraws the button from the new state. The fade branch below can only be reached if
    ''' MusicaPausar itself set EfeitoFade. Unlike the mouse handlers, there is no case 9, so that
    ''' state keeps the previous image.
    ''' </summary>
    Public Sub AcaoPause()
        If EfeitoFade Then
            Exit Sub
        End If



        MusicaPausar()


        If EfeitoFade Then
            If EfeitoFadePause Then
                BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Down

            Else : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
            End If
        Else

            Select Case EstadoPlayer
                Case 0 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 1 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 2 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Over
                Case 3 : BotaoPause.BackgroundImage = My.Resources.Botao_Play_Over
                Case 4 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
            End Select
        End If

    End Sub

    Private Sub BotaoPause_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoPause.MouseUp
        If EfeitoFade Then
            If EfeitoFadePause Then
                BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Down

            Else : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
            End If
        Else

            Select Case EstadoPlayer
                Case 0 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 1 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 2 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Over
                Case 3 : BotaoPause.BackgroundImage = My.Resources.Botao_Play_Over
                Case 4 : BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
                Case 9 : BotaoPause.BackgroundImage = My.Resources.Botao_Play_Over

            End Select
        End If
    End Sub

    Private Sub BotaoPause_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BotaoPause.Paint

    End Sub

    ''' <summary>
    ''' Skipping is blocked when CDesabilitarAvancar is 1. It is also blocked when
    ''' CDesabilitarAvancarV is 1 while a jingle is playing. Otherwise MusicaAvancar runs.
    ''' </summary>
    Private Sub BotaoAvancar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotaoAvancar.Click
        If CDesabilitarAvancar = 1 Then
        Else
            If CDesabilitarAvancarV = 1 And TocandoVinheta = True Then
            Else
                MusicaAvancar()
            End If
        End If
    End Sub

    Private Sub BotaoAvancar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoAvancar.MouseDown
        If EfeitoAvançar Or EfeitoMudandoRitmo Or EfeitoCross Then
            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
        Else
            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
        End If
    End Sub

    Private Sub BotaoAvancar_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoAvancar.MouseEnter
        ' While an advance, rhythm change or crossfade effect is running, the skip button stays on
        ' its Down image whatever the mouse does.
        If EfeitoAvançar Or EfeitoMudandoRitmo Or EfeitoCross Then
            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
        Else
            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Over
        End If
    End Sub

    Private Sub BotaoAvancar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoAvancar.MouseLeave
        If EfeitoAvançar Or EfeitoMudandoRitmo Or EfeitoCross Then
            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
        Else
            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Normal
        End If
    End Sub

    Private Sub BotaoAvancar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoAvancar.MouseUp
        If EfeitoAvançar Or EfeitoMudandoRitmo Or EfeitoCross Then
            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
        Else
            BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Over
        End If
    End Sub

    Private Sub BotaoAvancar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BotaoAvancar.Paint

    End Sub

    Private Sub BotaoVolume_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoVolume.MouseDown

    End Sub

    ''' <summary>
    ''' The volume panel is shown on entering the button and its hide timer is stopped.
    ''' PainelVolume2 appears only on hover.
    ''' </summary>
    Private Sub BotaoVolume_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoVolume.MouseEnter
        BotaoVolume.BackgroundImage = My.Resources.Botao_Volume_Over
        PainelVolume.Visible = True
        TimerVol.Enabled = False
    End Sub

    Private Sub BotaoVolume_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoVolume.MouseHover
        BotaoVolume.BackgroundImage = My.Resources.Botao_Volume_Over
        PainelVolume.Visible = True
        PainelVolume2.Visible = True
        TimerVol.Enabled = False
    End Sub

    Private Sub BotaoVolume_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotaoVolume.MouseLeave
        ' Leaving starts TimerVol. The panels hide on its tick unless the cursor enters
        ' PainelVolume, PainelVolume2 or BVolume first, because those handlers stop the timer.
        TimerVol.Enabled = True
    End Sub

    Private Sub BotaoVolume_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoVolume.MouseUp
    End Sub

    Private Sub BotaoVolume_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BotaoVolume.Paint

    End Sub

    ''' <summary>
    ''' Hides both volume panels and resets the button image. The timer then disables itself, so
    ''' each leave gives a single delayed hide.
    ''' </summary>
    Private Sub TimerVol_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVol.Tick
        PainelVolume.Visible = False
        PainelVolume2.Visible = False
        TimerVol.Enabled = False
        BotaoVolume.BackgroundImage = My.Resources.Botao_Volume_Normal
    End Sub

    ''' <summary>
    ''' Entering any part of the volume control cancels the pending hide. Leaving it starts the
    ''' timer again, so moving between the button and the panels keeps them open.
    ''' </summary>
    Private Sub PainelVolume_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PainelVolume.MouseEnter
        TimerVol.Enabled = False
    End Sub

    Private Sub PainelVolume_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PainelVolume.MouseLeave
        TimerVol.Enabled = True
    End Sub

    Private Sub PainelVolume_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PainelVolume.Paint

    End Sub

    Private Sub BVolume_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BVolume.MouseEnter
        TimerVol.Enabled = False
    End Sub

    Private Sub BVolume_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BVolume.MouseLeave
        TimerVol.Enabled = True
    End Sub

    Private Sub PainelVolume2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PainelVolume2.MouseEnter
        TimerVol.Enabled = False
    End Sub

    Private Sub PainelVolume2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PainelVolume2.MouseLeave
        TimerVol.Enabled = True
    End Sub

    Private Sub PainelVolume2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PainelVolume2.Paint

    End Sub

End Class
