' Carries out the player's transport commands (fast-forward, pause and resume, skip, approve) and
' records each action as a row in the Logs table of radioesfera.mdb under APPPath through OLE DB.
' Each command acts on the active channel, chosen by CanalAtual 0 or 1, and uses either the
' libZPlay players (SEngine 0) or the WMP controls. Several commands only set flags such as
' EfeitoFade, EfeitoFadePause or EfeitoAvançar, which other code then acts on. SalvarLog sends the
' row to SalvarLogVinheta or SalvarLogEspecial while a vignette or special item is playing, and
' otherwise logs the current song's tags.
Imports System.IO
Imports System.Data.OleDb
Imports WindowsApplication2.libZPlay
Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    Private Const EfeitoLabelArtistaChar As Integer = 13
    Private Const EfeitoLabelArtistaChar2 As Integer = 19

    ''' <summary>
    ''' Seeks forward by BAvançarSeg seconds only when EstadoPlayer is 2; a fade in progress or any
    ''' other state returns 0 with no effect. For example, at 30 s with BAvançarSeg 10, playback
    ''' moves to 40 s. Seek errors are swallowed.
    ''' </summary>
    Function MusicaFF()
        If EfeitoFade = True Then Return 0
        Select Case EstadoPlayer
            Case 0
                Return 0
            Case 1
                Return 0
            Case 2
                Try
                    If SEngine = 0 Then
                        Dim ZZTime As New TStreamTime
                        ZZTime.sec = BAvançarSeg
                        If CanalAtual = 0 Then
                            ' smFromCurrentForward makes the seek relative to the current position
                            ' rather than absolute.
                            ZPlayer.Seek(TTimeFormat.tfSecond, ZZTime, TSeekMethod.smFromCurrentForward)
                        Else
                            ZPlayer2.Seek(TTimeFormat.tfSecond, ZZTime, TSeekMethod.smFromCurrentForward)
                        End If
                    Else

                        If CanalAtual = 0 Then
                            ' WMP positions are in seconds, so adding BAvançarSeg gives the same
                            ' relative jump as the libZPlay branch.
                            WMP.controls.currentPosition = WMP.controls.currentPosition + BAvançarSeg
                        Else
                            WMP2.controls.currentPosition = WMP2.controls.currentPosition + BAvançarSeg
                        End If
                    End If
                Catch ex As Exception
                End Try
            Case 3
                Return 0
            Case 4
                Return 0
            Case 9
                Return 0
        End Select
        Return 0

    End Function

    ''' <summary>
    ''' Deletes the file named in EndMusicaAtual and then points EndMusicaAtual at the placeholder
    ''' APPPath &amp; "temp\teste.mrt". A second call therefore finds the placeholder and deletes
    ''' nothing. State 5 skips the whole routine.
    ''' </summary>
    Sub ApagarMusica()
        Dim newNome = "teste"
        If EstadoPlayer = 5 Then Exit Sub

        If EndMusicaAtual = "" Then
        Else
            ' The placeholder path itself is never deleted, whether or not it exists.
            If APPPath & "temp\" & newNome & ".mrt" = EndMusicaAtual Then

            Else
                If File.Exists(EndMusicaAtual) Then
                    Try
                        File.Delete(EndMusicaAtual)
                    Catch ex1 As Exception
                    End Try
                End If
            End If
        End If
        ' Runs even when EndMusicaAtual was blank, so after any call outside state 5 it always
        ' holds the placeholder.
        EndMusicaAtual = APPPath & "temp\" & newNome & ".mrt"
    End Sub

    ''' <summary>
    ''' Deletes tURL only if its last three characters are "MRT" in any case, as in "a.mrt". A path
    ''' shorter than three characters gives Mid a start below 1, which throws, and the outer Try
    ''' swallows that.
    ''' </summary>
    Sub ApagarMusica2(ByVal tURL As String)
        Try
            If Not UCase(Mid(tURL, Len(tURL) - 2, 3)) = "MRT" Then
                Exit Sub
            End If
            If File.Exists(tURL) Then
                Try
                    File.Delete(tURL)
                Catch ex1 As Exception
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Inserts one Logs row for a vignette. Tag slots 1 to 32 are set to a single space, Tag3 holds
    ''' NomeVinheta and Tag16 is copied from Tags(1, 16). Tag0, Vibe and the Musica column are 0. If
    ''' the connection cannot be opened, the method returns 0 and nothing is written.
    ''' </summary>
    Function SalvarLogVinheta(ByVal Tipo As Integer, Optional ByVal tMsg As String = "nada")
        Dim TagsLog(33) As String
        If ModoDebug Then
            ' In debug mode a type 0 entry also lists the vignette name in FormDebug, even when
            ' the insert later fails.
            If Tipo = 0 Then FormDebug.List5.Items.Add(NomeVinheta)
        End If
        Dim LogEnabledX As Integer
        LogEnabledX = 1
        If LogEnabledX = 0 Then Return 0
        Dim Caixa As String
        Dim CaixaOBD As OleDbConnection
        Dim CaixaCommand As OleDbCommand
        Dim Comando As String
        Try
            CaixaOBD = New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & APPPath & "radioesfera.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>;")
            CaixaOBD.Open()
            TagsLog(0) = 0
            TagsLog(33) = 0
            Dim i As Integer
            For i = 1 To 32
                TagsLog(i) = " "
            Next
            TagsLog(3) = NomeVinheta
            TagsLog(16) = Tags(1, 16)
        Catch ex As Exception
            Return 0
        End Try
        ' Truncation runs before the "nada" test. A message longer than 200 characters can never
        ' equal the default, so the order does not change the result.
        If Len(tMsg) > 200 Then tMsg = Mid(tMsg, 1, 200)
        ' The default "nada" means no message was given, so the volume slider value is stored in
        ' the Erro column instead.
        If tMsg = "nada" Then tMsg = BVolume.Value
        Comando = "Insert into Logs (Tipo, Musica, Data, Tag0, Tag1,Tag2,Tag3,Tag4,Tag5,Tag6,Tag7,Tag8,Tag9,Tag10,Tag11,Tag12,Tag13,Tag14,Tag15,Tag16,Tag17,Tag18,Tag19,Tag20,Tag21,Tag22,Tag23,Tag24,Tag25,Tag26,Tag27,Tag28,Tag29,Tag30,Tag31,Tag32, Ritmo, Vibe, Erro, Especial, Serial, Computador, Enviado) values ("
        ' Text columns are single-quoted, with any embedded single quote doubled. Date.Now is
        ' converted to text with the current culture's format.
        Comando = Comando & Tipo & ",0,'" & Date.Now & "','" & SubStr(TagsLog(0), "'", "''") & "','" & SubStr(TagsLog(1), "'", "''") & "','" & SubStr(TagsLog(2), "'", "''") & "','" & SubStr(TagsLog(3), "'", "''") & "','" & TagsLog(4) & "','" & TagsLog(5) & "','" & TagsLog(6) & "','" & TagsLog(7) & "','" & TagsLog(8) & "','" & TagsLog(9) & "','" & TagsLog(10) & "','" & TagsLog(11) & "','" & TagsLog(12) & "','" & TagsLog(13) & "','" & TagsLog(14) & "','" & TagsLog(15) & "','" & SubStr(TagsLog(16), "'", "''") & "','" & TagsLog(17) & "','" & TagsLog(18) & "','" & TagsLog(19) & "','" & TagsLog(20) & "','" & TagsLog(21) & "','" & TagsLog(22) & "','" & TagsLog(23) & "','" & TagsLog(24) & "','" & TagsLog(25) & "','" & TagsLog(26) & "','" & TagsLog(27) & "','" & TagsLog(28) & "','" & TagsLog(29) & "','" & TagsLog(30) & "','" & TagsLog(31) & "','" & TagsLog(32) & "','" & MusicaTocandoRitmo & "','" & TagsLog(33) & "','" & Replace(tMsg, "'", "''") & "',0,'" & Replace(AutSerial, "'", "''") & "'," & AutComputador & ",0);"
        Try
            CaixaCommand = New OleDbCommand(Comando, CaixaOBD)
            CaixaCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' The connection is closed even when the insert failed, because the insert's own Try
        ' swallows the error.
        CaixaOBD.Close()
        Return 0
    End Function
    ''' <summary>
    ''' Works like SalvarLogVinheta for a special item, with MusicaEspecial(1) in Tag3. It logs a
    ''' given special item once until SalvarLog's song path clears UltTocadoEspecial.
    ''' </summary>
    Function SalvarLogEspecial(ByVal Tipo As Integer, Optional ByVal tMsg As String = "nada")
        Dim TagsLog(33) As String
        Dim LogEnabledX As Integer
        Dim Caixa As String
        Dim CaixaOBD As OleDbConnection
        Dim CaixaCommand As OleDbCommand
        Dim Comando As String
        LogEnabledX = 1
        If UltTocadoEspecial = MusicaEspecial(1) Then Return 0
        If LogEnabledX = 0 Then Return 0

        Try
            ' UltTocadoEspecial is set before the connection opens, so a failed open still counts
            ' the item as logged and it is not retried.
            UltTocadoEspecial = MusicaEspecial(1)
            CaixaOBD = New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & APPPath & "radioesfera.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>;")
            CaixaOBD.Open()
            TagsLog(0) = 0
            TagsLog(33) = 0
            Dim i As Integer
            For i = 1 To 32
                TagsLog(i) = " "
            Next
            TagsLog(3) = MusicaEspecial(1)
            TagsLog(16) = Tags(1, 16)
        Catch ex As Exception
            Return 0
        End Try
        If Len(tMsg) > 200 Then tMsg = Mid(tMsg, 1, 200)
        If tMsg = "nada" Then tMsg = BVolume.Value
        Comando = "Insert into Logs (Tipo, Musica, Data, Tag0, Tag1,Tag2,Tag3,Tag4,Tag5,Tag6,Tag7,Tag8,Tag9,Tag10,Tag11,Tag12,Tag13,Tag14,Tag15,Tag16,Tag17,Tag18,Tag19,Tag20,Tag21,Tag22,Tag23,Tag24,Tag25,Tag26,Tag27,Tag28,Tag29,Tag30,Tag31,Tag32, Ritmo, Vibe, Erro, Especial, Serial, Computador, Enviado) values ("
        Comando = Comando & Tipo & ",0,'" & Date.Now & "','" & SubStr(TagsLog(0), "'", "''") & "','" & SubStr(TagsLog(1), "'", "''") & "','" & SubStr(TagsLog(2), "'", "''") & "','" & SubStr(TagsLog(3), "'", "''") & "','" & TagsLog(4) & "','" & TagsLog(5) & "','" & TagsLog(6) & "','" & TagsLog(7) & "','" & TagsLog(8) & "','" & TagsLog(9) & "','" & TagsLog(10) & "','" & TagsLog(11) & "','" & TagsLog(12) & "','" & TagsLog(13) & "','" & TagsLog(14) & "','" & TagsLog(15) & "','" & SubStr(TagsLog(16), "'", "''") & "','" & TagsLog(17) & "','" & TagsLog(18) & "','" & TagsLog(19) & "','" & TagsLog(20) & "','" & TagsLog(21) & "','" & TagsLog(22) & "','" & TagsLog(23) & "','" & TagsLog(24) & "','" & TagsLog(25) & "','" & TagsLog(26) & "','" & TagsLog(27) & "','" & TagsLog(28) & "','" & TagsLog(29) & "','" & TagsLog(30) & "','" & TagsLog(31) & "','" & TagsLog(32) & "','" & MusicaTocandoRitmo & "','" & TagsLog(33) & "','" & Replace(tMsg, "'", "''") & "',0,'" & Replace(AutSerial, "'", "''") & "'," & AutComputador & ",0);"
        Try
            CaixaCommand = New OleDbCommand(Comando, CaixaOBD)
            CaixaCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        CaixaOBD.Close()
        Return 0
    End Function


    ''' <summary>
    ''' Callers here pass Tipo 1 for pause, 2 for resume, 3 for skip and 4 for approve. Tipo fills
    ''' the Tipo column, and with tMsg fills the Erro column. Vignette and special playback are
    ''' checked first and take priority over the song path.
    ''' </summary>
    Function SalvarLog(ByVal Tipo As Integer, Optional ByVal tMsg As String = "nada")

        If TocandoVinheta Then
            SalvarLogVinheta(Tipo, tMsg)
            Return 0
        End If
        If TocandoEspecial Then
            SalvarLogEspecial(Tipo, tMsg)
            Return 0
        End If


        ' Clearing this lets the next special item log again, even if it is the same one as
        ' before.
        UltTocadoEspecial = ""
        Dim LogEnabledX As Integer
        LogEnabledX = 1
        Dim Caixa As String
        Caixa = ""
        ' The folder prefixes chosen here are used only by the file-writing branch below.
        Select Case Tipo
            Case 0
                Caixa = APPPath & "toc\toc"
            Case 1
                Caixa = APPPath & "pas\pas"
            Case 2
                Caixa = APPPath & "pap\pap"
            Case 3
                Caixa = APPPath & "ava\ava"
            Case 4
                Caixa = APPPath & "apr\apr"
            Case 5
                Caixa = APPPath & "rep\rep"
        End Select
        ' LogEnabledX is set to 1 just above, so the database branch in the Else is the one taken.
        If LogEnabledX = 0 Then
            Caixa = Caixa & Format(Date.Now, "yyyyMMddHHmmss") & ".log"
            Try
                Dim Arquivo As StreamWriter
                Arquivo = New StreamWriter(Caixa)
                Arquivo.Write(MusicaTocando)
                Arquivo.Close()
                Timer2.Enabled = False
            Catch ex As Exception
            End Try
        Else
            ' GetPosMusica gives the row of Tags that holds MusicaTocando's tags. All 34 tag
            ' values (Tag0 to Tag32 and Vibe) come from that row.
            Dim ZPosMusica As Integer = GetPosMusica(MusicaTocando)
            Dim CaixaOBD As OleDbConnection
            Dim CaixaCommand As OleDbCommand
            Dim Comando As String
            Try
                CaixaOBD = New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & APPPath & "radioesfera.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>;")
                CaixaOBD.Open()
            Catch ex As Exception
                Return 0
            End Try
            If Len(tMsg) > 200 Then tMsg = Mid(tMsg, 1, 200)
            If tMsg = "nada" Then tMsg = BVolume.Value
            Comando = "Insert into Logs (Tipo, Musica, Data, Tag0, Tag1,Tag2,Tag3,Tag4,Tag5,Tag6,Tag7,Tag8,Tag9,Tag10,Tag11,Tag12,Tag13,Tag14,Tag15,Tag16,Tag17,Tag18,Tag19,Tag20,Tag21,Tag22,Tag23,Tag24,Tag25,Tag26,Tag27,Tag28,Tag29,Tag30,Tag31,Tag32, Ritmo, Vibe, Erro, Especial, Serial, Computador, Enviado) values ("
            ' MusicaTocando is inserted unquoted into the Musica column, so it must be numeric
            ' text for the statement to parse.
            Comando = Comando & Tipo & "," & MusicaTocando & ",'" & Date.Now & "','" & SubStr(Tags(ZPosMusica, 0), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 1), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 2), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 3), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 4), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 5), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 6), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 7), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 8), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 9), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 10), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 11), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 12), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 13), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 14), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 15), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 16), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 17), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 18), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 19), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 20), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 21), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 22), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 23), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 24), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 25), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 26), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 27), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 28), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 29), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 30), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 31), "'", "''") & "','" & SubStr(Tags(ZPosMusica, 32), "'", "''") & "','" & MusicaTocandoRitmo & "','" & Replace(Tags(ZPosMusica, 33), "'", "''") & "','" & Replace(tMsg, "'", "''") & "',0,'" & Replace(AutSerial, "'", "''") & "'," & AutComputador & ",0);"
            Try
                CaixaCommand = New OleDbCommand(Comando, CaixaOBD)
                CaixaCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            CaixaOBD.Close()
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Blanks the three artist and title label pairs and the duration label.
    ''' </summary>
    Function ClearDisplay()
        LabelArtista.Text = ""
        LabelMusica.Text = ""
        LabelDur.Text = ""
        LabelMusica2.Text = ""
        LabelArtista2.Text = ""
        LabelMusica3.Text = ""
        LabelArtista3.Text = ""
        Return 0
    End Function
    ''' <summary>
    ''' Replaces every occurrence of tChar1 with tChar2. The log builders use it to double quotes,
    ''' so "D'Angelo" becomes "D''Angelo". A Nothing tTexto throws.
    ''' </summary>
    Function SubStr(ByVal tTexto As String, ByVal tChar1 As String, ByVal tChar2 As String) As String
        SubStr = tTexto.Replace(tChar1, tChar2)
    End Function

    ''' <summary>
    ''' Toggles pause. In state 2 it only raises EfeitoFade and EfeitoFadePause and logs type 1, and
    ''' the fade itself pauses playback elsewhere. State 3 resumes directly, and state 9 resets to
    ''' 0.
    ''' </summary>
    Function MusicaPausar()
        If EfeitoFade = True Then Return 0
        Select Case EstadoPlayer
            Case 0
                Return 0
            Case 1
                Return 0
            Case 2
                ' Both engine branches are identical here, because the fade flags do not depend on
                ' the engine.
                If SEngine = 0 Then
                    Try
                        EfeitoFade = True
                        EfeitoFadePause = True
                        SalvarLog(1)
                    Catch ex As Exception
                    End Try
                Else
                    Try
                        EfeitoFade = True
                        EfeitoFadePause = True
                        SalvarLog(1)
                    Catch ex As Exception
                    End Try
                End If
                ' A special background mode, if active, switches the video into its
                ' special-background state on pause and leaves that state on resume.
                If EspecialFundo = True Then
                    Video.EntrarModoEspecialFundo()
                End If
            Case 3
                If SEngine = 0 Then
                    Try
                        If CanalAtual = 0 Then
                            ZPlayer.StartPlayback()
                        Else
                            ZPlayer2.StartPlayback()
                        End If
                        ' The state becomes 2 only after StartPlayback or play returns without
                        ' throwing. On an error it stays 3 and nothing is logged.
                        EstadoPlayer = 2
                        SalvarLog(2)
                    Catch ex As Exception
                    End Try
                Else
                    Try
                        If CanalAtual = 0 Then
                            WMP.controls.play()
                        Else
                            WMP2.controls.play()
                        End If
                        EstadoPlayer = 2
                        SalvarLog(2)
                    Catch ex As Exception
                    End Try
                End If
                If EspecialFundo = True Then
                    Video.SairModoEspecialFundo()
                End If
            Case 4
                Return 0
            Case 9
                EstadoPlayer = 0
                LabelDwl.Text = ""
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Skips to the next item. The call is ignored while any skip, crossfade, rhythm change or fade
    ''' is running, so repeated clicks cannot stack.
    ''' </summary>
    Function MusicaAvancar()
        If EfeitoAvançar = True Then Return 0
        If EfeitoCross = True Then Return 0
        If EfeitoMudandoRitmo = True Then Return 0
        If EfeitoFade = True Then Return 0
        Select Case EstadoPlayer
            Case 0
                Return 0
            Case 1
                Return 0
            Case 2
                EfeitoAvançar = True
                BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
                SalvarLog(3)
                ' IrModoEspecial forces a plain fade instead of a crossfade.
                If IrModoEspecial = True Then
                    EfeitoFade = True
                Else

                    If TempoCross > 0 Then

                        If SEngine = 0 Then
                            Dim ZRetorno As TStreamTime
                            ZRetorno = New TStreamTime
                            If CanalAtual = 0 Then
                                ZPlayer.GetPosition(ZRetorno)
                                TempoCrossIni = ZRetorno.sec
                                ' TempoCross is in milliseconds and the positions are in seconds.
                                ' At 120 s with TempoCross 3000, the crossfade window runs from
                                ' 120 to 123 s.
                                TempoCrossFim = TempoCrossIni + (TempoCross / 1000)
                            Else
                                ZPlayer2.GetPosition(ZRetorno)
                                TempoCrossIni = ZRetorno.sec
                                TempoCrossFim = TempoCrossIni + (TempoCross / 1000)
                            End If
                        Else
                            If CanalAtual = 0 Then
                                TempoCrossIni = WMP.controls.currentPosition
                                TempoCrossFim = TempoCrossIni + (TempoCross / 1000)
                            Else
                                TempoCrossIni = WMP2.controls.currentPosition
                                TempoCrossFim = TempoCrossIni + (TempoCross / 1000)
                            End If
                        End If
                        ' The next item is started at once so the two channels overlap during the
                        ' window just recorded.
                        MusicaTocar()

                    Else
                        EfeitoFade = True
                    End If
                End If

                BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal

            Case 3
                EfeitoAvançar = True
                BotaoAvancar.BackgroundImage = My.Resources.Botao_Avancar_Down
                SalvarLog(3)
                ' When paused, a skip only moves the state to 4 and does not touch either player.
                EstadoPlayer = 4
                BotaoPause.BackgroundImage = My.Resources.Botao_Pause_Normal
            Case 4
                Return 0
        End Select
        Return 0
    End Function
    ''' <summary>
    ''' Writes the text of CliqueAvançar to avancar.rer in APPPath, replacing any earlier file.
    ''' Errors are swallowed.
    ''' </summary>
    Function GerarArquivoAvançar()
        Dim TempArquivo As String
        TempArquivo = APPPath & "avancar.rer"
        Try
            Dim Arquivo As StreamWriter
            Arquivo = New StreamWriter(TempArquivo)
            Arquivo.Write(CliqueAvançar)
            Arquivo.Close()
        Catch ex As Exception
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Logs type 4 once per song through JaAprovada. The quality-mode count below still rises on
    ''' every call.
    ''' </summary>
    Function MusicaAprovar()
        If JaAprovada = True Then

        Else
            SalvarLog(4)
            JaAprovada = True
        End If

        If CModoQualidade > 0 Then
            If CModoQualidadeAtivo > 0 Then
                Try
                    ' Adds 1 to the count in column 1 of row CModoQualidadePos, where a blank cell
                    ' counts as 0 and becomes 1. The row is then saved through
                    ' AtualizarRegModoQualidade, and an invalid row index is swallowed.
                    ModoQualidade.ListMusicas.Items(CModoQualidadePos).SubItems(1).Text = Val(ModoQualidade.ListMusicas.Items(CModoQualidadePos).SubItems(1).Text) + 1
                    ModoQualidade.AtualizarRegModoQualidade(CModoQualidadePos)
                Catch ex As Exception
                End Try
            Else
                ' When no quality-mode list is active, the song is marked through
                ' MarcarModoQualidade with the "aprovar" action.
                MarcarModoQualidade(MusicaTocando, "aprovar")
            End If
        End If
        LabelButao.Text = "Música Aprovada"
        LabelButao.Visible = True
        ' The approval message stays visible after this call, and Timer6 is enabled each time it
        ' is shown.
        Timer6.Enabled = True
        Return 0
    End Function
End Class
