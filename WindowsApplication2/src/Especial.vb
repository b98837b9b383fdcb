Public Class Especial
    ''' <summary>
    ''' Shows the first ten queued items in ListEspecial, one per row. MusicaEspecial is read from
    ''' index 1 up to NumEspecial, and every row past NumEspecial is blanked. For example, with
    ''' NumEspecial = 3, rows 0 to 2 show MusicaEspecial(1) to MusicaEspecial(3) and rows 3 to 9 are
    ''' empty; items beyond the tenth are not shown.
    ''' </summary>
    Public Sub AtualizarDisplayEsp()

        Dim i As Integer

        ' The loop below writes Items.Item(0) to Items.Item(9), so the list needs at least ten
        ' rows first; a shorter list is rebuilt as ten blank rows.
        If ListEspecial.Items.Count < 10 Then
            ListEspecial.Items.Clear()
            For i = 0 To 10 - 1
                ListEspecial.Items.Add("")

            Next
        End If


        For i = 0 To 10 - 1
            ' Row i holds queue position i + 1, because the queue arrays start at 1 while list
            ' rows start at 0.
            If i + 1 > NumEspecial Then
                ListEspecial.Items.Item(i) = ""
            Else
                ListEspecial.Items.Item(i) = MusicaEspecial(i + 1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Timer1 is enabled at a 1000 ms interval, so the playlist view is redrawn every second and
    ''' picks up queue changes made from anywhere.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        AtualizarDisplayEsp()
    End Sub

    ''' <summary>
    ''' Sets LancarMensagem up for a plate call with type "1", ID "0" and only the first text field
    ''' shown. EditAtuTipo runs last, after the type and fields are set.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'Chamada de Placa
        LancarMensagem.Show()
        LancarMensagem.LabelMsg.Text = "Chamada de Placa"
        LancarMensagem.TextTipo.Text = "1"
        LancarMensagem.TextID.Text = "0"

        LancarMensagem.TextPlaca.Text = ""
        LancarMensagem.Text = "Lançar Placa"

        LancarMensagem.GroupBoxMsg.Text = "Digite a placa do veículo"
        LancarMensagem.Msg1.Visible = True
        LancarMensagem.Msg2.Visible = False
        LancarMensagem.Msg3.Visible = False
        LancarMensagem.CheckMsg.Visible = False

        LancarMensagem.EditAtuTipo()
    End Sub
    ''' <summary>
    ''' Opens LancarMensagem for the preset in slot tID, which Especial_Load filled from
    ''' chamadas.txt. A negative tID returns before the form is shown. VHMsgQ decides how many text
    ''' fields appear. Any value other than 1, 2 or 3 leaves the fields' visibility as the previous
    ''' call set it.
    ''' </summary>
    Public Sub EditLancarMensagem(ByVal tID As Integer)

        If tID < 0 Then
            Exit Sub
        End If
        LancarMensagem.Show()
        LancarMensagem.LabelMsg.Text = VHMsgD(0, tID)
        LancarMensagem.LabelMsg2.Text = VHMsgD(1, tID)
        LancarMensagem.LabelMsg3.Text = VHMsgD(2, tID)

        Select Case VHMsgQ(tID)
            Case 3
                LancarMensagem.Msg1.Visible = True
                LancarMensagem.Msg2.Visible = True
                LancarMensagem.Msg3.Visible = True
                LancarMensagem.CheckMsg.Visible = True
            Case 2
                LancarMensagem.Msg1.Visible = True
                LancarMensagem.Msg2.Visible = True
                LancarMensagem.Msg3.Visible = False
                LancarMensagem.CheckMsg.Visible = True
            Case 1
                LancarMensagem.Msg1.Visible = True
                LancarMensagem.Msg2.Visible = False
                LancarMensagem.Msg3.Visible = False
                LancarMensagem.CheckMsg.Visible = False
        End Select


        LancarMensagem.TextTipo.Text = VHMsgTipo(tID)
        LancarMensagem.TextID.Text = tID

        LancarMensagem.TextPlaca.Text = ""
        LancarMensagem.Text = VHMsg(tID)

        LancarMensagem.GroupBoxMsg.Text = "Digite o Nome"


        ' Runs after TextTipo and TextID are filled, so it sees this preset's type.
        LancarMensagem.EditAtuTipo()


    End Sub

    ''' <summary>
    ''' Button n passes slot n - 1, which is the VHMsg slot whose label Especial_Load put on that
    ''' button.
    ''' </summary>
    Private Sub ButtonVH1_Click(sender As Object, e As EventArgs) Handles ButtonVH1.Click
        EditLancarMensagem(0)
    End Sub

    Private Sub ButtonVH2_Click(sender As Object, e As EventArgs) Handles ButtonVH2.Click
        EditLancarMensagem(1)
    End Sub

    Private Sub ButtonVH3_Click(sender As Object, e As EventArgs) Handles ButtonVH3.Click
        EditLancarMensagem(2)
    End Sub

    Private Sub ButtonVH4_Click(sender As Object, e As EventArgs) Handles ButtonVH4.Click
        EditLancarMensagem(3)
    End Sub

    Private Sub ButtonVH5_Click(sender As Object, e As EventArgs) Handles ButtonVH5.Click
        EditLancarMensagem(4)
    End Sub

    Private Sub ButtonVH6_Click(sender As Object, e As EventArgs) Handles ButtonVH6.Click
        EditLancarMensagem(5)
    End Sub

    ''' <summary>
    ''' Builds the window in order. It hides the preset buttons, clears the preset slots, parses
    ''' chamadas.txt into those slots, lists the enabled jingles, shows panels by mode, and finally
    ''' sizes the window to the visible panels.
    ''' </summary>
    Private Sub Especial_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim j As Integer
        ButtonVH1.Visible = False
        ButtonVH2.Visible = False
        ButtonVH3.Visible = False
        ButtonVH4.Visible = False
        ButtonVH5.Visible = False
        ButtonVH6.Visible = False

        ButtonVH7.Visible = False
        ButtonVH8.Visible = False
        ButtonVH9.Visible = False
        ButtonVH10.Visible = False

        'Botões Especiais
        For i = 0 To 10
            VHMsg(i) = ""
            VHMsgTipo(i) = 0
            For j = 0 To 2
                VHMsgIni(j, i) = ""
                VHMsgFim(j, i) = ""
                VHMsgD(j, i) = ""
            Next j
        Next i

        Dim arquivo As System.IO.StreamReader
        Dim DiretorioS As String
        Dim LinhaL As String
        Dim NumMsg As String

        Try

            Dim Conteudo(2) As String
            Dim ConteudoIni(2) As String
            Dim ConteudoFim(2) As String

            ' APPPath is joined with no separator added, so it has to end with one.
            DiretorioS = APPPath + "especial\chamadas.txt"


            If System.IO.File.Exists(DiretorioS) = True Then

                arquivo = New System.IO.StreamReader(DiretorioS)
                arquivo.BaseStream.Seek(0, IO.SeekOrigin.Begin)
                i = 0


                ' Reads the file line by line. The first ';' field picks the kind (SAPI, MSG or
                ' MSGSAPI, matched without regard to case); lines of any other kind are skipped.
                ' Counter i is the next free slot and only grows when a line is accepted.
                Do While arquivo.Peek() > -1

                    LinhaL = arquivo.ReadLine()
                    ' The fields are taken in order with Cursor, starting at 1. The three-row work
                    ' arrays are cleared on each line, so values from one line never carry into
                    ' the next.
                    Dim Cursor As Integer = 1
                    Dim TesteS As String
                    Dim TesteS2 As String = ""
                    For j = 0 To 2
                        Conteudo(j) = ""
                        ConteudoIni(j) = ""
                        ConteudoFim(j) = ""
                    Next j

                    TesteS = BuscarTextoAte(LinhaL, Cursor, ";")

                    Select Case UCase(TesteS)

                        ' Expected form: SAPI;label;text. The line is stored as type 0 with one
                        ' text row only when both the label and the text are non-empty.
                        Case "SAPI"

                            TesteS2 = BuscarTextoAte(LinhaL, Cursor, ";")

                            Conteudo(0) = BuscarTextoAte(LinhaL, Cursor, ";")


                            If TesteS2 <> "" And Conteudo(0) <> "" Then
                                ' At most eleven entries (slots 0 to 10) are kept; once the slots
                                ' are full, later valid lines are ignored.
                                If i < 11 Then
                                    VHMsg(i) = TesteS2
                                    VHMsgD(0, i) = Conteudo(0)

                                    VHMsgTipo(i) = 0
                                    i = i + 1
                                End If
                            End If

                        ' Expected form: kind;label;count, then count triples of text, start and
                        ' end. The work arrays hold three rows, so count is meant to be 1 to 3.
                        Case "MSG", "MSGSAPI"

                            TesteS2 = BuscarTextoAte(LinhaL, Cursor, ";")

                            NumMsg = BuscarTextoAte(LinhaL, Cursor, ";")

                            If Val(NumMsg) > 0 Then

                                For j = 0 To Val(NumMsg) - 1


                                    Conteudo(j) = BuscarTextoAte(LinhaL, Cursor, ";")
                                    ConteudoIni(j) = BuscarTextoAte(LinhaL, Cursor, ";")
                                    ConteudoFim(j) = BuscarTextoAte(LinhaL, Cursor, ";")

                                Next j
                            End If

                            ' The line is accepted only if the label and the first triple are all
                            ' non-empty and count is above zero. MSG stores type 2 and MSGSAPI
                            ' stores type 3. For example, a count of 2 gives VHMsgQ = 2, and the
                            ' preset form then shows Msg1, Msg2 and CheckMsg.
                            If TesteS2 <> "" And Conteudo(0) <> "" And ConteudoIni(0) <> "" And ConteudoFim(0) <> "" And Val(NumMsg) > 0 Then
                                If i < 11 Then
                                    VHMsg(i) = TesteS2
                                    If UCase(TesteS) = "MSG" Then
                                        VHMsgTipo(i) = 2
                                    Else
                                        VHMsgTipo(i) = 3
                                    End If


                                    VHMsgQ(i) = Val(NumMsg)


                                    For j = 0 To Val(NumMsg) - 1
                                        VHMsgD(j, i) = Conteudo(j)
                                        VHMsgIni(j, i) = ConteudoIni(j)
                                        VHMsgFim(j, i) = ConteudoFim(j)

                                    Next j

                                    i = i + 1
                                End If
                            End If

                    End Select


                Loop

                arquivo.Close()

                ' Only slots 0 to 9 have buttons, so an eleventh entry in slot 10 is stored but
                ' never shown. These buttons are set only after the whole file is read without an
                ' exception; the Catch below tells the user of any error.
                If VHMsg(0) <> "" Then
                    ButtonVH1.Text = VHMsg(0)
                    ButtonVH1.Visible = True
                End If
                If VHMsg(1) <> "" Then
                    ButtonVH2.Text = VHMsg(1)
                    ButtonVH2.Visible = True
                End If
                If VHMsg(2) <> "" Then
                    ButtonVH3.Text = VHMsg(2)
                    ButtonVH3.Visible = True
                End If
                If VHMsg(3) <> "" Then
                    ButtonVH4.Text = VHMsg(3)
                    ButtonVH4.Visible = True
                End If
                If VHMsg(4) <> "" Then
                    ButtonVH5.Text = VHMsg(4)
                    ButtonVH5.Visible = True
                End If
                If VHMsg(5) <> "" Then
                    ButtonVH6.Text = VHMsg(5)
                    ButtonVH6.Visible = True
                End If

                If VHMsg(6) <> "" Then
                    ButtonVH7.Text = VHMsg(6)
                    ButtonVH7.Visible = True
                End If
                If VHMsg(7) <> "" Then
                    ButtonVH8.Text = VHMsg(7)
                    ButtonVH8.Visible = True
                End If
                If VHMsg(8) <> "" Then
                    ButtonVH9.Text = VHMsg(8)
                    ButtonVH9.Visible = True
                End If
                If VHMsg(9) <> "" Then
                    ButtonVH10.Text = VHMsg(9)
                    ButtonVH10.Visible = True
                End If

            End If

        Catch ex As Exception
            MsgBox("Erro ao ler " & DiretorioS & " - " & ex.Message, MsgBoxStyle.Exclamation, "Especial")
        End Try

        Try

            ' For each code in VHChamadas, scans the VHNum loaded jingles and adds every matching
            ' VHNome. A code that matches several entries adds several items. The Tag stores index
            ' j so a double-click can find the file in VHArquivo.
            For i = 0 To VHChamadasNum - 1

                For j = 0 To VHNum - 1

                    If VHCod(j) = VHChamadas(i) Then

                        ListVinhetas.Items.Add(VHNome(j))
                        ListVinhetas.Items(ListVinhetas.Items.Count - 1).Tag = j
                    End If
                Next j
            Next i

        Catch ex As Exception

        End Try

        'Se shopping ativo
        If ModoShopping = 1 Then
            ' Only a mode value of exactly 1 shows the plate and preset panel; any other value
            ' hides it.
            PanelShopping.Visible = True
        Else
            PanelShopping.Visible = False
        End If
        'Se Lançar Vinheta Ativo
        If ModoLancarVinheta = 1 Then
            PanelVinhetas.Visible = True
        Else
            PanelVinhetas.Visible = False
        End If
        'Redimensiona tamanho da janela
        Dim TamXL As Long = 0

        If PanelShopping.Visible = True Then
            TamXL = TamXL + PanelShopping.Width
        End If
        If PanelVinhetas.Visible = True Then
            TamXL = TamXL + PanelVinhetas.Width
        End If
        If PanelReproducao.Visible = True Then
            TamXL = TamXL + PanelReproducao.Width
        End If


        Me.Width = TamXL

    End Sub

    ''' <summary>
    ''' Emergency mode only opens FormSenhaEmergencia; nothing else happens on this form.
    ''' </summary>
    Private Sub ButtonEmergencia_Click(sender As Object, e As EventArgs) Handles ButtonEmergencia.Click
        FormSenhaEmergencia.Show()
    End Sub

    Private Sub ButtonVH7_Click(sender As Object, e As EventArgs) Handles ButtonVH7.Click
        EditLancarMensagem(6)
    End Sub

    Private Sub ButtonVH8_Click(sender As Object, e As EventArgs) Handles ButtonVH8.Click
        EditLancarMensagem(7)
    End Sub

    Private Sub ButtonVH9_Click(sender As Object, e As EventArgs) Handles ButtonVH9.Click
        EditLancarMensagem(8)
    End Sub

    Private Sub ButtonVH10_Click(sender As Object, e As EventArgs) Handles ButtonVH10.Click
        EditLancarMensagem(9)
    End Sub


    ''' <summary>
    ''' Appends one jingle at queue position NumEspecial + 1, with its file path in sub-slot 1 and a
    ''' file count of 1. NumEspecial grows before the display refresh, so the new row shows at once.
    ''' </summary>
    Public Sub AdicionarVinheta(ByVal tEnd As String, ByVal tNome As String)

        MusicaEspecial(NumEspecial + 1) = tNome
        NumMusicaEspecial(NumEspecial + 1) = 1
        MusicaEspecialEnd(NumEspecial + 1, 1) = tEnd
        NumEspecial = NumEspecial + 1
        AtualizarDisplayEsp()


    End Sub

    ''' <summary>
    ''' TOCAR AGORA hands control to NordevoPlayer.MusicaAvancar and does not change the queue here.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        NordevoPlayer.MusicaAvancar()
    End Sub

    ''' <summary>
    ''' With MultiSelect off, at most one item is selected. Its Tag, set in Especial_Load, indexes
    ''' VHArquivo, and the file is looked up under the VH folder of APPPath. The visible name is
    ''' what the queue shows.
    ''' </summary>
    Private Sub ListVinhetas_DoubleClick(sender As Object, e As EventArgs) Handles ListVinhetas.DoubleClick

        If ListVinhetas.SelectedItems.Count > 0 Then
            AdicionarVinheta(APPPath + "VH\" + VHArquivo(ListVinhetas.SelectedItems(0).Tag), ListVinhetas.SelectedItems(0).Text)
        End If
    End Sub

    Private Sub ListVinhetas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListVinhetas.SelectedIndexChanged


    End Sub
End Class
