Imports WMPLib
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.SqlClient
Imports System.Management
Imports System.Threading
Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when AutLiberado ends up True. It gets there by reading the licence file,
    ''' running the serial and key checks and any serial dialog, and then registering. Once
    ''' licensed, it compares the clock with the newest log and may report a suspected rollback to
    ''' the server.
    ''' </summary>
    Public Function ChecarAutenticaçao() As Boolean
        Dim Conexao As OleDbConnection = Nothing
        Dim Serial As String = ""
        Dim Chave As String = ""
        Dim ArqIni As String = ""
        Dim SerialHD As String = ""
        Dim ChaveHD As String = ""
        Dim ch As Boolean = False
        ' Cleared first so that only the dialog or the final expiry test below can make the result
        ' True.
        AutLiberado = False
        Try
            ' When the licence file is missing from IniPath, a copy from the application folder is
            ' placed there and overwrites nothing else. Any failure is swallowed, so a missing
            ' file just leaves the serial and key empty below.
            If Not System.IO.File.Exists(IniPath & "\radioesfera.red") Then
                If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\radioesfera.red") Then
                    ChecarPastaComum()
                    Dim fArquivo2 As New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\radioesfera.red")
                    fArquivo2.CopyTo(IniPath & "\radioesfera.red", True)
                End If
            End If
        Catch ex As Exception
        End Try
        ArqIni = IniPath & "\radioesfera.red"
        Try
            ' The first line of the file is the encrypted serial and the second the encrypted key.
            ' If opening or reading fails, both stay empty and the user is sent to the serial
            ' dialog.
            Dim ConfReg As New StreamReader(ArqIni)
            SerialHD = DesCriptografarStr(ConfReg.ReadLine)
            ChaveHD = DesCriptografarStr(ConfReg.ReadLine)
            ConfReg.Close()
        Catch ex As Exception
        End Try

        Dim UsingDB As Boolean = False
        If UsingDB = True Then
            Dim SelectSQL As String
            Dim MyCommand As OleDbCommand
            Dim Dados As OleDbDataReader
            Dim h As Integer = 0
            Do While (1 = 1)
                Try
                    Conexao = New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & APPPath & "radioesfera.mdb;Jet OLEDB:Database Password=YOUR_MDB_PASSWORD;")
                    Conexao.Open()
                Catch ex As Exception
                    If Not System.IO.File.Exists(APPPath & "radioesfera.mdb") Then
                        EnviarErro(SerialHD, "Banco de Dados não Encontrado ao autenticar")
                        MsgBox("O Arquivo RadioNordevo.mdb não foi encontrado. Por Favor, entre em contato  com o suporte da Radio Nordevo no telefone (00) 5555-0100.")
                        Me.Close()
                        End
                    End If
                    EnviarErro(SerialHD, "Banco de Dados provalvelmente corrompido: " & ex.Message)
                    If Not RecuperarBackupBanco(1) Then
                        EnviarErro(SerialHD, "Não foi possivel restaurar um banco de dados corrompido")
                        MsgBox("O Arquivo RadioNordevo.mdb provavelmente está corrompido. Por Favor, entre em contato  com o suporte da Radio Nordevo no telefone (00) 5555-0100.")
                        Me.Close()
                        End
                    End If
                    If h = 0 Then
                        h = h + 1
                        Continue Do
                    End If
                    EnviarErro(SerialHD, "Não foi possivel abrir o banco de dados ao autenticar na segunda tentativa.")
                    MsgBox("O Arquivo RadioNordevo.mdb provavelmente está corrompido. Por Favor, entre em contato  com o suporte da Radio Nordevo no telefone (00) 5555-0100.")
                    Me.Close()
                    End
                End Try
                Exit Do
            Loop
            SelectSQL = "Select Codigo, Serial, Chave, Computador from misc where Codigo = 1;"
            Try
                MyCommand = New OleDbCommand(SelectSQL, Conexao)
                Dados = MyCommand.ExecuteReader()
                If Dados.HasRows Then
                    Do While Dados.Read()
                        Serial = CStr(Dados("Serial"))
                        Chave = CStr(Dados("Chave"))
                        AutComputador = CLng(Dados("Computador"))
                    Loop
                End If
                Dados.Close()
            Catch ex As Exception
            End Try
        Else
            ' Serial and key come straight from the licence file.
            Serial = SerialHD
            Chave = ChaveHD
        End If
        ' When the stored pair is missing, the user enters one in the modal FormSerial.
        ' Registration must then pass or the process ends, and only after that is the config sent.
        If (Serial <> SerialHD) Or (Chave <> ChaveHD) Then
            AutMensagem = "Por favor insira o número do serial e sua autenticação. Em caso de dúvida, entre em contato com a Radio Nordevo no telefone (00) 5555-0100."
            FormSerial.ShowDialog()
            ' AutLiberado was forced False at the start, so only the dialog can have made it True
            ' here. If the dialog is cancelled, the method returns False.
            If AutLiberado = True Then
                If ChecarCadastro() = False Then
                    Me.Close()
                    End
                End If
                EnviarConfig()
            End If
        Else
            ' An empty serial means no licence has been stored yet, so the flow matches the branch
            ' above.
            If Serial = "" Then
                AutMensagem = "Por favor insira o número do serial e sua autenticação. Em caso de dúvida, entre em contato com a Radio Nordevo no telefone (00) 5555-0100."
                FormSerial.ShowDialog()
                If AutLiberado = True Then
                    If ChecarCadastro() = False Then
                        Me.Close()
                        End
                    End If
                    EnviarConfig()
                End If
            Else
                ' The shared AutSerial and AutChave are filled before the checks, so later calls
                ' and the dialog can read them.
                AutSerial = Serial
                ' The dialog's result isn't tested here. The key check that follows runs in either
                ' case.
                If Chave = "" Then
                    AutMensagem = "Por favor insira a autenticação. Em caso de dúvida, entre em contato com a Radio Nordevo no telefone (00) 5555-0100."
                    FormSerial.ShowDialog()
                End If
                AutChave = Chave
                ' DesSerial decides whether the key matches the serial. On failure, the dialog is
                ' shown and the flow then goes on to registration.
                If DesSerial(Chave, Serial) = False Then
                    AutMensagem = "Por favor insira a autenticação. Em caso de dúvida, entre em contato com a Radio Nordevo no telefone (00) 5555-0100."
                    FormSerial.ShowDialog()
                End If
                ' A failed registration ends the whole process, whatever the key checks decided.
                If ChecarCadastro() = False Then
                    Me.Close()
                    End
                End If
                EnviarConfig()
                ' This repeats the check with the shared AutChave and AutSerial rather than the
                ' locals, so it sees values set after the earlier steps.
                If DesSerial(AutChave, AutSerial) = False Then
                    AutMensagem = "Por favor insira a autenticação. Em caso de dúvida, entre em contato com a Radio Nordevo no telefone (00) 5555-0100."
                    FormSerial.ShowDialog()
                End If
                ' AutDataLimiteTemp is set outside this method. A past date means expired and
                ' reopens the dialog; otherwise it becomes the accepted limit and the licence is
                ' released.
                If AutDataLimiteTemp < [Now] Then
                    AutMensagem = "O Nordevo Player Expirou. Por favor, digite a nova autenticação. Em caso de dúvida, entre em contato com a Radio Nordevo no telefone (00) 5555-0100."
                    FormSerial.ShowDialog()
                Else
                    AutDataLimite = AutDataLimiteTemp
                    AutLiberado = True
                End If
            End If
        End If

        ' This is the clock-tamper check, and it runs only for a licensed player.
        If AutLiberado = True Then
            Dim SelectSQL As String
            Dim MyCommand As OleDbCommand
            Dim Dados As OleDbDataReader

            Dim Data As DateTime
            Dim cContagem As Integer

            ' This gets the most recent log time, ignoring rows flagged Especial = 1.
            SelectSQL = "Select TOP 1 Data from Logs where Especial <> 1 order by Data DESC;"
            Try
                MyCommand = New OleDbCommand(SelectSQL, Conexao)
                Dados = MyCommand.ExecuteReader()
                If Dados.HasRows Then
                    Dados.Read()
                    Data = CDate(Dados("Data"))
                    ' This triggers only when the clock is more than five hours behind the last
                    ' log. With a last log at 10:00 the cut-off is 05:00, so a clock reading of
                    ' 04:59 is reported and 06:00 is not.
                    If [Now] < DateAdd("h", -5, Data) Then
                        ' 99 is the value reported when no stored count can be read or created.
                        cContagem = 99
                        Dados.Close()
                        Try
                            SelectSQL = "Select TOP 1 Contagem from Contagem;"
                            MyCommand = New OleDbCommand(SelectSQL, Conexao)
                            Dados = MyCommand.ExecuteReader()
                            If Dados.HasRows Then
                                Dados.Read()
                                ' The stored count goes up by one per detection and is capped: 41
                                ' becomes 42, and 999 becomes 1000 and is set back to 999.
                                cContagem = CInt(Dados.GetValue(0))
                                cContagem += 1
                                If cContagem > 999 Then
                                    cContagem = 999
                                End If
                                ' The condition matches every row with a positive count, so all
                                ' such rows get the new value.
                                SelectSQL = "Update Contagem SET Contagem = " & cContagem & " where Contagem > 0;"
                                MyCommand = New OleDbCommand(SelectSQL, Conexao)
                                MyCommand.ExecuteNonQuery()
                            Else
                                Dados.Close()
                                cContagem = 1
                                ' An empty table starts the count at 1.
                                SelectSQL = "Insert into Contagem (Contagem) Values (1);"
                                MyCommand = New OleDbCommand(SelectSQL, Conexao)
                                MyCommand.ExecuteNonQuery()
                            End If
                        Catch ex As Exception
                            ' Any failure above is treated as a missing table. The table is
                            ' created and seeded with 1, and if that also fails the report carries
                            ' 99.
                            Try
                                SelectSQL = "CREATE TABLE Contagem (Contagem INTEGER);"
                                MyCommand = New OleDbCommand(SelectSQL, Conexao)
                                MyCommand.ExecuteNonQuery()
                                cContagem = 1
                                SelectSQL = "Insert into Contagem (Contagem) Values (1);"
                                MyCommand = New OleDbCommand(SelectSQL, Conexao)
                                MyCommand.ExecuteNonQuery()
                            Catch ex2 As Exception
                                cContagem = 99
                            End Try
                        End Try

                        ' The server gets the count, the serial, the last log time and the current
                        ' clock, so it can see how far back the clock went.
                        EnviarContagem(cContagem, Serial, Data, [Now])
                    Else
                        Dados.Close()
                    End If
                End If
            Catch ex As Exception
            End Try
        End If

        ' Conexao stays Nothing unless it was opened. Close on Nothing throws a
        ' NullReferenceException, which this Try absorbs.
        Try
            Conexao.Close()
        Catch ex As Exception
        End Try
        If AutLiberado = True Then
            ch = True
        Else
            ch = False
        End If

        Return ch
    End Function

    ''' <summary>
    ''' Adds one row to ContagemAut on the remote SQL Server, with the server's own getdate() as the
    ''' receive time. It always returns 1 and swallows every error, so the caller can't tell whether
    ''' the report arrived.
    ''' </summary>
    Function EnviarContagem(ByVal tContagem As Integer, ByVal tSerial As String, ByVal tDataLog As DateTime, ByVal tDataComp As DateTime) As Integer
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand
        Dim SelectSQL As String
        Try
            ' DBMSSOCN selects the TCP/IP network library, so the connection goes straight to the
            ' given host and port.
            cn.ConnectionString = "Network Library=DBMSSOCN;" & _
                        "Data Source=203.0.113.10,1433;" & _
                        "Initial Catalog=radioesfera;" & _
                        "User ID=YOUR_DB_USER;" & _
                        "Password=YOUR_DB_PASSWORD"

            cn.Open()

            SelectSQL = "Insert into ContagemAut (Data, Serial, DataUltLog, DataComputador, Contagem) values (getdate(), @Serial, @DataUltLog, @DataComputador, @Contagem);"

            cmd = New SqlCommand(SelectSQL, cn)
            ' A Nothing serial is sent as an empty string.
            cmd.Parameters.AddWithValue("@Serial", If(tSerial, ""))
            ' Both dates go as text with month first and a 24-hour clock, and the server column
            ' converts them.
            cmd.Parameters.AddWithValue("@DataUltLog", tDataLog.ToString("MM/dd/yyyy HH:mm:ss"))
            cmd.Parameters.AddWithValue("@DataComputador", tDataComp.ToString("MM/dd/yyyy HH:mm:ss"))
            cmd.Parameters.AddWithValue("@Contagem", tContagem)
            cmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
        End Try
        Return 1
    End Function

    ''' <summary>
    ''' Applies the loaded settings to the form. It picks the background, sets timer intervals and
    ''' stereo balance, and opens and places the video window. It also sets which buttons show,
    ''' opens the quality window and starts the log uploader when enabled.
    ''' </summary>
    Public Sub AplicarConfig()
        ' The presence of debug.red alone turns debug mode on. Otherwise the debug labels, volume
        ' bars and check box are hidden.
        If System.IO.File.Exists(APPPath & "debug.red") Then
            ModoDebug = True
            FormDebug.Show()
        Else
            Label2.Visible = False
            Label5.Visible = False
            ModoDebug = False
            Volume0.Visible = False
            Volume1.Visible = False
            Check1.Visible = False
        End If

        ' The background is chosen in order: a configured image that exists, then BG.png next to
        ' the program, then a built-in skin chosen by the name in tSkin. An unknown skin name
        ' leaves the current image in place.
        If Not (ImagemFundo = "") And System.IO.File.Exists(ImagemFundo) Then
            Me.BackgroundImage = Image.FromStream(IO.File.OpenRead(ImagemFundo))
        Else
            If System.IO.File.Exists(APPPath & "BG.png") Then
                Me.BackgroundImage = Image.FromStream(IO.File.OpenRead(APPPath & "BG.png"))
            Else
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
            End If
        End If

        ' Minutes become milliseconds: 15 gives 15 × 60 × 1000 = 900000.
        If BlocoEspecialAtivo = 1 And TipoFundo = 1 Then
            Timer5.Interval = BlocoEspecialInt * 60 * 1000
            Timer5.Enabled = True
        End If

        ' As above, 30 minutes gives 1800000 ms.
        If BRitmoInt > 0 And BRitmoAjuste > 0 Then
            Timer7.Interval = BRitmoInt * 60 * 1000
        End If

        If SEngine = 0 Then
        Else
            WMP.settings.balance = CBalance
            WMP2.settings.balance = CBalance
            WMP3.settings.balance = CBalance
        End If
        ' Both special-background flags are cleared every time the config is applied.
        EspecialFundo = False
        EspecialFundoPausado = False
        ' Any nonzero TipoFundo opens the video window and places it from the stored coordinates.
        ' CInt rounds halves to even, so 10.5 becomes 10.
        If TipoFundo > 0 Then
            Video.Show()
            Video.WMPVideo.settings.balance = CBalance
            Video.Left = CInt(VideoPosX)
            Video.Top = CInt(VideoPosY)
            Video.Width = CInt(VideoTamX)
            Video.Height = CInt(VideoTamY)

            If EspecialFundo = True Then
                If EspecialFundoTipo = 0 Then
                    Video.BackgroundImage = Image.FromStream(IO.File.OpenRead(EspecialFundoEnd))
                End If
            End If

            ' Only 0 and 1 are handled. Any other value leaves the window border, and the menu
            ' strip below, as they were.
            Select Case VideoCJanela
                Case 0
                    Video.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
                Case 1
                    Video.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            End Select

            Select Case VideoCMenu
                Case 0
                    Video.MenuStrip1.Visible = True
                Case 1
                    Video.MenuStrip1.Visible = False
            End Select

            ' Full screen is entered after the size and position are set.
            If VideoFull = 1 Then
                Video.IrFullScreen()
            End If
        End If

        ' The shopping button shows, and its data loads, when either shopping mode or jingle
        ' launching is enabled.
        If ModoShopping = 1 Or ModoLancarVinheta = 1 Then
            BotaoShopping.Visible = True
            Call CarregarShopping()
        Else
            BotaoShopping.Visible = False
        End If

        If CDesabilitarAvancar = 1 Then
            BotaoAvancar.Visible = False
        Else
            BotaoAvancar.Visible = True
        End If

        ' This hides almost all of the controls, which leaves the player with no on-screen
        ' controls.
        If CDesabilitarBotao = 1 Then
            BotaoAvancar.Visible = False
            BotaoAprovado.Visible = False
            BotaoQuarentena.Visible = False
            BotaoPause.Visible = False
            BotaoAvancar.Visible = False
            Barra1.Visible = False
            Barra2.Visible = False
            BRitmo.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            BotaoFechar.Visible = False
            BotaoVolume.Visible = False
        Else
            If CDesabilitarAvancar = 1 Then
                BotaoAvancar.Visible = False
            Else
                BotaoAvancar.Visible = True
            End If
        End If

        If CModoQualidade > 0 Then
            ModoQualidade.Show()
        End If
        If Not (EnvioLogsAuto = 2) Then 'Nao Trocar pra true essa variavel pode estar com varios valores
            Try
                ' The uploader is launched only when no process of that name is running, so
                ' repeated calls don't start a second copy. A launch failure is swallowed and the
                ' player carries on.
                If System.Diagnostics.Process.GetProcessesByName("JaltaVio").Length <= 0 Then
                    Shell(My.Application.Info.DirectoryPath & "\JaltaVio.exe", AppWinStyle.MinimizedFocus)
                    System.Threading.Thread.Sleep(200)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub Label5_Click_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Kills every process with that name, then End stops the application at once without running
    ''' the usual form-closing code.
    ''' </summary>
    Public Sub FecharPlayer()
        Dim Proc As Process
        For Each Proc In Process.GetProcessesByName("RadioNordevoIE")
            Proc.Kill()
        Next

        End
    End Sub

    ''' <summary>
    ''' Entering the row starts the effect by turning the flag on and resetting the duration to 0
    ''' and the position to 1.
    ''' </summary>
    Private Sub BMusica2_MouseEnter(sender As Object, e As EventArgs) Handles BMusica2.MouseEnter
        EfeitoLabelArtista2 = True
        EfeitoLabelArtistaDur2 = 0
        EfeitoLabelArtistaPos2 = 1
    End Sub

    ''' <summary>
    ''' Leaving only clears the flag. The counters are reset on the next enter.
    ''' </summary>
    Private Sub BMusica2_MouseLeave(sender As Object, e As EventArgs) Handles BMusica2.MouseLeave
        EfeitoLabelArtista2 = False
    End Sub

    Private Sub BMusica2_Paint(sender As Object, e As PaintEventArgs) Handles BMusica2.Paint

    End Sub

    Private Sub LabelMusica2_Click(sender As Object, e As EventArgs) Handles LabelMusica2.Click

    End Sub

    ''' <summary>
    ''' The label repeats the panel's handlers, so hovering over either the panel or its text starts
    ''' the effect.
    ''' </summary>
    Private Sub LabelMusica2_MouseEnter(sender As Object, e As EventArgs) Handles LabelMusica2.MouseEnter
        EfeitoLabelArtista2 = True
        EfeitoLabelArtistaDur2 = 0
        EfeitoLabelArtistaPos2 = 1
    End Sub

    Private Sub LabelMusica2_MouseLeave(sender As Object, e As EventArgs) Handles LabelMusica2.MouseLeave
        EfeitoLabelArtista2 = False
    End Sub


    ''' <summary>
    ''' Row three has its own flag but resets the counters it shares with row two, so entering it
    ''' restarts row two's counters as well.
    ''' </summary>
    Private Sub BMusica3_MouseEnter(sender As Object, e As EventArgs) Handles BMusica3.MouseEnter
        EfeitoLabelArtista3 = True
        EfeitoLabelArtistaDur2 = 0
        EfeitoLabelArtistaPos2 = 1
    End Sub

    Private Sub BMusica3_MouseLeave(sender As Object, e As EventArgs) Handles BMusica3.MouseLeave
        EfeitoLabelArtista3 = False
    End Sub

    Private Sub BMusica3_Paint(sender As Object, e As PaintEventArgs) Handles BMusica3.Paint

    End Sub

    Private Sub LabelMusica3_Click(sender As Object, e As EventArgs) Handles LabelMusica3.Click

    End Sub

    Private Sub LabelMusica3_MouseEnter(sender As Object, e As EventArgs) Handles LabelMusica3.MouseEnter
        EfeitoLabelArtista3 = True
        EfeitoLabelArtistaDur2 = 0
        EfeitoLabelArtistaPos2 = 1
    End Sub

    Private Sub LabelMusica3_MouseLeave(sender As Object, e As EventArgs) Handles LabelMusica3.MouseLeave
        EfeitoLabelArtista3 = False
    End Sub

End Class
