Imports System.IO

Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every setting into the form's fields and then applies them, but only when tTipo is 0
    ''' (the default); any other tTipo just loads the values and leaves applying them to the caller.
    ''' </summary>
    Public Sub AbrirConfig(Optional tTipo As Integer = 0)

        Call SetErrorMode(SEM_FAILCRITICALERRORS)

        ' Reset before reading so that no quality-mode activation from an earlier load carries
        ' over.
        CModoQualidadeAtivo = 0

        Dim tArquivo As String
        ' APPPath is joined with no separator, so it must already end in a backslash, while
        ' IniPath gets one added; the APPPath copy wins and IniPath is used only when it is
        ' missing.
        tArquivo = APPPath & "config.ini"

        Try
            If File.Exists(tArquivo) = False Then
                If File.Exists(IniPath & "\config.ini") = True Then
                    tArquivo = IniPath & "\config.ini"
                End If
            End If
        Catch ex As Exception
        End Try

        ' Zeroed up front so that the volume is 0, not a stale value, if the file cannot be opened
        ' or the read stops before the volume line.
        VideoVolume = 0

        Dim MyFile As StreamReader
        Dim i As Integer
        Dim x As String

        Dim xHora As String
        Dim xCross As String
        Try
            ' The file has no keys: each line's meaning is fixed by its position, so an added or
            ' missing line shifts every later setting. Any exception, such as a missing file or an
            ' unparseable time, stops the read, and later fields keep their earlier values. Past
            ' the end of the file ReadLine returns Nothing, which VB treats as "" and Val as 0.
            MyFile = New StreamReader(tArquivo)

            'Nome da Radio
            Label1.Text = MyFile.ReadLine
            'Skin da Radio
            tSkin = MyFile.ReadLine

            'Desabilitarbotao
            x = MyFile.ReadLine()

            'Tempo Cross
            xCross = MyFile.ReadLine()

            'Tipo Fundo
            x = MyFile.ReadLine()
            ' Val turns non-numeric text into 0 and reads only the leading number, so "3 x" gives
            ' 3.
            TipoFundo = Val(x)

            'bloco ativo
            x = MyFile.ReadLine()
            ' Only exactly 1 turns the block on; 2, -1 or an empty line all leave it off.
            If Val(x) = 1 Then
                BlocoFundoAtivo = 1
            Else
                BlocoFundoAtivo = 0
            End If

            'Bloco tipo
            x = MyFile.ReadLine()
            BlocoFundoTipo = Val(x)

            'Endereco Bloco Fundo
            EndBlocoFundo = MyFile.ReadLine()

            'bloco ativo
            x = MyFile.ReadLine()
            If Val(x) = 1 Then
                BlocoEspecialAtivo = 1
            Else
                BlocoEspecialAtivo = 0
            End If

            'Bloco tipo
            x = MyFile.ReadLine()
            BlocoEspecialTipo = Val(x)

            'Endereco Bloco Especial
            EndBlocoEspecial = MyFile.ReadLine()


            ' The special-block line follows the special-block folder line and comes before the
            ' level line.
            BlocoEspecialInt = Val(MyFile.ReadLine())

            'Bloco Especial Nivel    (8)
            BlocoEspecialNV = Val(MyFile.ReadLine())

            'Bloco Ritmo IntensiDade    (10)
            BRitmoInt = Val(MyFile.ReadLine())

            'Bloco Ritmo Ajuste
            BRitmoAjuste = Val(MyFile.ReadLine())

            'Criar Balance
            CBalance = Val(MyFile.ReadLine())

            'Bloco Especial Limite (12) entrada
            BlocoEspecialNVE = Val(MyFile.ReadLine())

            'Bloco Especial Limite (13) Saida
            BlocoEspecialNVS = Val(MyFile.ReadLine())

            'Video Posicao X
            VideoPosX = Val(MyFile.ReadLine())

            'Video Posicao Y
            VideoPosY = Val(MyFile.ReadLine())

            'Video Tela Cheia
            VideoFull = Val(MyFile.ReadLine())

            'Video Tamanho X
            VideoTamX = Val(MyFile.ReadLine())

            'Video Tamanho Y
            VideoTamY = Val(MyFile.ReadLine())

            'Video Ocultar Janela
            VideoCJanela = Val(MyFile.ReadLine())

            'Video Ocultar Menu
            VideoCMenu = Val(MyFile.ReadLine())

            '(24)
            ModoRadio = Val(MyFile.ReadLine())

            'End xml
            EndXML = MyFile.ReadLine()

            'Antecipacao
            AntecipacaoXML = Val(MyFile.ReadLine())

            ' Canal XML
            CanalXML = Val(MyFile.ReadLine())

            'GirarInfo
            GirarInfo = Val(MyFile.ReadLine())

            '(29)
            SumirMouse = Val(MyFile.ReadLine())

            'Enviar Log Auto
            EnvioLogsAuto = Val(MyFile.ReadLine())

            'Hora Inicial
            Dim xR As Boolean
            ' xR records whether both the start and end times are present; hour control is enabled
            ' only when neither line is empty.
            xR = True
            xHora = MyFile.ReadLine()
            If xHora <> "" Then
                ' Hour, Minute and Second parse the text as a time, and Format pads each part to
                ' two digits, so "8:5" becomes "08:05:00". Text that does not parse throws and
                ' ends the whole read. An empty line leaves DHoraIni at its previous value.
                DHoraIni = (Format(Hour(xHora), "00") & ":" & Format(Minute(xHora), "00") & ":" & Format(Second(xHora), "00"))
            Else
                xR = False
            End If

            'Hora Final
            xHora = MyFile.ReadLine()
            If xHora <> "" Then
                DHoraFim = (Format(Hour(xHora), "00") & ":" & Format(Minute(xHora), "00") & ":" & Format(Second(xHora), "00"))
            Else
                xR = False
            End If
            ControlarHora = xR

            'Volume
            xHora = MyFile.ReadLine()
            If xHora <> "" Then
                ' An empty line gives volume 0. Unlike the lines around it, this one resets
                ' explicitly instead of relying on Val.
                VideoVolume = Val(xHora)
            Else
                VideoVolume = 0
            End If


            'Modo Shopping
            ModoShopping = Val(MyFile.ReadLine())

            'Nível Vinheta
            NVinheta = Val(MyFile.ReadLine())

            ' Jingle folder; it gets a trailing backslash further down.
            EndVinheta = MyFile.ReadLine()

            'Tipo Vinheta
            xHora = MyFile.ReadLine()
            TipoVinheta = Val(xHora)


            xHora = MyFile.ReadLine()
            If xHora <> "" Then
                ' An empty start line defaults to 0.
                BRitmoIni = Val(xHora)
            Else
                BRitmoIni = 0
            End If

            xHora = MyFile.ReadLine()
            If xHora <> "" Then
                BRitmoFim = Val(xHora)
            Else
                ' An empty end line defaults to 100, so a missing range covers 0 to 100.
                BRitmoFim = 100

            End If

            'Bloco Avançar
            BAvançarSeg = Val(MyFile.ReadLine())

            '50
            CModoQualidade = Val(MyFile.ReadLine())

            ImagemFundo = MyFile.ReadLine()

            ' The AI mode is the 45th line.
            x = MyFile.ReadLine()
            CModoAi = Val(x)

            ' Three lines are read and thrown away; only the fourth sets the engine.
            x = MyFile.ReadLine()
            x = MyFile.ReadLine()
            x = MyFile.ReadLine()
            x = MyFile.ReadLine()
            If Val(x) > 0 Then
                ' The stored engine is one less than the file value. "2" gives 1 and "1" gives 0,
                ' but 0, a negative or an empty line also give 1.
                SEngine = Val(x) - 1
            Else
                SEngine = 1
            End If

            'Desabilitarbotao
            If Val(MyFile.ReadLine()) > 0 Then
                ' Any positive number enables this, unlike the block flags above, which need
                ' exactly 1.
                CDesabilitarAvancar = 1
            Else
                CDesabilitarAvancar = 0
            End If

            'ModoMono
            If Val(MyFile.ReadLine()) > 0 Then
                ModoMono = True
            Else
                ModoMono = False
            End If

            'Vinheta Lançar
            If Val(MyFile.ReadLine()) > 0 Then
                ModoLancarVinheta = 1
            Else
                ModoLancarVinheta = 0
            End If

            If Val(MyFile.ReadLine()) > 0 Then
                ModoJukebox = 1
            Else
                ModoJukebox = 0
            End If

            'Ajuste Vinheta
            xHora = MyFile.ReadLine()
            If xHora <> "" Then
                AjusteVinheta = Val(xHora)
            Else
                AjusteVinheta = 0
            End If

            ' This line is read only to keep the position and its value is discarded.
            x = MyFile.ReadLine()

            'Desabilitarbotao Avançar Vinheta
            If Val(MyFile.ReadLine()) > 0 Then
                CDesabilitarAvancarV = 1
            Else
                CDesabilitarAvancarV = 0
            End If

            'Dia Especial 1
            For i = 0 To 6
                ' Fourteen lines, one start/end pair per weekday for indexes 0 to 6. xR is reset
                ' for each day, so a missing time disables control for that day only.
                xR = True
                xHora = MyFile.ReadLine()
                If xHora <> "" Then
                    DHoraIniD(i) = (Format(Hour(xHora), "00") & ":" & Format(Minute(xHora), "00") & ":" & Format(Second(xHora), "00"))
                Else
                    xR = False
                End If

                'Hora Final
                xHora = MyFile.ReadLine()
                If xHora <> "" Then
                    DHoraFimD(i) = (Format(Hour(xHora), "00") & ":" & Format(Minute(xHora), "00") & ":" & Format(Second(xHora), "00"))
                Else
                    xR = False
                End If
                ControlarHoraD(i) = xR
            Next

            'Desabilitarbotao
            If Val(MyFile.ReadLine()) > 0 Then
                CDesabilitarBotao = 1
            Else
                CDesabilitarBotao = 0
            End If

        Catch ex As Exception
        End Try

        Try
            ' If the StreamReader was never created, MyFile is Nothing; this Try swallows the
            ' resulting exception.
            MyFile.Close()
        Catch ex As Exception
        End Try

        Try
            If EndBlocoFundo <> "" Then
                ' Mid with start Len and length 1 gives the last character; a backslash is
                ' appended when it is missing, so "D:\Musica" becomes "D:\Musica\" before
                ' ChecarEnds gets it.
                If Mid(EndBlocoFundo, Len(EndBlocoFundo), 1) = "\" = False Then
                    EndBlocoFundo = EndBlocoFundo & "\"
                End If
                EndBlocoFundo = ChecarEnds(EndBlocoFundo)
            End If


            If EndBlocoEspecial <> "" Then
                If Mid(EndBlocoEspecial, Len(EndBlocoEspecial), 1) = "\" = False Then
                    EndBlocoEspecial = EndBlocoEspecial & "\"
                End If
                EndBlocoEspecial = ChecarEnds(EndBlocoEspecial)
            End If

            If EndVinheta <> "" Then
                If Mid(EndVinheta, Len(EndVinheta), 1) = "\" = False Then
                    EndVinheta = EndVinheta & "\"
                End If
                EndVinheta = ChecarEnds(EndVinheta)
            End If

            ' The crossfade time was read as the fourth line but only converted here. If
            ' ChecarEnds throws for any folder, this assignment is skipped.
            TempoCross = Val(xCross)

        Catch ex As Exception
        End Try


        Try
            ' A ritmo.ini from the program folder is copied into APPPath, overwriting any there,
            ' only when neither APPPath nor IniPath already has one; ChecarPastaComum is called
            ' before the copy.
            If File.Exists(IniPath & "\ritmo.ini") = False And File.Exists(APPPath & "ritmo.ini") = False Then
                If File.Exists(My.Application.Info.DirectoryPath & "\ritmo.ini") = True Then
                    Call ChecarPastaComum()
                    Dim desObj As FileInfo = New FileInfo(My.Application.Info.DirectoryPath & "\ritmo.ini")
                    desObj.CopyTo(APPPath & "ritmo.ini", True)
                End If
            End If
        Catch ex As Exception
        End Try
        ' As with config.ini, the APPPath copy is preferred and IniPath is used only when it is
        ' missing.
        x = APPPath & "ritmo.ini"

        If File.Exists(x) = False Then

            If File.Exists(IniPath & "\ritmo.ini") = True Then
                x = IniPath & "\ritmo.ini"
            End If
        End If
        Dim t As Integer, p As Integer
        Try
            Dim MyFileR As StreamReader

            MyFileR = New StreamReader(x)
            ' The file holds 48 lines: 24 values for row 0, then 24 for row 1. A short file leaves
            ' the remaining entries 0, not 5.
            For t = 0 To 1
                For p = 0 To 23
                    MRitmo(t, p) = Val(MyFileR.ReadLine)
                Next
            Next

            MyFileR.Close()
        Catch ex As Exception
            For t = 0 To 1
                For p = 0 To 23
                    ' Any failure, such as a missing file, sets all 48 entries to 5, including
                    ' ones already read before the error.
                    MRitmo(t, p) = 5
                Next
            Next
        End Try

        If tTipo = 0 Then
            ' Skipped for any non-zero tTipo, so the settings are loaded but not applied.
            AplicarConfig()
        End If
    End Sub

End Class
