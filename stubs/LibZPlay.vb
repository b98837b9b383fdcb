' Stand-in for libZPlay, the native audio engine the player drives, which Mono can't load: keeps
' the stream state its callers read (open file, playing flag, a position that runs with the clock,
' the length read from the file itself, volume); nothing is rendered. A file whose length can't be
' read does not open. The clock and the length come from WMPLib.RelogioMidia (stubs/WMPLib.vb).
Namespace libZPlay

    Public Enum TStreamFormat
        sfMp3
        sfAutodetect
    End Enum

    Public Enum TTimeFormat
        tfSecond
    End Enum

    Public Enum TSeekMethod
        smFromBeginning
        smFromCurrentForward
    End Enum

    Public Structure TStreamTime
        Public sec As UInteger
    End Structure

    Public Structure TStreamInfo
        Public Length As TStreamTime
    End Structure

    Public Structure TStreamStatus
        Public fPlay As Boolean
    End Structure

    Public Class ZPlay
        Private ReadOnly Midia As New Global.WMPLib.RelogioMidia
        Private VolumeEsq As Integer = 100, VolumeDir As Integer = 100

        ' Any format opens by its content, as sfAutodetect does.
        Public Function OpenFile(arquivo As String, formato As TStreamFormat) As Boolean
            Return Midia.Abrir(arquivo)
        End Function

        Public Function Close() As Boolean
            Midia.Fechar()
            Return True
        End Function

        Public Function StartPlayback() As Boolean
            Return Midia.Tocar()
        End Function

        Public Function PausePlayback() As Boolean
            Midia.Pausar()
            Return Midia.Duracao >= 0
        End Function

        Public Function StopPlayback() As Boolean
            Midia.Parar()
            Return Midia.Duracao >= 0
        End Function

        Public Function Seek(formato As TTimeFormat, ByRef tempo As TStreamTime, metodo As TSeekMethod) As Boolean
            If Midia.Duracao < 0 Then Return False
            Midia.Posicao = If(metodo = TSeekMethod.smFromCurrentForward, Midia.Posicao, 0) + tempo.sec
            Return True
        End Function

        Public Sub GetPosition(ByRef tempo As TStreamTime)
            tempo.sec = CUInt(Math.Floor(Midia.Posicao))
        End Sub

        Public Sub GetStreamInfo(ByRef info As TStreamInfo)
            info.Length.sec = CUInt(Math.Floor(Math.Max(0, Midia.Duracao)))
        End Sub

        Public Sub GetStatus(ByRef status As TStreamStatus)
            status.fPlay = Midia.Tocando
        End Sub

        Public Function SetPlayerVolume(esquerdo As Integer, direito As Integer) As Boolean
            VolumeEsq = Math.Max(0, Math.Min(100, esquerdo))
            VolumeDir = Math.Max(0, Math.Min(100, direito))
            Return True
        End Function

        Public Sub GetPlayerVolume(ByRef esquerdo As Integer, ByRef direito As Integer)
            esquerdo = VolumeEsq
            direito = VolumeDir
        End Sub

        ' Mixing left and right into both outputs changes nothing that is kept: nothing is rendered.
        Public Function MixChannels(ativar As Boolean, esquerdo As Integer, direito As Integer) As Boolean
            Return True
        End Function
    End Class
End Namespace
