Imports System.IO
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads config.ini into the form in two passes. The first only checks that the third line (the
    ''' folder) is non-empty. The second reads every line in a fixed order, one line per field, so
    ''' the line order here must match whatever writes the file. Fields are assigned as they are
    ''' read, so a failure midway leaves earlier fields loaded and later ones untouched.
    ''' </summary>
    Public Sub AbrirConfig()
        Dim f As StreamReader

        ' Defaults used when no usable file is found; Cor later picks the skin in List1.
        NomeEmpresa.Text = "Empresa"
        Dim Cor = "Azul"
        Dim path As String, Padrao As String
        path = IniPath & "\config.ini"

        Endereco.Text = ""
        ' The first pass always reads from IniPath. It skips the first two lines and takes the
        ' third as the folder. A missing or unreadable file is swallowed here, leaving Endereco
        ' empty.
        Try

            f = New StreamReader(path)
            Padrao = f.ReadLine()
            Padrao = f.ReadLine()
            Endereco.Text = f.ReadLine()
        Catch ex As Exception
        End Try
        Try
            f.Close()
        Catch ex As Exception
        End Try

        ' A non-empty folder line is what decides that a full file exists. Otherwise the fixed
        ' default folder is set and every other field keeps its designer value.
        If Endereco.Text <> "" Then

            ' A copy beside the application is preferred over the IniPath copy. APPPath is joined
            ' to the file name with no separator, unlike IniPath.
            path = APPPath & "config.ini"
            If Not System.IO.File.Exists(path) Then
                path = IniPath & "\config.ini"
            End If

            ' Any exception, such as an out-of-range TrackBar or ComboBox value, stops reading at
            ' that line. The empty Catch hides it, and the remaining fields keep their previous
            ' values.
            Try
                f = New StreamReader(path)

                ' The second pass rereads company, colour and folder from the first three lines,
                ' so the folder checked above is read again here.
                NomeEmpresa.Text = f.ReadLine()
                Cor = f.ReadLine()
                Endereco.Text = f.ReadLine()
                CrossFade.Text = f.ReadLine()
                ' Numeric lines go through Val, which reads the leading number and gives 0 for
                ' text without one. So "1" selects OpFundo2, a blank line or "0" selects OpFundo,
                ' and anything else, like "2" or "7", selects OpFundo3.
                Padrao = f.ReadLine()
                If Val(Padrao) = 0 Then
                    OpFundo.Checked = True
                ElseIf Val(Padrao) = 1 Then
                    OpFundo2.Checked = True
                Else
                    OpFundo3.Checked = True
                End If
                Padrao = f.ReadLine()
                If Val(Padrao) = 1 Then
                    BlocoFundoAtivar.Checked = True
                Else
                    BlocoFundoAtivar.Checked = False
                End If

                ' The options map in descending order: 2 selects BlocoFundoOp3, 1 selects
                ' BlocoFundoOp2, and any other value, including 0 and blank, selects BlocoFundoOp.
                Padrao = f.ReadLine()
                If Val(Padrao) = 2 Then
                    BlocoFundoOp3.Checked = True
                ElseIf Val(Padrao) = 1 Then
                    BlocoFundoOp2.Checked = True
                Else
                    BlocoFundoOp.Checked = True
                End If
                BlocoFundoEnd.Text = f.ReadLine()
                Padrao = f.ReadLine()
                If Val(Padrao) = 1 Then
                    BlocoEspecialAtivar.Checked = True
                Else
                    BlocoEspecialAtivar.Checked = False
                End If
                ' The same mapping extended to four options: 3 gives Op4, 2 gives Op3, 1 gives
                ' Op2, and anything else gives Op.
                Padrao = f.ReadLine()
                If Val(Padrao) = 3 Then
                    BlocoEspecialOp4.Checked = True
                ElseIf Val(Padrao) = 2 Then
                    BlocoEspecialOp3.Checked = True
                ElseIf Val(Padrao) = 1 Then
                    BlocoEspecialOp2.Checked = True
                Else
                    BlocoEspecialOp.Checked = True
                End If
                BlocoEspecialEnd.Text = f.ReadLine()
                BlocoEspecialIntervalo.Text = f.ReadLine()
                BlocoEspecialNVideo.Text = f.ReadLine()

                RitmoInt.Text = f.ReadLine()
                RitmoAjuste.Text = f.ReadLine()
                ' TrackBar.Value throws ArgumentOutOfRangeException when the number lies outside
                ' Minimum..Maximum, which ends the whole read through the Catch.
                BBalance.Value = Val(f.ReadLine())
                BlocoEspecialNVideoEntrada.Text = f.ReadLine()
                BlocoEspecialNVideoSaida.Text = f.ReadLine()

                VideoX.Text = f.ReadLine()
                VideoY.Text = f.ReadLine()
                ' The flag lines from here on count as on for any value above 0. So "1" or "5"
                ' check the box, while "0", blank or non-numeric text clear it.
                If Val(f.ReadLine()) > 0 Then
                    CheckFullScreen.Checked = True
                Else
                    CheckFullScreen.Checked = False
                End If

                VideoW.Text = f.ReadLine()
                VideoH.Text = f.ReadLine()
                If Val(f.ReadLine()) > 0 Then
                    CheckSemBorda.Checked = True
                Else
                    CheckSemBorda.Checked = False
                End If

                If Val(f.ReadLine()) > 0 Then
                    CheckSemMenu.Checked = True
                Else
                    CheckSemMenu.Checked = False
                End If

                If Val(f.ReadLine()) > 0 Then
                    CheckModoRadio.Checked = True
                Else
                    CheckModoRadio.Checked = False
                End If
                textXML.Text = f.ReadLine()


                TextTempoAntecipado.Text = f.ReadLine()
                textCanal.Text = f.ReadLine()

                ' Setting Value in code does not raise the TrackBar Scroll event, so the text box
                ' is synced here by hand to the value just read.
                Balance.Text = BBalance.Value


                If Val(f.ReadLine()) > 0 Then
                    CheckDesempenho.Checked = True
                Else
                    CheckDesempenho.Checked = False
                End If

                If Val(f.ReadLine()) > 0 Then
                    CheckMouse.Checked = True
                Else
                    CheckMouse.Checked = False
                End If


                If Val(f.ReadLine()) > 1 Then
                    CheckLogs.Checked = True
                Else
                    CheckLogs.Checked = False
                End If

                textHoraIni.Text = f.ReadLine()
                textHoraFim.Text = f.ReadLine()
                AjusteVolume.Text = f.ReadLine()

                If Val(f.ReadLine()) > 0 Then
                    CheckShopping.Checked = True
                Else
                    CheckShopping.Checked = False
                End If
                IntervaloVinheta.Text = f.ReadLine()
                textEndVinheta.Text = f.ReadLine()
                ' 1 selects VinhetaOp2; any other value, including 0 and blank, selects VinhetaOp.
                Padrao = f.ReadLine()
                If Val(Padrao) = 1 Then
                    VinhetaOp2.Checked = True
                Else
                    VinhetaOp.Checked = True
                End If
                RitmoIni.Text = f.ReadLine()
                RitmoFim.Text = f.ReadLine()
                ' Stored as the parsed number rather than the raw line, so "15s" shows as "15" and
                ' text with no leading digits shows as "0".
                AvançarSeg.Text = Val(f.ReadLine())

                If Val(f.ReadLine()) > 0 Then
                    CheckModoQualidade.Checked = True
                Else
                    CheckModoQualidade.Checked = False
                End If
                ImagemPersonalizada.Text = f.ReadLine()
                ' A positive value is used directly as the ComboRadioAI index, so 2 selects the
                ' third entry, and 0 or less selects the first. An index past the last item throws
                ' and stops the read.
                Padrao = f.ReadLine()
                If Val(Padrao) > 0 Then
                    ComboRadioAI.SelectedIndex = Val(Padrao)
                Else
                    ComboRadioAI.SelectedIndex = 0
                End If
                IGrupoA.Text = f.ReadLine()
                IGrupoB.Text = f.ReadLine()
                IGrupoC.Text = f.ReadLine()
                ' The engine line is one-based: 1 selects index 0 and 2 selects index 1. A 0,
                ' blank or non-numeric value falls back to index 1, the same entry as a stored 2.
                Padrao = f.ReadLine()
                If Val(Padrao) > 0 Then
                    ComboEngine.SelectedIndex = Val(Padrao) - 1
                Else
                    ComboEngine.SelectedIndex = 1
                End If

                If Val(f.ReadLine()) > 0 Then
                    CheckDesabilitarAvancar.Checked = True
                Else
                    CheckDesabilitarAvancar.Checked = False
                End If

                If Val(f.ReadLine()) > 0 Then
                    CheckMono.Checked = True
                Else
                    CheckMono.Checked = False
                End If

                If Val(f.ReadLine()) > 0 Then
                    CheckVinhetaAvulsa.Checked = True
                Else
                    CheckVinhetaAvulsa.Checked = False
                End If

                If Val(f.ReadLine()) > 0 Then
                    CheckJukeBox.Checked = True
                Else
                    CheckJukeBox.Checked = False
                End If
                AjusteVolumeVinheta.Text = f.ReadLine()
                TempoDwl.Text = f.ReadLine()
                If Val(f.ReadLine()) > 0 Then
                    CheckDesabilitarAvancarV.Checked = True
                Else
                    CheckDesabilitarAvancarV.Checked = False
                End If

                textHoraIni1.Text = f.ReadLine()
                textHoraFim1.Text = f.ReadLine()
                textHoraIni2.Text = f.ReadLine()
                textHoraFim2.Text = f.ReadLine()
                textHoraIni3.Text = f.ReadLine()
                textHoraFim3.Text = f.ReadLine()
                textHoraIni4.Text = f.ReadLine()
                textHoraFim4.Text = f.ReadLine()
                textHoraIni5.Text = f.ReadLine()
                textHoraFim5.Text = f.ReadLine()
                textHoraIni6.Text = f.ReadLine()
                textHoraFim6.Text = f.ReadLine()
                textHoraIni7.Text = f.ReadLine()
                textHoraFim7.Text = f.ReadLine()

                If Val(f.ReadLine()) > 0 Then
                    CheckDesabilitarBotao.Checked = True
                Else
                    CheckDesabilitarBotao.Checked = False
                End If


            Catch ex As Exception
            End Try
            ' Closing is wrapped on its own so it is attempted whether or not reading failed.
            Try
                f.Close()

            Catch ex As Exception
            End Try

        Else
            Endereco.Text = "c:\Radio Nordevo\dirplayer"

        End If
        ' Selects the skin named by the colour line, or "Azul" by default. With duplicate names
        ' the last match wins, and an unmatched name leaves List1's selection as it was.
        ' EditImagemFundo reads List1.Text, so this loop must run first.
        For i = 0 To List1.Items.Count - 1
            If List1.Items(i).ToString = Cor Then
                List1.SelectedIndex = i
            End If
        Next
        EditImagemFundo()

    End Sub

    Private Sub GroupBox8_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox8.Enter

    End Sub

    ''' <summary>
    ''' Scroll fires on user moves of the slider, keeping the Balance text in step with it.
    ''' </summary>
    Private Sub BBalance_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BBalance.Scroll
        Balance.Text = BBalance.Value
    End Sub

    Private Sub Balance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Balance.TextChanged

    End Sub

    Private Sub GroupBox11_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox11.Enter

    End Sub

    Private Sub NRitmo10_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NRitmo10.ValueChanged

    End Sub

    ''' <summary>
    ''' Swaps between two rhythm tables. The spinner values are first saved into the row of the
    ''' table being left, then the spinners are loaded from the row just chosen. Example: switching
    ''' from index 0 to 1 gives valor = 1 and NDesmarcado = 0, so the spinners are saved to row 0
    ''' and row 1 is loaded. Any index other than 0 saves into row 0.
    ''' </summary>
    Private Sub ComboRitmo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboRitmo.SelectedIndexChanged
        If MudarDados = True Then
            Exit Sub
        End If
        Dim valor As Integer = ComboRitmo.SelectedIndex

        Dim NDesmarcado As Integer
        If valor = 0 Then
            NDesmarcado = 1
        Else
            NDesmarcado = 0
        End If
        ' Saving must finish before the loading below, because loading overwrites the spinners
        ' that still hold the table being left.
        tMRitmo(NDesmarcado, 0) = NRitmo.Value
        tMRitmo(NDesmarcado, 1) = NRitmo2.Value
        tMRitmo(NDesmarcado, 2) = NRitmo3.Value
        tMRitmo(NDesmarcado, 3) = NRitmo4.Value
        tMRitmo(NDesmarcado, 4) = NRitmo5.Value
        tMRitmo(NDesmarcado, 5) = NRitmo6.Value
        tMRitmo(NDesmarcado, 6) = NRitmo7.Value
        tMRitmo(NDesmarcado, 7) = NRitmo8.Value
        tMRitmo(NDesmarcado, 8) = NRitmo9.Value
        tMRitmo(NDesmarcado, 9) = NRitmo10.Value
        tMRitmo(NDesmarcado, 10) = NRitmo11.Value
        tMRitmo(NDesmarcado, 11) = NRitmo12.Value
        tMRitmo(NDesmarcado, 12) = NRitmo13.Value
        tMRitmo(NDesmarcado, 13) = NRitmo14.Value
        tMRitmo(NDesmarcado, 14) = NRitmo15.Value
        tMRitmo(NDesmarcado, 15) = NRitmo16.Value
        tMRitmo(NDesmarcado, 16) = NRitmo17.Value
        tMRitmo(NDesmarcado, 17) = NRitmo18.Value
        tMRitmo(NDesmarcado, 18) = NRitmo19.Value
        tMRitmo(NDesmarcado, 19) = NRitmo20.Value
        tMRitmo(NDesmarcado, 20) = NRitmo21.Value
        tMRitmo(NDesmarcado, 21) = NRitmo22.Value
        tMRitmo(NDesmarcado, 22) = NRitmo23.Value
        tMRitmo(NDesmarcado, 23) = NRitmo24.Value


        ' Stored values go straight into NumericUpDown.Value, which throws if a value falls
        ' outside that spinner's Minimum..Maximum.
        NRitmo.Value = tMRitmo(valor, 0)
        NRitmo2.Value = tMRitmo(valor, 1)
        NRitmo3.Value = tMRitmo(valor, 2)
        NRitmo4.Value = tMRitmo(valor, 3)
        NRitmo5.Value = tMRitmo(valor, 4)
        NRitmo6.Value = tMRitmo(valor, 5)
        NRitmo7.Value = tMRitmo(valor, 6)
        NRitmo8.Value = tMRitmo(valor, 7)
        NRitmo9.Value = tMRitmo(valor, 8)
        NRitmo10.Value = tMRitmo(valor, 9)
        NRitmo11.Value = tMRitmo(valor, 10)
        NRitmo12.Value = tMRitmo(valor, 11)
        NRitmo13.Value = tMRitmo(valor, 12)
        NRitmo14.Value = tMRitmo(valor, 13)
        NRitmo15.Value = tMRitmo(valor, 14)
        NRitmo16.Value = tMRitmo(valor, 15)
        NRitmo17.Value = tMRitmo(valor, 16)
        NRitmo18.Value = tMRitmo(valor, 17)
        NRitmo19.Value = tMRitmo(valor, 18)
        NRitmo20.Value = tMRitmo(valor, 19)
        NRitmo21.Value = tMRitmo(valor, 20)
        NRitmo22.Value = tMRitmo(valor, 21)
        NRitmo23.Value = tMRitmo(valor, 22)
        NRitmo24.Value = tMRitmo(valor, 23)


    End Sub

    Private Sub NRitmo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NRitmo.ValueChanged

    End Sub

    ''' <summary>
    ''' The serial dialog is modal, so the display is refreshed only after it closes, picking up
    ''' whatever AutSerial and AutDataLimite then hold.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FormSerial.ShowDialog()
        MostrarAutenticacao()
    End Sub
    ''' <summary>
    ''' Copies the shared serial and expiry values into the form, showing the expiry after a fixed
    ''' Portuguese label.
    ''' </summary>
    Sub MostrarAutenticacao()
        TextSerial.Text = AutSerial
        LabelAutenticacao.Text = "Data de Expiração: " & AutDataLimite


    End Sub

    ''' <summary>
    ''' Show does not block, so this form stays usable while the video position window is open.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ConfigPosVideo.Show()
    End Sub

    Private Sub CheckMusicas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckModoRadio.CheckedChanged

    End Sub

    Private Sub Label45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label45.Click

    End Sub

    ''' <summary>
    ''' The dialog's result is not checked. A non-empty FileName is taken as the chosen image and
    ''' applied straight away through EditImagemFundo.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            ImagemPersonalizada.Text = OpenFileDialog1.FileName
            EditImagemFundo()
        End If

    End Sub
    ''' <summary>
    ''' A custom image takes priority when its path is set and the file exists. Otherwise the skin
    ''' name selected in List1 picks a built-in resource. A name outside the cases below, or no
    ''' selection, leaves the current background in place.
    ''' </summary>
    Sub EditImagemFundo()
        If ImagemPersonalizada.Text <> "" And System.IO.File.Exists(ImagemPersonalizada.Text) Then

            ' GDI+ keeps the file open while an image loaded from its stream is in use, so
            ' that file cannot be replaced or deleted meanwhile.
            Skin.BackgroundImage = Image.FromStream(IO.File.OpenRead(ImagemPersonalizada.Text))
        Else
            ' Names must match List1's item text exactly, including spaces and numbers as in "Azul
            ' 2" or "Verde Claro".
            Select Case List1.Text

                Case "Azul"
                    Skin.BackgroundImage = My.Resources.BGBlue
                Case "Verde"
                    Skin.BackgroundImage = My.Resources.BGGreen
                Case "Vermelho"
                    Skin.BackgroundImage = My.Resources.BGRed
                Case "Azul 2"
                    Skin.BackgroundImage = My.Resources.BGBlue11
                Case "Azul 3"
                    Skin.BackgroundImage = My.Resources.BGBlue2
                Case "Marrom"
                    Skin.BackgroundImage = My.Resources.BgBrown
                Case "Cinza"
                    Skin.BackgroundImage = My.Resources.BgGray
                Case "Verde Claro"
                    Skin.BackgroundImage = My.Resources.BgLightGreen
                Case "Laranja"
                    Skin.BackgroundImage = My.Resources.BGOrange
                Case "Rosa"
                    Skin.BackgroundImage = My.Resources.BgPink
                Case "Roxo"
                    Skin.BackgroundImage = My.Resources.BgPurple
                Case "Amarelo"
                    Skin.BackgroundImage = My.Resources.BgYellow
            End Select
        End If

    End Sub

End Class
