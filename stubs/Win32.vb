' Stand-in for the Win32 calls Module1 declared from Kernel32 (SetErrorMode) and user32 (ShowCursor),
' and LancarMensagem from winmm (mciSendString), which Mono cannot load: module functions with the
' same names and signatures.
Public Module Win32

    Private ModoErro As Int32
    Private ContadorCursor As Long

    ' Keeps the process error mode and returns the one it replaces, as Kernel32 does.
    Public Function SetErrorMode(ByVal wMode As Int32) As Int32
        Dim Anterior As Int32 = ModoErro
        ModoErro = wMode
        Return Anterior
    End Function

    ' Raises or lowers the display counter; the pointer shows while it is 0 or more. Returns the new counter.
    Public Function ShowCursor(ByVal bShow As Long) As Long
        ContadorCursor += If(bShow <> 0, 1, -1)
        If ContadorCursor >= 0 Then Cursor.Show() Else Cursor.Hide()
        Return ContadorCursor
    End Function

    Private ReadOnly Gravacoes As New Dictionary(Of String, Diagnostics.Stopwatch)(StringComparer.OrdinalIgnoreCase)

    ' The MCI commands the message recorder sends: "open new type waveaudio alias A", "record A",
    ' "save A "file"" and "close A". With no microphone here, save writes silence as long as the
    ' recording has run, as an 11025 Hz 8-bit mono WAV (a new waveaudio device's format). Returns 0,
    ' or the MCI error code: 261 unknown command, 263 unknown alias, 286 file not saved.
    Public Function mciSendString(ByVal command As String, ByVal buffer As System.Text.StringBuilder, ByVal bufferSize As Integer, ByVal hwndCallback As IntPtr) As Integer
        Dim partes = command.Split(New Char() {" "c}, 3, StringSplitOptions.RemoveEmptyEntries)
        If partes.Length < 2 Then Return 261
        If partes(0).ToLower() = "open" Then
            Gravacoes(command.Split(" "c).Last()) = New Diagnostics.Stopwatch
            Return 0
        End If
        If Not Gravacoes.ContainsKey(partes(1)) Then Return 263
        Dim relogio = Gravacoes(partes(1))
        Select Case partes(0).ToLower()
            Case "record"
                relogio.Start()
            Case "save"
                Try
                    Dim formato As New NAudio.Wave.WaveFormat(11025, 8, 1)
                    Dim silencio(CInt(relogio.Elapsed.TotalSeconds * formato.AverageBytesPerSecond) - 1) As Byte
                    For i = 0 To silencio.Length - 1
                        silencio(i) = 128
                    Next
                    Using arquivo As New NAudio.Wave.WaveFileWriter(partes(2).Trim(""""c), formato)
                        arquivo.Write(silencio, 0, silencio.Length)
                    End Using
                Catch ex As Exception
                    Return 286
                End Try
            Case "close"
                Gravacoes.Remove(partes(1))
            Case Else
                Return 261
        End Select
        Return 0
    End Function

End Module
