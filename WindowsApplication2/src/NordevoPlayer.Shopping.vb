Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports WMPLib
Imports System.IO
Imports TrackBar

Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    Public Sub LancarShoppingNovo(ByVal tCodVH As Long, ByVal tData As String, ByVal tHoraIni As String, ByRef I As Integer)
        Dim tEnd, tNome As String
        ' Linear search: setting J to VHNum ends the For loop after the first match, so with
        ' duplicate codes the lowest index wins. If nothing matches, tEnd and tNome stay unset,
        ' and the file check below decides whether the slot is filled.
        For J = 0 To VHNum - 1
            If (VHCodOri(J) = tCodVH) Then
                ' The path is built on APPPath, so AbrirEndDirPlayer must already have set it,
                ' ending in a backslash, before any Lancar method runs.
                tEnd = APPPath & "VH\" & VHArquivo(J)
                tNome = VHNome(J)
                J = VHNum
            End If
        Next
        ' Any exception, such as CDate failing on a malformed time or date, is swallowed, and
        ' the slot's name is cleared so that it never plays.
        Try
            ' The file is checked only here, at scheduling time; if it is missing, no name, path
            ' or time is written for this slot.
            If My.Computer.FileSystem.FileExists(tEnd) Then
                EspecialShopping(I) = tNome
                EspecialShoppingEnd(I) = tEnd
                EspecialShoppingHora(I) = CDate(tHoraIni)
                If Len(tData) > 2 Then
                    EspecialShoppingDia(I) = 2
                    EspecialShoppingData(I) = CDate(tData)
                Else
                    If Val(tData) = 0 Then
                        EspecialShoppingDia(I) = 3
                    Else
                        EspecialShoppingDia(I) = Val(tData) + 10
                    End If
                End If
            End If
        Catch ex As Exception
            EspecialShopping(I) = ""
        End Try
        ' Runs whether or not the slot was filled, so the index moves on even when the file is
        ' missing.
        EspecialShoppingAtivo(I) = True
        I = I + 1
    End Sub
    Public Sub LancarShopping(ByVal tData As String, ByVal tHoraIni As String, ByVal tHoraPreFim As String, ByVal tHoraFim As String, ByRef I As Integer)
        Dim tEnd As String
        Try
            ' Fixed file names under APPPath\especial\shopping; each of the three blocks has its
            ' own Try, so a missing file or bad time in one does not stop the others.
            tEnd = APPPath & "especial\shopping\abertura.mp3"
            If My.Computer.FileSystem.FileExists(tEnd) Then
                EspecialShopping(I) = "Abertura"
                EspecialShoppingEnd(I) = tEnd
                EspecialShoppingHora(I) = CDate(tHoraIni)
                EspecialShoppingDia(I) = 2
                EspecialShoppingData(I) = CDate(tData)
            End If
        Catch ex As Exception
        End Try
        EspecialShoppingAtivo(I) = True
        I = I + 1
        Try
            tEnd = APPPath & "especial\shopping\prefechamento.mp3"
            If My.Computer.FileSystem.FileExists(tEnd) Then
                EspecialShopping(I) = "Pré Fechamento"
                EspecialShoppingEnd(I) = tEnd
                EspecialShoppingHora(I) = CDate(tHoraPreFim)
                EspecialShoppingDia(I) = 2
                EspecialShoppingData(I) = CDate(tData)
            End If
        Catch ex As Exception
        End Try
        EspecialShoppingAtivo(I) = True
        I = I + 1
        Try
            tEnd = APPPath & "especial\shopping\fechamento.mp3"
            If My.Computer.FileSystem.FileExists(tEnd) Then
                EspecialShopping(I) = "Fechamento"
                EspecialShoppingEnd(I) = tEnd
                EspecialShoppingHora(I) = CDate(tHoraFim)
                EspecialShoppingDia(I) = 2
                EspecialShoppingData(I) = CDate(tData)
            End If
        Catch ex As Exception
        End Try
        EspecialShoppingAtivo(I) = True
        I = I + 1
    End Sub
    ''' <summary>
    ''' Same three announcements as LancarShopping, but repeating weekly. tData is a weekday number
    ''' stored as tData + 10, so only 1 to 7 (Sunday to Saturday) can match in ChecarModoShopping. A
    ''' 0 would become code 10, which no branch there accepts.
    ''' </summary>
    Public Sub LancarShopping2(ByVal tData As Integer, ByVal tHoraIni As String, ByVal tHoraPreFim As String, ByVal tHoraFim As String, ByRef I As Integer)
        Dim tEnd As String
        Try
            tEnd = APPPath & "especial\shopping\abertura.mp3"
            If My.Computer.FileSystem.FileExists(tEnd) Then
                EspecialShopping(I) = "Abertura"
                EspecialShoppingEnd(I) = tEnd
                EspecialShoppingHora(I) = CDate(tHoraIni)
                EspecialShoppingDia(I) = tData + 10
            End If
        Catch ex As Exception
        End Try
        EspecialShoppingAtivo(I) = True
        I = I + 1
        Try
            tEnd = APPPath & "especial\shopping\prefechamento.mp3"
            If My.Computer.FileSystem.FileExists(tEnd) Then
                EspecialShopping(I) = "Pré Fechamento"
                EspecialShoppingEnd(I) = tEnd
                EspecialShoppingHora(I) = CDate(tHoraPreFim)
                EspecialShoppingDia(I) = tData + 10
            End If
        Catch ex As Exception
        End Try
        EspecialShoppingAtivo(I) = True
        I = I + 1
        Try
            tEnd = APPPath & "especial\shopping\fechamento.mp3"
            If My.Computer.FileSystem.FileExists(tEnd) Then
                EspecialShopping(I) = "Fechamento"
                EspecialShoppingEnd(I) = tEnd
                EspecialShoppingHora(I) = CDate(tHoraFim)
                EspecialShoppingDia(I) = tData + 10
            End If
        Catch ex As Exception
        End Try
        EspecialShoppingAtivo(I) = True
        I = I + 1
    End Sub

    ''' <summary>
    ''' Schedules a single weekly item with a caller-supplied description and file. Unlike the other
    ''' Lancar methods, tArq is used as given rather than joined to APPPath, so it must be a full
    ''' path or one relative to the working directory.
    ''' </summary>
    Public Sub LancarShopping3(ByVal tData As Integer, ByVal tDesc As String, ByVal tArq As String, ByVal tHoraIni As String, ByRef I As Integer)
        Try
            If My.Computer.FileSystem.FileExists(tArq) Then
                EspecialShopping(I) = tDesc
                EspecialShoppingEnd(I) = tArq
                EspecialShoppingHora(I) = CDate(tHoraIni)
                EspecialShoppingDia(I) = tData + 10
            End If
        Catch ex As Exception
            EspecialShopping(I) = ""
        End Try
        EspecialShoppingAtivo(I) = True
        I = I + 1
    End Sub
    ''' <summary>
    ''' Scans slots 0 to 100, so the Especial arrays need at least 101 entries, and queues each slot
    ''' that is due now. Day codes: 2 plays only on EspecialShoppingData, 11 to 17 on one weekday, 3
    ''' every day, 0 every day except Sunday and 1 only on Sunday; any other code never fires. Every
    ''' branch then requires EspecialShoppingUlt(J) to be a date from an earlier day and the clock
    ''' to be inside the one-minute window starting at EspecialShoppingHora(J).
    ''' </summary>
    Public Sub ChecarModoShopping()
        Dim tFalta As Boolean
        For J = 0 To 100
            ' An empty name or path marks a slot with nothing to play.
            If (EspecialShopping(J) <> "") And (EspecialShoppingEnd(J) <> "") Then
                If EspecialShoppingAtivo(J) Then
                    If EspecialShoppingDia(J) = 2 Then
                        ' CDate of a date-only string gives midnight, so a date stored by
                        ' LancarShopping compares equal to Now.Date all day long.
                        If Now.Date = EspecialShoppingData(J) Then
                            If IsDate(EspecialShoppingUlt(J)) Then
                                If EspecialShoppingUlt(J).Date <> Now.Date Then
                                    ' Only the time of day of EspecialShoppingHora counts. For
                                    ' example, 22:00 fires at any check from 22:00:00 to 22:00:59.
                                    ' If no check runs in that minute, the item is skipped for the
                                    ' day, because the window does not reopen until tomorrow.
                                    If (Now.TimeOfDay >= EspecialShoppingHora(J).TimeOfDay) And (Now.TimeOfDay < EspecialShoppingHora(J).TimeOfDay + TimeSpan.FromMinutes(1)) Then
                                        AdicionarMusicaEspecial(EspecialShopping(J), EspecialShoppingEnd(J))
                                        ' Stamping Now marks the slot as played today, so later
                                        ' checks within the same minute do not queue it again.
                                        EspecialShoppingUlt(J) = Now
                                        MusicaAvancar()
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If EspecialShoppingDia(J) > 10 Then
                            tFalta = False
                            ' Subtracting 11 maps codes 11..17 to 0..6, which line up with
                            ' Sunday..Saturday in the cases below; for example, 13 gives case 2,
                            ' Tuesday.
                            Select Case EspecialShoppingDia(J) - 11
                                Case 0
                                    If Now.DayOfWeek = DayOfWeek.Sunday Then
                                        tFalta = True
                                    End If
                                Case 1
                                    If Now.DayOfWeek = DayOfWeek.Monday Then
                                        tFalta = True
                                    End If
                                Case 2
                                    If Now.DayOfWeek = DayOfWeek.Tuesday Then
                                        tFalta = True
                                    End If
                                Case 3
                                    If Now.DayOfWeek = DayOfWeek.Wednesday Then
                                        tFalta = True
                                    End If
                                Case 4
                                    If Now.DayOfWeek = DayOfWeek.Thursday Then
                                        tFalta = True
                                    End If
                                Case 5
                                    If Now.DayOfWeek = DayOfWeek.Friday Then
                                        tFalta = True
                                    End If
                                Case 6
                                    If Now.DayOfWeek = DayOfWeek.Saturday Then
                                        tFalta = True
                                    End If
                            End Select
                            If tFalta Then
                                If IsDate(EspecialShoppingUlt(J)) Then
                                    If EspecialShoppingUlt(J).Date <> Now.Date Then
                                        If (Now.TimeOfDay >= EspecialShoppingHora(J).TimeOfDay) And (Now.TimeOfDay < EspecialShoppingHora(J).TimeOfDay + TimeSpan.FromMinutes(1)) Then
                                            AdicionarMusicaEspecial(EspecialShopping(J), EspecialShoppingEnd(J))
                                            EspecialShoppingUlt(J) = Now
                                            MusicaAvancar()
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' Code 3 comes from LancarShoppingNovo with tData "0" and plays every
                            ' day.
                            If EspecialShoppingDia(J) = 3 Then
                                If IsDate(EspecialShoppingUlt(J)) Then
                                    If EspecialShoppingUlt(J).Date <> Now.Date Then
                                        If (Now.TimeOfDay >= EspecialShoppingHora(J).TimeOfDay) And (Now.TimeOfDay < EspecialShoppingHora(J).TimeOfDay + TimeSpan.FromMinutes(1)) Then
                                            AdicionarMusicaEspecial(EspecialShopping(J), EspecialShoppingEnd(J))
                                            EspecialShoppingUlt(J) = Now
                                            MusicaAvancar()
                                        End If
                                    End If
                                End If
                            Else
                                ' The Lancar methods shown never produce codes 0 and 1: 1 fires
                                ' only on Sunday and 0 on every other day.
                                If ((Now.DayOfWeek = DayOfWeek.Sunday) And (EspecialShoppingDia(J) = 1)) Or ((Now.DayOfWeek <> DayOfWeek.Sunday) And (EspecialShoppingDia(J) = 0)) Then
                                    If IsDate(EspecialShoppingUlt(J)) Then
                                        If EspecialShoppingUlt(J).Date <> Now.Date Then
                                            If (Now.TimeOfDay >= EspecialShoppingHora(J).TimeOfDay) And (Now.TimeOfDay < EspecialShoppingHora(J).TimeOfDay + TimeSpan.FromMinutes(1)) Then
                                                AdicionarMusicaEspecial(EspecialShopping(J), EspecialShoppingEnd(J))
                                                EspecialShoppingUlt(J) = Now
                                                MusicaAvancar()
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Picks the first fixed jingle that is due: day code 0 every day, 1 Monday to Saturday, 2
    ''' Sunday only. The jingle must also not have played today per VinhetaFixaUlt, and now must
    ''' fall within 20 minutes after VinhetaFixaHora. It only sets PosVinhetaFixa and never updates
    ''' VinhetaFixaUlt, so a jingle stays selectable through its whole window until its play is
    ''' recorded elsewhere.
    ''' </summary>
    Public Sub ChecarVinhetaFixa()
        ' Reset before the scan; 0 is also the value left when nothing is due, the same value as
        ' when slot 0 is due.
        PosVinhetaFixa = 0
        For J = 0 To NumVinhetaFixa - 1
            Select Case VinhetaFixaDia(J)
                Case 0
                    If IsDate(VinhetaFixaUlt(J)) Then
                        If VinhetaFixaUlt(J).Date <> Now.Date Then
                            ' A 20-minute window: 10:00 accepts checks from 10:00:00 up to
                            ' 10:19:59, far wider than the one-minute window for shopping items.
                            If (Now.TimeOfDay >= VinhetaFixaHora(J).TimeOfDay) And (Now.TimeOfDay < VinhetaFixaHora(J).TimeOfDay + TimeSpan.FromMinutes(20)) Then
                                PosVinhetaFixa = J
                                ' Exit Sub stops at the lowest due index, so when windows overlap,
                                ' earlier slots take precedence.
                                Exit Sub
                            End If
                        End If
                    End If
                Case 1
                    Dim tPodeTocarHoje As Boolean = False
                    If Now.DayOfWeek = DayOfWeek.Sunday Then
                        tPodeTocarHoje = False
                    Else
                        tPodeTocarHoje = True
                    End If
                    If tPodeTocarHoje Then
                        If IsDate(VinhetaFixaUlt(J)) Then
                            If VinhetaFixaUlt(J).Date <> Now.Date Then
                                If (Now.TimeOfDay >= VinhetaFixaHora(J).TimeOfDay) And (Now.TimeOfDay < VinhetaFixaHora(J).TimeOfDay + TimeSpan.FromMinutes(20)) Then
                                    PosVinhetaFixa = J
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Case 2
                    If Now.DayOfWeek = DayOfWeek.Sunday Then
                        If IsDate(VinhetaFixaUlt(J)) Then
                            If VinhetaFixaUlt(J).Date <> Now.Date Then
                                If (Now.TimeOfDay >= VinhetaFixaHora(J).TimeOfDay) And (Now.TimeOfDay < VinhetaFixaHora(J).TimeOfDay + TimeSpan.FromMinutes(20)) Then
                                    PosVinhetaFixa = J
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
            End Select
        Next
    End Sub
    Private Sub BotaoPlay_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub BotaoPlay_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub BotaoPlay_MouseEnter(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub BotaoPlay_MouseLeave(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub BotaoPlay_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub BotaoPlay_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Loads APPPath, the media root that all schedule paths are built on, from the third line of
    ''' config.ini in IniPath. When IniPath has no config.ini, it first seeds one from the copy
    ''' beside the executable.
    ''' </summary>
    Public Sub AbrirEndDirPlayer()
        SetErrorMode(SEM_FAILCRITICALERRORS)

        ' Cleared first, so any failure below leaves it empty rather than holding an earlier
        ' value.
        APPPath = ""
        Dim tArquivoIni As String
        Try
            ' The copy only happens when IniPath lacks config.ini, so an existing file there is
            ' never overwritten despite the True flag. ChecarPastaComum is called just before the
            ' copy.
            If File.Exists(IniPath & "\config.ini") = False Then
                If File.Exists(My.Application.Info.DirectoryPath & "\config.ini") = True Then
                    ChecarPastaComum()
                    Dim fi As System.IO.FileInfo = New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\config.ini")
                    fi.CopyTo(IniPath & "\config.ini", True)
                End If
            End If
        Catch ex As Exception
        End Try
        tArquivoIni = IniPath & "\config.ini"
        Try
            Dim reader As System.IO.StreamReader
            reader = New System.IO.StreamReader(tArquivoIni)
            Dim tEnd As String
            ' The first two lines are read and discarded; only the third holds the path. If the
            ' file has fewer lines, ReadLine returns Nothing, which VB string comparison treats as
            ' "", so the block below leaves APPPath as it is.
            tEnd = reader.ReadLine
            tEnd = reader.ReadLine
            APPPath = reader.ReadLine
            reader.Close()
        Catch ex As Exception
        End Try
        Try
            ' The literal "apppath" in the file selects the dirplayer folder beside the
            ' executable.
            If APPPath = "apppath" Then
                APPPath = My.Application.Info.DirectoryPath & "\dirplayer"
            End If
            ' An empty APPPath is left empty, so paths such as APPPath & "VH\" in the Lancar
            ' methods become relative to the working directory.
            If APPPath <> "" Then
                If Mid(APPPath, Len(APPPath), 1) <> "\" Then
                    APPPath = APPPath & "\"
                End If
                ' The result of ChecarEnds replaces APPPath after the backslash step.
                APPPath = ChecarEnds(APPPath)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
