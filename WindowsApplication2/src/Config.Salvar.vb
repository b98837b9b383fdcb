Imports System.Management
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the settings form and applies it to the running player. First it copies the 24 rhythm
    ''' spinners into the selected row of tMRitmo and resolves the shared-folder path. It then
    ''' writes the same line-ordered config.ini twice, first under IniPath and then in the shared
    ''' folder, and on each pass it also loads the values into the shared variables the player uses.
    ''' After that it applies the company name and skin to NordevoPlayer, writes rhythm rows 0 and 1
    ''' plus the company name to ritmo.ini, and finally calls NordevoPlayer.AplicarConfig and closes
    ''' the form. Every setting is a positional line, so inserting or reordering a WriteLine shifts
    ''' every later value in the file.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim endconfig As String, endritmo As String
        Dim s1 As IO.StreamWriter
        Dim s2 As IO.StreamWriter
        ' R first holds the selected rhythm row and is later reused as the row counter when
        ' ritmo.ini is written. i is reused the same way, first as the time-window slot index and
        ' then as the rhythm column.
        Dim i As Integer, R As Integer

        Dim erro As Boolean = False
        'Editar Ritmo


        R = ComboRitmo.SelectedIndex
        ' This needs a rhythm selected in ComboRitmo, because R indexes the first dimension of
        ' tMRitmo. Columns 0 to 23 take NRitmo to NRitmo24 in order, and only rows 0 and 1 are
        ' written to ritmo.ini further down.
        tMRitmo(R, 0) = NRitmo.Value
        tMRitmo(R, 1) = NRitmo2.Value
        tMRitmo(R, 2) = NRitmo3.Value
        tMRitmo(R, 3) = NRitmo4.Value
        tMRitmo(R, 4) = NRitmo5.Value
        tMRitmo(R, 5) = NRitmo6.Value
        tMRitmo(R, 6) = NRitmo7.Value
        tMRitmo(R, 7) = NRitmo8.Value
        tMRitmo(R, 8) = NRitmo9.Value
        tMRitmo(R, 9) = NRitmo10.Value
        tMRitmo(R, 10) = NRitmo11.Value
        tMRitmo(R, 11) = NRitmo12.Value
        tMRitmo(R, 12) = NRitmo13.Value
        tMRitmo(R, 13) = NRitmo14.Value
        tMRitmo(R, 14) = NRitmo15.Value
        tMRitmo(R, 15) = NRitmo16.Value
        tMRitmo(R, 16) = NRitmo17.Value
        tMRitmo(R, 17) = NRitmo18.Value
        tMRitmo(R, 18) = NRitmo19.Value
        tMRitmo(R, 19) = NRitmo20.Value
        tMRitmo(R, 20) = NRitmo21.Value
        tMRitmo(R, 21) = NRitmo22.Value
        tMRitmo(R, 22) = NRitmo23.Value
        tMRitmo(R, 23) = NRitmo24.Value

        ' This runs before Endereco.Text is read, so its work is done before the shared-folder
        ' path is resolved.
        Call ChecarPastaComum()

        Dim EndComum As String = Endereco.Text


        ' Any failure while resolving the path is swallowed, and EndComum keeps whatever value it
        ' had reached.
        Try
            ' The literal "apppath" is a keyword for the dirplayer subfolder of the executable's
            ' folder. For example, an executable in C:\Player gives C:\Player\dirplayer, which
            ' becomes C:\Player\dirplayer\ on the next line.
            If EndComum = "apppath" Then EndComum = My.Application.Info.DirectoryPath & "\dirplayer"

            ' If the box is empty, EndComum stays empty and the second pass is skipped.
            If Not EndComum = "" Then
                ' Mid(s, Len(s), 1) reads the last character. Adding a missing backslash lets
                ' "config.ini" be appended directly, so "D:\Comum" becomes "D:\Comum\".
                If Mid(EndComum, Len(EndComum), 1) <> "\" Then EndComum = EndComum & "\"

                ' The value ChecarEnds returns is the final prefix used for the shared copy of
                ' config.ini.
                EndComum = ChecarEnds(EndComum)

            End If

        Catch ex As Exception

        End Try


        'Executa o salvamento 2 vezes, o segundo salva na Pasta comum

        For k = 0 To 1
            If k = 1 And EndComum = "" Then Exit For

            ' Pass k = 0 writes the local file and pass k = 1 writes the shared copy. Both passes
            ' write identical content and assign the same globals.
            If (k = 0) Then
                ' IniPath gets its separator here, while EndComum already ends in a backslash from
                ' the normalization above.
                endconfig = IniPath & "\config.ini"
            Else
                endconfig = EndComum & "config.ini"
            End If

            ' A failure on either pass is reported in a message box and the loop goes on to the
            ' next pass. Because the globals are assigned inside this Try, a failed first pass can
            ' still be completed by the second.
            Try
                ' This constructor overwrites an existing file instead of appending to it.
                s1 = New IO.StreamWriter(endconfig)
                s1.WriteLine(NomeEmpresa.Text)
                ' The skin name is saved here and also picks the background image after the loop.
                s1.WriteLine(List1.Text)
                ' The raw box text is saved, not the resolved EndComum, so the "apppath" keyword
                ' is kept in the file and resolved again on every save.
                s1.WriteLine(Endereco.Text)
                s1.WriteLine(CrossFade.Text)
                ' The three-way choice is stored as 0, 1 or 2, and the first checked option in
                ' test order wins.
                If OpFundo.Checked = True Then
                    s1.WriteLine("0")
                ElseIf OpFundo2.Checked = True Then
                    s1.WriteLine("1")
                Else
                    s1.WriteLine("2")
                End If
                If BlocoFundoAtivar.Checked = True Then
                    s1.WriteLine("1")
                Else
                    s1.WriteLine("0")
                End If
                ' BlocoFundoOp3 is tested before Op2, so the codes are Op3 = 2, Op2 = 1 and
                ' anything else = 0.
                If BlocoFundoOp3.Checked = True Then
                    s1.WriteLine("2")
                ElseIf BlocoFundoOp2.Checked = True Then
                    s1.WriteLine("1")
                Else
                    s1.WriteLine("0")
                End If
                s1.WriteLine(BlocoFundoEnd.Text)
                ' The global is refreshed from the box on every pass, so the backslash
                ' normalization further down never stacks a second backslash.
                EndBlocoFundo = BlocoFundoEnd.Text
                If BlocoEspecialAtivar.Checked = True Then
                    s1.WriteLine("1")
                Else
                    s1.WriteLine("0")
                End If
                ' The codes do not follow the control order: Op3 = 2, Op4 = 3, Op2 = 1, and
                ' anything else = 0.
                If BlocoEspecialOp3.Checked = True Then
                    s1.WriteLine("2")
                ElseIf BlocoEspecialOp4.Checked = True Then
                    s1.WriteLine("3")
                ElseIf BlocoEspecialOp2.Checked = True Then
                    s1.WriteLine("1")
                Else
                    s1.WriteLine("0")
                End If
                s1.WriteLine(BlocoEspecialEnd.Text)
                EndBlocoEspecial = BlocoEspecialEnd.Text
                s1.WriteLine(BlocoEspecialIntervalo.Text)
                s1.WriteLine(BlocoEspecialNVideo.Text)
                ' Val parses only a leading number, so "12abc" is written as 12 and an empty or
                ' non-numeric box as 0.
                s1.WriteLine(Val(RitmoInt.Text))
                s1.WriteLine(Val(RitmoAjuste.Text))
                s1.WriteLine(Val(BBalance.Value))
                s1.WriteLine(BlocoEspecialNVideoEntrada.Text)
                s1.WriteLine(BlocoEspecialNVideoSaida.Text)

                ' Video geometry is stored as X, Y, the fullscreen flag, then width and height.
                s1.WriteLine(Val(VideoX.Text))
                s1.WriteLine(Val(VideoY.Text))
                If CheckFullScreen.Checked = True Then
                    s1.WriteLine("1")
                Else
                    s1.WriteLine("0")
                End If
                VideoPosX = Val(VideoX.Text)
                VideoPosY = Val(VideoY.Text)
                If CheckFullScreen.Checked = True Then VideoFull = 1 Else VideoFull = 0
                s1.WriteLine(Val(VideoW.Text))
                s1.WriteLine(Val(VideoH.Text))

                ' Each checkbox writes its flag and sets the matching global in the same branch,
                ' so the file and memory always agree.
                If CheckSemBorda.Checked = True Then
                    s1.WriteLine("1")
                    VideoCJanela = 1
                Else
                    s1.WriteLine("0")
                    VideoCJanela = 0
                End If

                If CheckSemMenu.Checked = True Then
                    s1.WriteLine("1")
                    VideoCMenu = 1
                Else
                    s1.WriteLine("0")
                    VideoCMenu = 0
                End If

                If CheckModoRadio.Checked = True Then
                    s1.WriteLine("1")
                    ModoRadio = 1
                Else
                    s1.WriteLine("0")
                    ModoRadio = 0
                End If
                s1.WriteLine(textXML.Text)
                s1.WriteLine(Val(TextTempoAntecipado.Text))
                s1.WriteLine(Val(textCanal.Text))

                If CheckDesempenho.Checked = True Then
                    s1.WriteLine("1")
                    GirarInfo = 1
                Else
                    s1.WriteLine("0")
                    GirarInfo = 0
                End If

                If CheckMouse.Checked = True Then
                    s1.WriteLine("1")
                    SumirMouse = 1
                Else
                    s1.WriteLine("0")
                    SumirMouse = 0
                End If

                ' A checked logs box is stored as 2, not 1, both in the file and in EnvioLogsAuto.
                If CheckLogs.Checked = True Then
                    s1.WriteLine("2")
                    EnvioLogsAuto = 2
                Else
                    s1.WriteLine("0")
                    EnvioLogsAuto = 0
                End If

                ' These two times are saved as typed; their hh:mm:ss form is built further down.
                s1.WriteLine(textHoraIni.Text)
                s1.WriteLine(textHoraFim.Text)

                s1.WriteLine(Val(AjusteVolume.Text))


                ' Only the file flag is written here; ModoShopping is set from the same checkbox
                ' near the end of the pass.
                If CheckShopping.Checked = True Then
                    s1.WriteLine("1")
                Else
                    s1.WriteLine("0")
                End If

                s1.WriteLine(Val(IntervaloVinheta.Text))
                s1.WriteLine(textEndVinheta.Text)

                NVinheta = Val(IntervaloVinheta.Text)
                EndVinheta = textEndVinheta.Text

                If VinhetaOp2.Checked = True Then
                    s1.WriteLine("1")
                Else
                    s1.WriteLine("0")
                End If

                s1.WriteLine(RitmoIni.Text)
                s1.WriteLine(RitmoFim.Text)
                s1.WriteLine(Val(AvançarSeg.Text))

                If CheckModoQualidade.Checked = True Then
                    s1.WriteLine("1")
                    CModoQualidade = 1
                Else
                    s1.WriteLine("0")
                    CModoQualidade = 0
                End If

                s1.WriteLine(ImagemPersonalizada.Text)

                ' SelectedIndex is stored raw, so no selection is saved as -1.
                s1.WriteLine(Me.ComboRadioAI.SelectedIndex)
                s1.WriteLine(Me.IGrupoA.Text)
                s1.WriteLine(Me.IGrupoB.Text)
                s1.WriteLine(Me.IGrupoC.Text)

                ' The engine is stored 1-based: the first item is saved as 1, and no selection as
                ' 0.
                s1.WriteLine(ComboEngine.SelectedIndex + 1)

                If CheckDesabilitarAvancar.Checked = True Then
                    s1.WriteLine("1")
                    CDesabilitarAvancar = 1
                Else
                    s1.WriteLine("0")
                    CDesabilitarAvancar = 0
                End If

                If CheckMono.Checked = True Then
                    s1.WriteLine("1")
                    ModoMono = True
                Else
                    s1.WriteLine("0")
                    ModoMono = False
                End If
                ' The VinhetaAvulsa and JukeBox flags are written only to the file; no global is
                ' set from them here.
                If CheckVinhetaAvulsa.Checked = True Then
                    s1.WriteLine("1")
                Else
                    s1.WriteLine("0")
                End If
                If CheckJukeBox.Checked = True Then
                    s1.WriteLine("1")
                Else
                    s1.WriteLine("0")
                End If

                s1.WriteLine(Val(AjusteVolumeVinheta.Text))

                s1.WriteLine(Val(TempoDwl.Text))

                If CheckDesabilitarAvancarV.Checked = True Then
                    s1.WriteLine("1")
                    CDesabilitarAvancarV = 1
                Else
                    s1.WriteLine("0")
                    CDesabilitarAvancarV = 0
                End If

                ' The seven extra time windows are saved as start/end pairs in slot order. The
                ' same boxes feed DHoraIniD and DHoraFimD at indexes 0 to 6 below.
                s1.WriteLine(textHoraIni1.Text)
                s1.WriteLine(textHoraFim1.Text)
                s1.WriteLine(textHoraIni2.Text)
                s1.WriteLine(textHoraFim2.Text)
                s1.WriteLine(textHoraIni3.Text)
                s1.WriteLine(textHoraFim3.Text)
                s1.WriteLine(textHoraIni4.Text)
                s1.WriteLine(textHoraFim4.Text)
                s1.WriteLine(textHoraIni5.Text)
                s1.WriteLine(textHoraFim5.Text)
                s1.WriteLine(textHoraIni6.Text)
                s1.WriteLine(textHoraFim6.Text)
                s1.WriteLine(textHoraIni7.Text)
                s1.WriteLine(textHoraFim7.Text)

                If CheckDesabilitarBotao.Checked = True Then
                    s1.WriteLine("1")
                    CDesabilitarBotao = 1
                Else
                    s1.WriteLine("0")
                    CDesabilitarBotao = 0
                End If

                BAvançarSeg = Val(AvançarSeg.Text)

                ' Only the globals get defaults: an empty start becomes 0 and an empty end becomes
                ' 100, while the file keeps the empty text. Non-numeric text gives 0 through Val.
                If Not RitmoIni.Text = "" Then
                    BRitmoIni = Val(RitmoIni.Text)
                Else
                    BRitmoIni = 0
                End If

                If Not RitmoFim.Text = "" Then
                    BRitmoFim = Val(RitmoFim.Text)
                Else
                    BRitmoFim = 100
                End If

                AjusteVinheta = Val(AjusteVolumeVinheta.Text)


                ' The block and jingle folders get the same trailing-backslash treatment as the
                ' shared folder, but only in memory; the file keeps the text as typed.
                If Not EndBlocoFundo = "" Then
                    If Not Mid(EndBlocoFundo, Len(EndBlocoFundo), 1) = "\" Then EndBlocoFundo = EndBlocoFundo & "\"
                    EndBlocoFundo = ChecarEnds(EndBlocoFundo)
                End If

                If Not EndBlocoEspecial = "" Then
                    If Not Mid(EndBlocoEspecial, Len(EndBlocoEspecial), 1) = "\" Then EndBlocoEspecial = EndBlocoEspecial & "\"
                    EndBlocoEspecial = ChecarEnds(EndBlocoEspecial)
                End If

                If Not EndVinheta = "" Then
                    If Not Mid(EndVinheta, Len(EndVinheta), 1) = "\" Then EndVinheta = EndVinheta & "\"
                    EndVinheta = ChecarEnds(EndVinheta)
                End If

                '************************************************************************************
                'CONVER HORAS DE EXCLUSAO

                ControlarHora = True

                ' The window is active only when both boxes are filled: ControlarHora starts True
                ' and either empty box clears it. Hour, Minute and Second parse the text as a
                ' date, so "8:5" becomes "08:05:00".
                If Not textHoraIni.Text = "" Then

                    ' Text that cannot be read as a time throws here. The Catch then skips the
                    ' rest of this pass, so the globals below keep their old values for that pass.
                    DHoraIni = Format(Hour(textHoraIni.Text), "00") & ":" & Format(Minute(textHoraIni.Text), "00") & ":" & Format(Second(textHoraIni.Text), "00")

                Else
                    ControlarHora = False
                End If

                If Not textHoraFim.Text = "" Then

                    DHoraFim = Format(Hour(textHoraFim.Text), "00") & ":" & Format(Minute(textHoraFim.Text), "00") & ":" & Format(Second(textHoraFim.Text), "00")

                Else
                    ControlarHora = False
                End If


                'Começar a usar array de Controle de Horas
                i = 0
                ' Slots 0 to 6 follow the same rule as the single window: the slot's flag stays
                ' True only if both its start and end boxes are filled.
                ControlarHoraD(i) = True
                If Not textHoraIni1.Text = "" Then

                    DHoraIniD(i) = Format(Hour(textHoraIni1.Text), "00") & ":" & Format(Minute(textHoraIni1.Text), "00") & ":" & Format(Second(textHoraIni1.Text), "00")

                Else
                    ' An empty box clears only the flag, and the stored start or end time for that
                    ' slot keeps its previous value.
                    ControlarHoraD(i) = False
                End If

                If Not textHoraFim1.Text = "" Then

                    DHoraFimD(i) = Format(Hour(textHoraFim1.Text), "00") & ":" & Format(Minute(textHoraFim1.Text), "00") & ":" & Format(Second(textHoraFim1.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If


                i = i + 1
                ControlarHoraD(i) = True
                If Not textHoraIni2.Text = "" Then

                    DHoraIniD(i) = Format(Hour(textHoraIni2.Text), "00") & ":" & Format(Minute(textHoraIni2.Text), "00") & ":" & Format(Second(textHoraIni2.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If

                If Not textHoraFim2.Text = "" Then

                    DHoraFimD(i) = Format(Hour(textHoraFim2.Text), "00") & ":" & Format(Minute(textHoraFim2.Text), "00") & ":" & Format(Second(textHoraFim2.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If


                i = i + 1
                ControlarHoraD(i) = True
                If Not textHoraIni3.Text = "" Then

                    DHoraIniD(i) = Format(Hour(textHoraIni3.Text), "00") & ":" & Format(Minute(textHoraIni3.Text), "00") & ":" & Format(Second(textHoraIni3.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If

                If Not textHoraFim3.Text = "" Then

                    DHoraFimD(i) = Format(Hour(textHoraFim3.Text), "00") & ":" & Format(Minute(textHoraFim3.Text), "00") & ":" & Format(Second(textHoraFim3.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If


                i = i + 1
                ControlarHoraD(i) = True
                If Not textHoraIni4.Text = "" Then

                    DHoraIniD(i) = Format(Hour(textHoraIni4.Text), "00") & ":" & Format(Minute(textHoraIni4.Text), "00") & ":" & Format(Second(textHoraIni4.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If

                If Not textHoraFim4.Text = "" Then

                    DHoraFimD(i) = Format(Hour(textHoraFim4.Text), "00") & ":" & Format(Minute(textHoraFim4.Text), "00") & ":" & Format(Second(textHoraFim4.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If


                i = i + 1
                ControlarHoraD(i) = True
                If Not textHoraIni5.Text = "" Then

                    DHoraIniD(i) = Format(Hour(textHoraIni5.Text), "00") & ":" & Format(Minute(textHoraIni5.Text), "00") & ":" & Format(Second(textHoraIni5.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If

                If Not textHoraFim5.Text = "" Then

                    DHoraFimD(i) = Format(Hour(textHoraFim5.Text), "00") & ":" & Format(Minute(textHoraFim5.Text), "00") & ":" & Format(Second(textHoraFim5.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If



                i = i + 1
                ControlarHoraD(i) = True
                If Not textHoraIni6.Text = "" Then
                    DHoraIniD(i) = Format(Hour(textHoraIni6.Text), "00") & ":" & Format(Minute(textHoraIni6.Text), "00") & ":" & Format(Second(textHoraIni6.Text), "00")
                Else
                    ControlarHoraD(i) = False
                End If

                If Not textHoraFim6.Text = "" Then

                    DHoraFimD(i) = Format(Hour(textHoraFim6.Text), "00") & ":" & Format(Minute(textHoraFim6.Text), "00") & ":" & Format(Second(textHoraFim6.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If


                'Ultimo
                i = i + 1
                ControlarHoraD(i) = True
                If Not textHoraIni7.Text = "" Then

                    DHoraIniD(i) = Format(Hour(textHoraIni7.Text), "00") & ":" & Format(Minute(textHoraIni7.Text), "00") & ":" & Format(Second(textHoraIni7.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If

                If Not textHoraFim7.Text = "" Then

                    DHoraFimD(i) = Format(Hour(textHoraFim7.Text), "00") & ":" & Format(Minute(textHoraFim7.Text), "00") & ":" & Format(Second(textHoraFim7.Text), "00")

                Else
                    ControlarHoraD(i) = False
                End If

                i = i + 1


                'CONVERTE AS HORAS
                '*******************************************************************************

                EndXML = textXML.Text
                ' Val turns an empty or non-numeric box into 0 for each of these numeric globals.
                AntecipacaoXML = Val(TextTempoAntecipado.Text)
                CanalXML = Val(textCanal.Text)

                VideoTamX = Val(VideoW.Text)
                VideoTamY = Val(VideoH.Text)

                BRitmoInt = Val(RitmoInt.Text)
                BRitmoAjuste = Val(RitmoAjuste.Text)
                ' BBalance.Value is already numeric; Val re-parses its string form.
                CBalance = Val(BBalance.Value)

                BlocoEspecialInt = Val(BlocoEspecialIntervalo.Text)
                BlocoEspecialNV = Val(BlocoEspecialNVideo.Text)
                BlocoEspecialNVE = Val(BlocoEspecialNVideoEntrada.Text)
                BlocoEspecialNVS = Val(BlocoEspecialNVideoSaida.Text)

                TempoCross = Val(CrossFade.Text)

                VideoVolume = Val(AjusteVolume.Text)

                ' This sets ModoShopping from the same checkbox already written to the file above.
                If CheckShopping.Checked = True Then
                    ModoShopping = 1
                Else
                    ModoShopping = 0
                End If


                ImagemFundo = ImagemPersonalizada.Text

                ' Close flushes the file. A pass that fails after the file was opened closes it in
                ' the Catch, so the lines already written are kept.
                s1.Close()
            Catch ex As Exception
                If s1 IsNot Nothing Then s1.Close()
                ' Each pass reports its own failure with the path it tried, so a bad shared folder
                ' shows its own message while the local file is kept.
                MsgBox("Não foi possível salvar o arquivo de configurações em: " & endconfig & " > " & ex.Message)
            End Try
        Next


        Try

            ' This notice appears before anything is applied, whether or not the saves succeeded.
            MsgBox("Algumas alterações só terão efeito ao reiniciar o player")
            NordevoPlayer.Label1.Text = NomeEmpresa.Text

            ' tSkin is updated even when the name matches none of the cases below.
            tSkin = List1.Text

            ' A skin name not listed here leaves the current background unchanged.
            Select Case List1.Text

                Case "Azul"
                    NordevoPlayer.BackgroundImage = My.Resources.BGBlue

                Case "Verde"
                    NordevoPlayer.BackgroundImage = My.Resources.BGGreen

                Case "Vermelho"
                    NordevoPlayer.BackgroundImage = My.Resources.BGRed

                Case "Azul 2"
                    NordevoPlayer.BackgroundImage = My.Resources.BGBlue11

                Case "Azul 3"
                    NordevoPlayer.BackgroundImage = My.Resources.BGBlue2

                Case "Marrom"
                    NordevoPlayer.BackgroundImage = My.Resources.BgBrown

                Case "Cinza"
                    NordevoPlayer.BackgroundImage = My.Resources.BgGray

                Case "Verde Claro"
                    NordevoPlayer.BackgroundImage = My.Resources.BgLightGreen

                Case "Laranja"
                    NordevoPlayer.BackgroundImage = My.Resources.BGOrange

                Case "Rosa"
                    NordevoPlayer.BackgroundImage = My.Resources.BgPink


                Case "Roxo"
                    NordevoPlayer.BackgroundImage = My.Resources.BgPurple

                Case "Amarelo"
                    NordevoPlayer.BackgroundImage = My.Resources.BgYellow

            End Select

        Catch ex As Exception
            MsgBox("Não foi possível salvar o arquivo de configurações")
        End Try

        'SALVAR RITMO

        endritmo = APPPath & "ritmo.ini"

        ' ritmo.ini is written to APPPath with no separator added, unlike config.ini, so APPPath
        ' itself must end in a backslash.
        Try

            s2 = New IO.StreamWriter(endritmo)

            For R = 0 To 1
                For i = 0 To 23
                    s2.WriteLine(tMRitmo(R, i))
                    ' CInt turns each value into an integer, rounding a fraction to the nearest
                    ' integer with ties going to the even one, so 2.5 becomes 2.
                    MRitmo(R, i) = CInt(tMRitmo(R, i))
                Next
            Next

            s2.WriteLine(NomeEmpresa.Text)
            s2.Close()

        Catch ex As Exception
            MsgBox("Não foi possível salvar o arquivo de configurações do ritmo")
        End Try

        ' erro starts False in this handler, so this block runs after the saves no matter whether
        ' they failed.
        If erro = False Then
            Try
                ' AplicarConfig pushes the new globals into the player window. If it throws, the
                ' exception is swallowed and the form stays open.
                NordevoPlayer.AplicarConfig()
                Me.Close()
            Catch ex As Exception

            End Try

        End If

    End Sub

End Class
