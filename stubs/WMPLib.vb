' Stand-in for Windows Media Player's WMPLib/AxWMPLib, which Mono lacks: keeps the player state its
' callers read (URL, play state, a position that runs with the clock, the length read from the file
' itself); nothing is rendered. A file whose length can't be read stays Ready, as with a missing codec.
Namespace Global.WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsReady = 10
    End Enum

    Public Class WindowsMediaPlayer
        Friend ReadOnly Midia As New RelogioMidia
        Private Endereco As String = ""
        Private Estado As WMPPlayState = WMPPlayState.wmppsUndefined
        Public ReadOnly Property controls As WMPControls
        Public ReadOnly Property settings As New WMPSettings

        Public Sub New()
            controls = New WMPControls(Me)
        End Sub

        ' Loading only: every caller starts the media with controls.play.
        Public Property URL As String
            Get
                Return Endereco
            End Get
            Set(value As String)
                Endereco = If(value, "")
                If Endereco = "" Then
                    Midia.Fechar()
                    Estado = WMPPlayState.wmppsUndefined
                Else
                    Midia.Abrir(Endereco)
                    Estado = WMPPlayState.wmppsReady
                End If
            End Set
        End Property

        ' At the end of the media the player is Stopped, back at the start.
        Public ReadOnly Property playState As WMPPlayState
            Get
                If Estado = WMPPlayState.wmppsPlaying AndAlso Not Midia.Tocando Then
                    Midia.Parar()
                    Estado = WMPPlayState.wmppsStopped
                End If
                Return Estado
            End Get
        End Property

        Public ReadOnly Property currentMedia As WMPMedia
            Get
                If Endereco = "" Then Return Nothing
                Return New WMPMedia With {.duration = Math.Max(0, Midia.Duracao)}
            End Get
        End Property

        Friend Sub Comando(novo As WMPPlayState)
            If playState = WMPPlayState.wmppsUndefined Then Exit Sub
            Select Case novo
                Case WMPPlayState.wmppsPlaying
                    If Midia.Tocar() Then Estado = novo
                Case WMPPlayState.wmppsPaused
                    If Estado = WMPPlayState.wmppsPlaying Then Midia.Pausar() : Estado = novo
                Case Else
                    Midia.Parar()
                    Estado = novo
            End Select
        End Sub
    End Class

    Public Class WindowsMediaPlayerClass
        Inherits WindowsMediaPlayer
    End Class

    Public Class WMPControls
        Private ReadOnly Player As WindowsMediaPlayer

        Friend Sub New(player As WindowsMediaPlayer)
            Me.Player = player
        End Sub

        Public Sub play()
            Player.Comando(WMPPlayState.wmppsPlaying)
        End Sub

        Public Sub pause()
            Player.Comando(WMPPlayState.wmppsPaused)
        End Sub

        Public Sub [stop]()
            Player.Comando(WMPPlayState.wmppsStopped)
        End Sub

        Public Property currentPosition As Double
            Get
                Dim estado = Player.playState ' read first: it applies the end of the media
                Return Player.Midia.Posicao
            End Get
            Set(value As Double)
                Player.Midia.Posicao = value
            End Set
        End Property
    End Class

    Public Class WMPSettings
        Private Vol As Integer = 100, Bal As Integer
        Public Property enableErrorDialogs As Boolean = True

        Public Property volume As Integer
            Get
                Return Vol
            End Get
            Set(value As Integer)
                Vol = Math.Max(0, Math.Min(100, value))
            End Set
        End Property

        Public Property balance As Integer
            Get
                Return Bal
            End Get
            Set(value As Integer)
                Bal = Math.Max(-100, Math.Min(100, value))
            End Set
        End Property
    End Class

    Public Class WMPMedia
        Public Property duration As Double
    End Class

    ' The clock and the length shared with the libZPlay stand-in. Duracao is -1 while nothing
    ' playable is open; the position runs on a Stopwatch while playing and stops at the end.
    Friend Class RelogioMidia
        Private ReadOnly Relogio As New Diagnostics.Stopwatch
        Private Inicio As Double
        Friend Duracao As Double = -1

        Friend Function Abrir(arquivo As String) As Boolean
            Parar()
            Duracao = LerDuracao(arquivo)
            Return Duracao >= 0
        End Function

        Friend Sub Fechar()
            Parar()
            Duracao = -1
        End Sub

        Friend ReadOnly Property Tocando As Boolean
            Get
                If Relogio.IsRunning AndAlso Inicio + Relogio.Elapsed.TotalSeconds >= Duracao Then
                    Relogio.Reset()
                    Inicio = Duracao
                End If
                Return Relogio.IsRunning
            End Get
        End Property

        Friend Property Posicao As Double
            Get
                If Not Tocando Then Return Inicio
                Return Inicio + Relogio.Elapsed.TotalSeconds
            End Get
            Set(value As Double)
                Inicio = Math.Max(0, Math.Min(value, Math.Max(0, Duracao)))
                If Relogio.IsRunning Then Relogio.Restart()
            End Set
        End Property

        Friend Function Tocar() As Boolean
            If Duracao < 0 Then Return False
            If Not Tocando AndAlso Inicio >= Duracao Then Inicio = 0
            Relogio.Start()
            Return True
        End Function

        Friend Sub Pausar()
            Inicio = Posicao
            Relogio.Reset()
        End Sub

        Friend Sub Parar()
            Relogio.Reset()
            Inicio = 0
        End Sub

        ' Seconds of media by content, whatever the extension: RIFF WAVE through NAudio, RIFF AVI
        ' from its main header, MP4 from the mvhd box, ASF (wmv/wma) from its file properties,
        ' anything else as MP3 frames through NAudio; -1 when none of these reads.
        Friend Shared Function LerDuracao(arquivo As String) As Double
            Try
                Using f As New IO.FileStream(arquivo, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    Dim r As New IO.BinaryReader(f)
                    Dim cab = r.ReadBytes(16)
                    Dim tipo = Text.Encoding.ASCII.GetString(cab).PadRight(16)
                    f.Position = 0
                    If tipo.StartsWith("RIFF") AndAlso tipo.Substring(8, 4) = "WAVE" Then
                        Using w As New NAudio.Wave.WaveFileReader(f)
                            Return w.TotalTime.TotalSeconds
                        End Using
                    ElseIf tipo.StartsWith("RIFF") AndAlso tipo.Substring(8, 4) = "AVI " Then
                        f.Position = 24
                        If Text.Encoding.ASCII.GetString(r.ReadBytes(4)) <> "avih" Then Return -1
                        f.Position = 32
                        Dim microPorQuadro As Double = r.ReadUInt32()
                        f.Position = 48
                        Return r.ReadUInt32() * microPorQuadro / 1000000.0
                    ElseIf tipo.Substring(4, 4) = "ftyp" Then
                        Return CaixaMvhd(r, f.Length)
                    ElseIf BitConverter.ToString(cab) = "30-26-B2-75-8E-66-CF-11-A6-D9-00-AA-00-62-CE-6C" Then
                        f.Position = 30
                        Do While f.Position + 24 <= f.Length
                            Dim ini = f.Position
                            Dim guid = BitConverter.ToString(r.ReadBytes(16))
                            Dim tam = r.ReadInt64()
                            If guid = "A1-DC-AB-8C-47-A9-CF-11-8E-E4-00-C0-0C-20-53-65" Then
                                f.Position = ini + 64
                                Dim duracao100ns = r.ReadInt64()
                                f.Position = ini + 80
                                Return duracao100ns / 10000000.0 - r.ReadInt64() / 1000.0
                            End If
                            If tam < 24 Then Exit Do
                            f.Position = ini + tam
                        Loop
                        Return -1
                    End If
                    NAudio.Wave.Id3v2Tag.ReadTag(f)
                    Dim segundos As Double = -1
                    Dim quadro = NAudio.Wave.Mp3Frame.LoadFromStream(f, False)
                    Do While quadro IsNot Nothing
                        segundos = Math.Max(segundos, 0) + quadro.SampleCount / quadro.SampleRate
                        quadro = NAudio.Wave.Mp3Frame.LoadFromStream(f, False)
                    Loop
                    Return segundos
                End Using
            Catch ex As Exception
                Return -1
            End Try
        End Function

        ' Walks MP4 boxes up to fim, into moov, and reads timescale and duration from mvhd.
        Private Shared Function CaixaMvhd(r As IO.BinaryReader, fim As Long) As Double
            Dim f = r.BaseStream
            Do While f.Position + 8 <= fim
                Dim ini = f.Position
                Dim tam = BigEndian(r.ReadBytes(4))
                Dim nome = Text.Encoding.ASCII.GetString(r.ReadBytes(4))
                If tam = 1 Then tam = BigEndian(r.ReadBytes(8))
                If tam = 0 Then tam = fim - ini
                If nome = "moov" Then Return CaixaMvhd(r, ini + tam)
                If nome = "mvhd" Then
                    Dim versao1 = r.ReadByte() = 1
                    f.Position += If(versao1, 19, 11)
                    Dim escala = BigEndian(r.ReadBytes(4))
                    Dim duracao = BigEndian(r.ReadBytes(If(versao1, 8, 4)))
                    If escala > 0 Then Return duracao / escala
                    Return -1
                End If
                If tam < 8 Then Exit Do
                f.Position = ini + tam
            Loop
            Return -1
        End Function

        Private Shared Function BigEndian(bytes As Byte()) As Long
            Dim valor As Long
            For Each b In bytes
                valor = valor * 256 + b
            Next
            Return valor
        End Function
    End Class
End Namespace

Namespace Global.AxWMPLib

    ' The video window's player: a plain black control over the same player state.
    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly Player As New Global.WMPLib.WindowsMediaPlayer
        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property uiMode As String = "full"
        Public Property fullScreen As Boolean
        Public Property stretchToFit As Boolean

        Public Sub New()
            BackColor = Drawing.Color.Black
        End Sub

        Public Property URL As String
            Get
                Return Player.URL
            End Get
            Set(value As String)
                Player.URL = value
            End Set
        End Property

        Public ReadOnly Property Ctlcontrols As Global.WMPLib.WMPControls
            Get
                Return Player.controls
            End Get
        End Property

        Public ReadOnly Property settings As Global.WMPLib.WMPSettings
            Get
                Return Player.settings
            End Get
        End Property

        Public ReadOnly Property playState As Global.WMPLib.WMPPlayState
            Get
                Return Player.playState
            End Get
        End Property

        ' Under Mono a sizable window set shorter than its frame gets a client area some 65,500 rows tall, past
        ' what GDI+ can draw on, and all but its top lies off screen; there is then no background to paint.
        Protected Overrides Sub OnPaintBackground(e As System.Windows.Forms.PaintEventArgs)
            If Height <= Short.MaxValue Then MyBase.OnPaintBackground(e)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
