' Stand-in for SAPI.SpVoice, the Windows text-to-speech object the player makes with
' CreateObject("SAPI.spvoice"), which Mono has no COM for: the class carries its ProgId, so
' CreateObject finds it. Speak hands the text to espeak-ng (Debian's package) in Portuguese and
' waits until it has been spoken, as SAPI's Speak does by default; Volume (0 to 100) is the loudness.
Namespace SAPI

    <System.Runtime.InteropServices.ComVisible(True), System.Runtime.InteropServices.ProgId("SAPI.SpVoice")>
    Public Class SpVoice
        Private Vol As Integer = 100

        ' As with SAPI, values outside 0 to 100 are truncated to the range.
        Public Property Volume As Integer
            Get
                Return Vol
            End Get
            Set(value As Integer)
                Vol = Math.Max(0, Math.Min(100, value))
            End Set
        End Property

        ' espeak-ng's amplitude runs from 0 to 200 with 100 as its normal level, so SAPI's full
        ' volume maps onto espeak-ng's normal one. The text goes through stdin as UTF-8 (-b 1),
        ' whatever the locale, so no quoting.
        Public Function Speak(texto As String) As Integer
            Dim inicio As New Diagnostics.ProcessStartInfo("espeak-ng", "-v pt-br -b 1 -a " & Vol & " --stdin") With {
                .UseShellExecute = False, .RedirectStandardInput = True}
            Using processo = Diagnostics.Process.Start(inicio)
                Dim bytes = Text.Encoding.UTF8.GetBytes(texto)
                processo.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
                processo.StandardInput.Close()
                processo.WaitForExit()
            End Using
            Return 1
        End Function
    End Class
End Namespace
