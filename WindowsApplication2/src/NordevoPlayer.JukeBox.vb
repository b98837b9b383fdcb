Imports System.Management
Imports WMPLib
Imports System.Threading
Imports Dotnetrix.Controls
Imports System.Net.Sockets
Imports System.Security.Cryptography


Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    Dim NomeArtista(2) As String

    Public WMP As WMPLib.WindowsMediaPlayer = New WMPLib.WindowsMediaPlayerClass
    Public WMP2 As WMPLib.WindowsMediaPlayer = New WMPLib.WindowsMediaPlayerClass
    Public WMP3 As WMPLib.WindowsMediaPlayer = New WMPLib.WindowsMediaPlayerClass

    ''' <summary>
    ''' Rows are song positions as returned by GetPosMusica; GerarJukeBox reads only columns 0, 1
    ''' and 3 of each row.
    ''' </summary>
    Dim Tags(6000, 33) As String
    Dim Playlist(30) As String
    Dim PlayListIni(30) As DateTime
    ''' <summary>
    ''' Holds Tags row positions that can be suggested; only entries below JukeBoxN are drawn.
    ''' </summary>
    Dim JukeBox(1000) As Integer
    ''' <summary>
    ''' The seven most recently played positions, newest at index 0; a negative entry is written as
    ''' 0;0;0; in the jukebox file.
    ''' </summary>
    Dim JukeBoxUltMusicas(6) As Integer
    Dim PlaylistFim(30) As DateTime

    Public Sub New()
        ' Registered before InitializeComponent, so an unhandled exception on any thread of this
        ' AppDomain, including one raised while the controls are built, reaches the handler below.
        AddHandler System.AppDomain.CurrentDomain.UnhandledException, AddressOf UnhandledExceptionEventRaised
        InitializeComponent()
    End Sub

    Public Sub UnhandledExceptionEventRaised(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)

        ' Only exceptions that end the process show a message; a non-terminating one passes with
        ' no output.
        If (e.IsTerminating) Then
            Dim o As Object = e.ExceptionObject
            MsgBox(o.ToString)
        End If
    End Sub


    Public Sub GerarJukeBox()

        ' With fewer than 20 candidates the loop below might not find five songs that are neither
        ' recent nor already chosen, and it has no other way out.
        If ModoJukebox = 0 Then Return
        If JukeBoxN < 20 Then Exit Sub

        Dim Escolhidas(4) As Integer
        Dim jj As Integer
        Dim j As Integer

        Dim P As Integer = GetPosMusica(MusicaTocando)

        ' Shifts the history one slot older and drops index 6, e.g. [a,b,c,d,e,f,g] with current
        ' song P becomes [P,a,b,c,d,e,f].
        For j = 6 To 1 Step -1
            JukeBoxUltMusicas(j) = JukeBoxUltMusicas(j - 1)
        Next
        JukeBoxUltMusicas(0) = P

        Dim R As String = ""
        ' The record is 36 semicolon-terminated fields: three per recent song (7) followed by
        ' three per suggestion (5).
        For j = 0 To 6
            If JukeBoxUltMusicas(j) > -1 Then
                R = R & Tags(JukeBoxUltMusicas(j), 0) & ";"
                R = R & Tags(JukeBoxUltMusicas(j), 1) & ";"
                R = R & Tags(JukeBoxUltMusicas(j), 3) & ";"
            Else
                R = R & "0;0;0;"
            End If
        Next

        Dim rr As New Random
        Dim i As Integer = 0
        Dim ok As Boolean
        Dim c As Integer
        ' Draws at random and rejects a pick until five are accepted, so the run time depends on
        ' how many candidates are excluded.
        While i < 5
            ok = True
            ' Random.Next excludes its upper bound, so c ranges from 0 to JukeBoxN - 1.
            c = rr.Next(0, JukeBoxN)

            For j = 0 To 6
                If JukeBox(c) = JukeBoxUltMusicas(j) Then
                    ok = False
                End If
            Next

            ' Rejects a song already picked in this call, so the five suggestions are distinct.
            If ok And i > 0 Then
                For jj = 0 To i - 1
                    If Escolhidas(jj) = JukeBox(c) Then
                        ok = False
                    End If
                Next
            End If

            If ok Then
                Escolhidas(i) = JukeBox(c)
                i = i + 1
            End If
        End While

        For j = 0 To 4
            R = R & Tags(Escolhidas(j), 0) & ";"
            R = R & Tags(Escolhidas(j), 1) & ";"
            R = R & Tags(Escolhidas(j), 3) & ";"
        Next


        Dim PathA As String = Module1.APPPath & "jukebox.rer"

        Try
            ' StreamWriter with only a path replaces any earlier jukebox.rer; write errors are
            ' swallowed, so the caller gets no signal of failure.
            Dim sw As New System.IO.StreamWriter(PathA)
            sw.Write(R)
            sw.Close()
        Catch ex As Exception
        End Try

    End Sub

    Public Sub DefinirPrioridadeAlta()

        Try
            ' GetProcessesByName matches the name without the .exe extension, and every matching
            ' instance is raised; a failure on any of them stops the loop silently.
            Dim processes As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName("Nordevo Player")
            Dim process As System.Diagnostics.Process
            For Each process In processes

                process.PriorityClass = System.Diagnostics.ProcessPriorityClass.High


            Next

        Catch ex As Exception
        End Try

    End Sub

    Private Sub NordevoPlayer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub

    Private Sub NordevoPlayer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

    End Sub
End Class
