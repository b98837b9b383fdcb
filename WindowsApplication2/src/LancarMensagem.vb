Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Queues special announcements into shared queue arrays. For each new entry it sets a display text
''' in MusicaEspecial, an ordered clip list in MusicaEspecialEnd and a clip count in
''' NumMusicaEspecial, then advances NumEspecial and calls Especial.AtualizarDisplayEsp. TextTipo
''' picks the kind: "1" spells a plate from per-character clips, "0" speaks one message, "2" wraps
''' the chosen messages around a microphone recording, and "3" wraps them around a spoken name.
''' TextID selects the message row in the VH tables, and TextPlaca both supplies the typed text and
''' fills the three preview labels. Recording opens an MCI device under the alias capture in
''' CmdGravar and saves and closes it in CmdFimGravacao; type "2" then queues the saved path.
''' </summary>
Public Class LancarMensagem

    Private Declare Function OSGetShortPathName Lib "kernel32" _
    Alias "GetShortPathNameA" (ByVal lpszLongPath As String, _
    ByVal lpszShortPath As String, _
    ByVal cchBuffer As Integer _
    ) As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Lançamento MSG
        Dim i As Integer
        Dim j As Integer
        Dim PlacaFonetica As String
        Dim NomeArq As String
        Dim w As Integer

        ' The check runs once, before anything is added. The plate branch then adds two entries,
        ' so the count can pass 10.
        If NumEspecial >= 10 Then
            MsgBox("Muitas mensagens na fila. Por favor, aguarde o processamento", MsgBoxStyle.Exclamation, "Lançar Mensagem")
            Exit Sub
        End If

        'Raso
        If TextTipo.Text = "1" Then

            If TextPlaca.Text = "" Then
                MsgBox("É necessária a digitação da placa primeiro", MsgBoxStyle.Exclamation, "Lançar Placa")
                Exit Sub
            End If

            ' The plate is queued twice, as two separate entries with identical clip lists.
            For w = 0 To 1

                MusicaEspecial(NumEspecial + 1) = "Placa: " & UCase(TextPlaca.Text)
                NumMusicaEspecial(NumEspecial + 1) = 1
                MusicaEspecialEnd(NumEspecial + 1, 1) = APPPath & "especial\placa\inicio.mp3"
                PlacaFonetica = ""
                ' Slot 1 already holds inicio.mp3, so character clips fill slots 2 onward.
                ' Example: "AB1" with all three .wav files present gives slots 2 to 4 and a count
                ' of 4.
                For j = 1 To Len(TextPlaca.Text)
                    NomeArq = APPPath & "especial\placa\" & Mid(TextPlaca.Text, j, 1) & ".wav"

                    Try


                        ' Characters without a matching .wav file are dropped from both the clip
                        ' list and PlacaFonetica, so the display and log show only what will
                        ' actually be heard.
                        If My.Computer.FileSystem.FileExists(NomeArq) Then
                            MusicaEspecialEnd(NumEspecial + 1, NumMusicaEspecial(NumEspecial + 1) + 1) = NomeArq
                            PlacaFonetica = PlacaFonetica & Mid(TextPlaca.Text, j, 1)
                            NumMusicaEspecial(NumEspecial + 1) = NumMusicaEspecial(NumEspecial + 1) + 1
                        End If
                    Catch ex As Exception

                    End Try
                Next
                ' Overwrites the provisional title set above with only the characters that were
                ' voiced. The closing clip then takes the next slot, giving 5 clips for "AB1".
                MusicaEspecial(NumEspecial + 1) = "Placa: " & UCase(PlacaFonetica)
                MusicaEspecialEnd(NumEspecial + 1, NumMusicaEspecial(NumEspecial + 1) + 1) = APPPath & "especial\placa\fim.mp3"
                NumMusicaEspecial(NumEspecial + 1) = NumMusicaEspecial(NumEspecial + 1) + 1
                NumEspecial = NumEspecial + 1

            Next
            Especial.AtualizarDisplayEsp()

            SalvarLogMsg("Placa: " & PlacaFonetica)
        Else
            If TextTipo.Text = "0" Then

                ' Val returns 0 for empty or non-numeric text, so a missing ID selects row 0
                ' rather than exiting.
                i = Val(TextID.Text)
                If i < 0 Then
                    Exit Sub
                End If
                If TextPlaca.Text = "" Then
                    MsgBox("É necessária a digitação do nome primeiro", MsgBoxStyle.Exclamation, "Lançar Mensagem")
                    Exit Sub
                End If

                MusicaEspecial(NumEspecial + 1) = VHMsg(i) & ": " & TextPlaca.Text
                NumMusicaEspecial(NumEspecial + 1) = 3
                MusicaEspecialEnd(NumEspecial + 1, 1) = APPPath & "especial\msg\inimsg.wav"
                ' Carries the preview text built by TextPlaca_TextChanged, marked with <SAPI> in
                ' place of a file path.
                MusicaEspecialEnd(NumEspecial + 1, 2) = "<SAPI>" & LabelMsg.Text
                MusicaEspecialEnd(NumEspecial + 1, 3) = APPPath & "especial\msg\fimmsg.wav"
                NumEspecial = NumEspecial + 1
                Especial.AtualizarDisplayEsp()

                SalvarLogMsg("SAPI: " & LabelMsg.Text)


            Else
                If TextTipo.Text = "2" Or TextTipo.Text = "3" Then
                    If TextTipo.Text = "3" And TextPlaca.Text = "" Then
                        MsgBox("É necessária a digitação do nome primeiro", MsgBoxStyle.Exclamation, "Lançar Mensagem")
                        Exit Sub
                    End If
                    ' This only checks the three boxes. Messages at index 3 or higher are always
                    ' included by the loop below.
                    If Not CheckMsg.Checked And Not CheckMsg2.Checked And Not CheckMsg3.Checked Then
                        MsgBox("É necessária marcar pelo menos uma mensagem", MsgBoxStyle.Exclamation, "Lançar Mensagem")
                        Exit Sub
                    End If
                    Dim z As Integer
                    Dim CTP As Boolean

                    i = Val(TextID.Text)
                    If i < 0 Then
                        Exit Sub
                    End If
                    MusicaEspecial(NumEspecial + 1) = VHMsg(i)
                    j = 0
                    MusicaEspecialEnd(NumEspecial + 1, 1) = APPPath & "especial\msg\inimsg.wav"
                    For w = 0 To 1
                        ' Each pass walks every message of row i, and w repeats the whole
                        ' selection a second time inside the same entry.
                        For z = 0 To VHMsgQ(i) - 1

                            CTP = True
                            ' Only z from 0 to 2 maps to a checkbox. Any larger z leaves CTP True.
                            Select Case z
                                Case 0
                                    If Not CheckMsg.Checked Then
                                        CTP = False
                                    End If
                                Case 1
                                    If Not CheckMsg2.Checked Then
                                        CTP = False
                                    End If
                                Case 2
                                    If Not CheckMsg3.Checked Then
                                        CTP = False
                                    End If
                            End Select
                            If CTP = True Then

                                ' Each chosen message takes three slots starting at 2+3j: its
                                ' intro clip, then the recording or spoken name, then its outro
                                ' clip.
                                MusicaEspecialEnd(NumEspecial + 1, 2 + j * 3) = APPPath & "especial\msg\" & VHMsgIni(z, i)
                                If TextTipo.Text = "2" Then
                                    MusicaEspecialEnd(NumEspecial + 1, 3 + j * 3) = TextArqGravado.Text

                                Else
                                    MusicaEspecialEnd(NumEspecial + 1, 3 + j * 3) = "<SAPI>" & TextPlaca.Text
                                End If
                                MusicaEspecialEnd(NumEspecial + 1, 4 + j * 3) = APPPath & "especial\msg\" & VHMsgFim(z, i)
                                j = j + 1
                            End If
                        Next

                    Next
                    ' Example: with 3 messages where the 1st and 3rd are checked, the two passes
                    ' give j=4. Slots 2 to 13 hold the triplets, fimmsg.wav lands in slot 14, and
                    ' the count is 3*4+2=14.
                    MusicaEspecialEnd(NumEspecial + 1, 2 + j * 3) = APPPath & "especial\msg\fimmsg.wav"
                    NumMusicaEspecial(NumEspecial + 1) = 3 * j + 2
                    NumEspecial = NumEspecial + 1
                    Especial.AtualizarDisplayEsp()
                    If TextTipo.Text = "3" Then
                        SalvarLogMsg("Hibrido: " & TextPlaca.Text)
                    End If

                End If
            End If
        End If
        ' Also reached when TextTipo matches no branch, which closes the form without queuing
        ' anything.
        Me.Close()

    End Sub

    Public Sub SalvarLogMsg(ByVal tTexto As String)
        Dim NomeArq As String
        Dim ArqLogMSG As IO.StreamWriter
        Dim LData As String
        Dim r As Random
        Dim idArq As Integer

        r = New Random()
        Try
            ' Random.Next excludes the upper bound, so the suffix ranges from 1000 to 9998. It
            ' separates logs written within the same second.
            idArq = r.Next(1000, 9999)
            LData = Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00") & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00") & idArq
            NomeArq = APPPath & "especial\log\" & LData & ".log"
            ' Any failure, including a missing log folder, is swallowed and no log is written.
            ArqLogMSG = New IO.StreamWriter(NomeArq)
            ArqLogMSG.Write(Now.ToString & " > " & tTexto)
            ArqLogMSG.Close()

        Catch ex As Exception

        End Try

    End Sub


    Private Sub TextPlaca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPlaca.TextChanged
        Dim i As Integer
        ' Plate mode has no message templates, so the labels are left unchanged.
        If TextTipo.Text = "1" Then


        Else
            i = Val(TextID.Text)
            If i < 0 Then
                Exit Sub
            End If
            ' Replaces every "#" in the row's three templates with the typed text. For example,
            ' "Chamando #" with "Sala 2" becomes "Chamando Sala 2". For type "0", LabelMsg.Text
            ' becomes the spoken text.
            If Not TextPlaca.Text = "" Then
                LabelMsg.Text = VHMsgD(0, i).Replace("#", TextPlaca.Text)
                LabelMsg2.Text = VHMsgD(1, i).Replace("#", TextPlaca.Text)
                LabelMsg3.Text = VHMsgD(2, i).Replace("#", TextPlaca.Text)
            Else
                LabelMsg.Text = VHMsgD(0, i)
                LabelMsg2.Text = VHMsgD(1, i)
                LabelMsg3.Text = VHMsgD(2, i)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The panels and the launch button depend on TextTipo, so this has to be re-run whenever
    ''' TextTipo changes. The two group boxes share one location, so only one is visible at a time.
    ''' For type "2", launching stays disabled until a recording has been saved.
    ''' </summary>
    Public Sub EditAtuTipo()
        If TextTipo.Text = "2" Then 'DISC
            GroupBoxMsg.Visible = False
            GroupBoxGravar.Visible = True
            Button1.Enabled = False
        ElseIf TextTipo.Text = "3" Then
            GroupBoxMsg.Visible = True
            GroupBoxGravar.Visible = False
            Button1.Enabled = True
        Else
            GroupBoxMsg.Visible = True
            GroupBoxGravar.Visible = False
            Button1.Enabled = True
        End If
    End Sub

    Private Sub CmdGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdGravar.Click
        Try
            ' Clearing the path means a type "2" launch cannot reuse an earlier file while a new
            ' recording is in progress.
            TextArqGravado.Text = ""
            ' The alias capture is shared with CmdFimGravacao. MCI errors come back as return
            ' codes rather than exceptions; a record that fails is told and nothing shows as recording.
            Dim returnValue As Integer = mciSendString("open new type waveaudio alias capture", Nothing, 0, 0)
            returnValue = mciSendString("record capture", Nothing, 0, 0)
            If returnValue <> 0 Then
                Button1.Enabled = False
                MsgBox("Erro ao gravar", MsgBoxStyle.Critical, "Gravar Chamada")
                Exit Sub
            End If
            LabelGravando.Visible = True
            LabelGravarOK.Visible = False
            CmdGravar.Enabled = False
            CmdFimGravacao.Enabled = True
            Button1.Enabled = False
        Catch ex As Exception
            MsgBox("Erro ao gravar", MsgBoxStyle.Critical, "Gravar Chamada")
        End Try

    End Sub

    Private Sub CmdFimGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFimGravacao.Click
        Dim returnValue As Integer
        Dim NomeGravacao As String
        Dim LData As String
        Dim idArq As Integer
        Dim r As Random

        Try
            r = New Random()
            idArq = r.Next(1000, 9999)
            LData = Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00") & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00") & idArq

            ' The timestamp plus random suffix follows the same pattern as SalvarLogMsg, which
            ' keeps successive recordings from overwriting each other.
            NomeGravacao = APPPath & "especial\msgtemp"
            NomeGravacao = NomeGravacao & "\" & LData & ".wav"
            ' The path is quoted so that folders with spaces reach MCI as one argument.
            returnValue = mciSendString("save capture """ & NomeGravacao & """", Nothing, 0, 0)
            ' A save that fails leaves no path, so nothing can be launched.
            If returnValue <> 0 Then NomeGravacao = ""
            ' Closing releases the alias so the next GRAVAR can open capture again.
            returnValue = mciSendString("close capture", Nothing, 0, 0)
            LabelGravando.Visible = False
            LabelGravarOK.Visible = NomeGravacao <> ""
            CmdGravar.Enabled = True
            CmdFimGravacao.Enabled = False
            Button1.Enabled = NomeGravacao <> ""
            If NomeGravacao = "" Then MsgBox("Erro ao gravar", MsgBoxStyle.Critical, "Gravar Chamada")
            ' Button1_Click reads this path for type "2" entries.
            TextArqGravado.Text = NomeGravacao
        Catch ex As Exception
            Console.WriteLine(ex.Message)

        End Try

    End Sub

    Public Function GetShortPathName(ByVal LngPth As String) As String

        Dim lResult As Long
        Dim ShortPth As String

        ' Passes a buffer of 260 spaces to the ANSI API. A zero result becomes vbNullString, and
        ' otherwise the path is cut at the length the API returns, before its closing null.
        ShortPth = Space(260)
        lResult = OSGetShortPathName(LngPth, ShortPth, 260)
        If lResult <> 0 Then
            GetShortPathName = Trim(Mid(ShortPth, 1, lResult))
        Else
            GetShortPathName = vbNullString
        End If

    End Function

End Class
