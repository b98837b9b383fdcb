Imports System.IO

Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

#Region "Config.ini"

    ''' <summary>
    ''' Reads config.ini as a fixed sequence of lines, where each line's position decides which
    ''' setting it fills. Missing or extra lines shift every later value. Then it loads the 2×24
    ''' rhythm table from ritmo.ini and sets the skin background. When tTipo is 0 it also calls
    ''' AplicarConfig, so any other tTipo only loads the values.
    ''' </summary>
    Sub AbrirConfigOld(Optional ByVal tTipo As Integer = 0)
        SetErrorMode(SEM_FAILCRITICALERRORS)

        Try
            ' A default config.ini from the application folder is copied only when IniPath has
            ' none, so an existing user file is never replaced even though CopyTo may overwrite.
            ' Copy errors are swallowed, and the read below then fails silently.
            If Not System.IO.File.Exists(IniPath & "\config.ini") Then
                If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\config.ini") Then
                    ChecarPastaComum()
                    Dim infoReader As System.IO.FileInfo
                    infoReader = New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\config.ini")
                    infoReader.CopyTo(IniPath & "\config.ini", True)
                End If
            End If
        Catch ex As Exception

        End Try

        Dim fnome As String
        fnome = IniPath & "\config.ini"
        Dim objReader As StreamReader
        Dim CrossFade As String
        ' VideoVolume is zeroed before the read so that a failed or short read still leaves a
        ' defined volume.
        VideoVolume = 0
        Try
            objReader = New StreamReader(fnome)
            ' The first line goes straight to Label1; settings start at the second line.
            Label1.Text = objReader.ReadLine()
            tSkin = objReader.ReadLine()
            APPPath = objReader.ReadLine()
            CrossFade = objReader.ReadLine()
            ' Any exception here leaves the settings already read assigned and the later ones
            ' unchanged, because the Catch below swallows it.
            Dim TempVal As String
            TempVal = objReader.ReadLine
            TipoFundo = Val(TempVal)
            TempVal = objReader.ReadLine
            ' Only a value of exactly 1 turns the block on; blank, 0 or any other number turns it
            ' off.
            If Val(TempVal) = 1 Then BlocoFundoAtivo = 1 Else BlocoFundoAtivo = 0
            TempVal = objReader.ReadLine
            BlocoFundoTipo = Val(TempVal)
            EndBlocoFundo = objReader.ReadLine
            TempVal = objReader.ReadLine
            If Val(TempVal) = 1 Then BlocoEspecialAtivo = 1 Else BlocoEspecialAtivo = 0
            TempVal = objReader.ReadLine
            BlocoEspecialTipo = Val(TempVal)
            EndBlocoEspecial = objReader.ReadLine
            BlocoEspecialInt = Val(objReader.ReadLine)
            BlocoEspecialNV = Val(objReader.ReadLine)
            BRitmoInt = Val(objReader.ReadLine)
            BRitmoAjuste = Val(objReader.ReadLine)
            CBalance = Val(objReader.ReadLine)
            BlocoEspecialNVE = Val(objReader.ReadLine)
            BlocoEspecialNVS = Val(objReader.ReadLine)
            VideoPosX = Val(objReader.ReadLine)
            VideoPosY = Val(objReader.ReadLine)
            VideoFull = Val(objReader.ReadLine)
            VideoTamX = Val(objReader.ReadLine)
            VideoTamY = Val(objReader.ReadLine)
            VideoCJanela = Val(objReader.ReadLine)
            VideoCMenu = Val(objReader.ReadLine)
            ModoRadio = Val(objReader.ReadLine)
            EndXML = objReader.ReadLine
            AntecipacaoXML = Val(objReader.ReadLine)
            CanalXML = Val(objReader.ReadLine)
            GirarInfo = Val(objReader.ReadLine)
            SumirMouse = Val(objReader.ReadLine)
            EnvioLogsAuto = Val(objReader.ReadLine)
            ' Time control stays on only if both the start line and the end line are non-blank;
            ' either blank line turns it off.
            ControlarHora = True
            TempVal = objReader.ReadLine
            If TempVal <> "" Then
                ' The time is parsed with CDate and rebuilt as zero-padded hh:mm:ss, so "8:30"
                ' becomes "08:30:00". An unparsable value throws and skips every later setting.
                DHoraIni = Format$(Hour(CDate(TempVal)), "00") & ":" & Format$(Minute(CDate(TempVal)), "00") & ":" & Format$(Second(CDate(TempVal)), "00")
            Else
                ControlarHora = False
            End If
            TempVal = objReader.ReadLine
            If TempVal <> "" Then
                DHoraFim = Format$(Hour(CDate(TempVal)), "00") & ":" & Format$(Minute(CDate(TempVal)), "00") & ":" & Format$(Second(CDate(TempVal)), "00")
            Else
                ControlarHora = False
            End If
            TempVal = objReader.ReadLine
            If TempVal <> "" Then
                VideoVolume = Val(TempVal)
            Else
                VideoVolume = 0
            End If
            ModoShopping = Val(objReader.ReadLine)
            NVinheta = Val(objReader.ReadLine)
            EndVinheta = objReader.ReadLine
            TempVal = objReader.ReadLine
            TipoVinheta = Val(TempVal)
            TempVal = objReader.ReadLine
            ' A blank line means the rhythm range defaults to 0 at the low end and to 100 at the
            ' high end.
            If TempVal <> "" Then
                BRitmoIni = Val(TempVal)
            Else
                BRitmoIni = 0
            End If
            TempVal = objReader.ReadLine
            If TempVal <> "" Then
                BRitmoFim = Val(TempVal)
            Else
                BRitmoFim = 100
            End If
            BAvançarSeg = Val(objReader.ReadLine)
        Catch ex As Exception

        End Try
        Try
            ' If the StreamReader constructor failed, objReader is Nothing and this Close throws;
            ' the separate Try swallows that.
            objReader.Close()
        Catch ex As Exception

        End Try
        Try
            ' The literal "apppath" stands for the dirplayer folder under the application
            ' directory.
            If APPPath = "apppath" Then APPPath = My.Application.Info.DirectoryPath & "\dirplayer"
            If APPPath <> "" Then
                ' Each non-blank folder path gets a trailing backslash if it lacks one and is
                ' then passed through ChecarEnds; blank paths are left blank.
                If Mid(APPPath, Len(APPPath), 1) <> "\" Then APPPath = APPPath & "\"
                APPPath = ChecarEnds(APPPath)
            End If
            If EndBlocoFundo <> "" Then
                If Mid(EndBlocoFundo, Len(EndBlocoFundo), 1) <> "\" Then EndBlocoFundo = EndBlocoFundo & "\"
                EndBlocoFundo = ChecarEnds(EndBlocoFundo)
            End If
            If EndBlocoEspecial <> "" Then
                If Mid(EndBlocoEspecial, Len(EndBlocoEspecial), 1) <> "\" Then EndBlocoEspecial = EndBlocoEspecial & "\"
                EndBlocoEspecial = ChecarEnds(EndBlocoEspecial)
            End If
            If EndVinheta <> "" Then
                If Mid(EndVinheta, Len(EndVinheta), 1) <> "\" Then EndVinheta = EndVinheta & "\"
                EndVinheta = ChecarEnds(EndVinheta)
            End If
            ' The crossfade time comes from the fourth config line, read earlier into CrossFade.
            TempoCross = Val(CrossFade)
        Catch

        End Try

        Try
            If Not System.IO.File.Exists(IniPath & "\ritmo.ini") Then
                If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\ritmo.ini") Then
                    ChecarPastaComum()
                    Dim infoReader As System.IO.FileInfo
                    infoReader = New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\ritmo.ini")
                    infoReader.CopyTo(IniPath & "\ritmo.ini", True)
                End If
            End If
        Catch ex As Exception

        End Try

        Dim fnomeRitmo As String
        fnomeRitmo = IniPath & "\ritmo.ini"
        Dim objReaderRitmo As StreamReader
        Dim tvalues As Integer
        Dim tvalue2 As Integer
        Try
            objReaderRitmo = New StreamReader(fnomeRitmo)
            ' ritmo.ini holds 48 lines: the first 24 fill row 0 for hours 0 to 23, and the next 24
            ' fill row 1.
            For tvalue2 = 0 To 1
                For tvalues = 0 To 23
                    MRitmo(tvalue2, tvalues) = Val(objReaderRitmo.ReadLine)
                Next
            Next
            objReaderRitmo.Close()
        Catch
            ' On any read error, all 48 entries are reset to 5, which discards any values already
            ' read.
            For tvalue2 = 0 To 1
                For tvalues = 0 To 23
                    MRitmo(tvalue2, tvalues) = 5
                Next
            Next
        End Try

        ' The skin name must match one of these strings exactly, including case and spaces; an
        ' unknown name leaves the current background.
        Select Case tSkin
            Case "Azul"
                Me.BackgroundImage = My.Resources.BGBlue
            Case "Verde"
                Me.BackgroundImage = My.Resources.BGGreen
            Case "Vermelho"
                Me.BackgroundImage = My.Resources.BGRed
            Case "Azul 2"
                Me.BackgroundImage = My.Resources.BGBlue11
            Case "Azul 3"
                Me.BackgroundImage = My.Resources.BGBlue2
            Case "Marrom"
                Me.BackgroundImage = My.Resources.BgBrown
            Case "Cinza"
                Me.BackgroundImage = My.Resources.BgGray
            Case "Verde Claro"
                Me.BackgroundImage = My.Resources.BgLightGreen
            Case "Laranja"
                Me.BackgroundImage = My.Resources.BGOrange
            Case "Rosa"
                Me.BackgroundImage = My.Resources.BgPink
            Case "Roxo"
                Me.BackgroundImage = My.Resources.BgPurple
            Case "Amarelo"
                Me.BackgroundImage = My.Resources.BgYellow
        End Select

        If tTipo = 0 Then
            AplicarConfig()
        End If
    End Sub

#End Region

#Region "Login"

    ''' <summary>
    ''' Loads cad.ini into FormCadastro as one string with a ";" after each line, so lines "A" and
    ''' "B" give "A;B;". If FormCadastro ends up empty, it shows RegistrarDados. It returns False
    ''' only when reading the file throws.
    ''' </summary>
    Function ChecarCadastro() As Boolean


        Dim fnome2 As String
        ' Indices 0 to 50 allow 51 lines. A 52nd line throws inside the inner Try, and the
        ' function returns False.
        Dim CadastroArray(50) As String
        ' Clearing FormCadastro first means a missing file leaves it empty, which leads to the
        ' registration form below.
        FormCadastro = ""

        Try
            If System.IO.File.Exists(IniPath & "\cad.ini") Then
                fnome2 = IniPath & "\cad.ini"

                Dim objReader As StreamReader
                Dim x As Integer
                x = 0
                Try
                    objReader = New StreamReader(fnome2)
                    ' Peek returns -1 at end of file, so every line is read, including blank ones.
                    Do While objReader.Peek() <> -1
                        CadastroArray(x) = objReader.ReadLine()
                        x = x + 1
                    Loop
                    objReader.Close()
                Catch
                    ChecarCadastro = False
                    Exit Function
                End Try

                Dim TextoCad As String
                TextoCad = ""
                Dim i As Integer
                For i = 0 To x - 1
                    TextoCad = TextoCad & CadastroArray(i) & ";"
                Next
                FormCadastro = TextoCad
            End If
        Catch ex As Exception

        End Try

        If FormCadastro = "" Then
            ' Show opens the form modelessly and returns at once, so FormCadastro is tested again
            ' before the form is used.
            RegistrarDados.Show()
            If FormCadastro = "" Then
                ChecarCadastro = True
            Else
                ChecarCadastro = True
            End If
        Else
            ChecarCadastro = True
        End If

    End Function

    ''' <summary>
    ''' Sets AutSerialTemp to the decrypted first line of radioesfera.red. It is cleared first, so a
    ''' missing or unreadable file leaves it empty.
    ''' </summary>
    Public Sub PegarSerialTemp()
        Dim fnome As String
        fnome = IniPath & "\radioesfera.red"
        Dim objReader2 As StreamReader
        AutSerialTemp = ""
        If System.IO.File.Exists(IniPath & "\radioesfera.red") Then
            Try
                objReader2 = New StreamReader(fnome)
                ' Only the first line is used; a file with no lines passes Nothing to
                ' DesCriptografarStr, and any resulting error is swallowed.
                AutSerialTemp = DesCriptografarStr(objReader2.ReadLine())
                objReader2.Close()
            Catch ex As Exception

            End Try
        End If
    End Sub

#End Region

End Class
