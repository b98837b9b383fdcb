Public Class Form1


    ''' <summary>
    ''' Player data folder read from the third line of config.ini by AbrirConfig and then normalised
    ''' by ChecarEnds; it is the target of CopiarDirPlayer during the automatic update.
    ''' </summary>
    Dim EndDirPlayer As String
    ''' <summary>
    ''' Main video folder, read from the eleventh line of config.ini; it receives the contents of
    ''' the "Principal" folder next to this executable.
    ''' </summary>
    Dim EndVideoPri As String
    ''' <summary>
    ''' Background video folder, read from the eighth line of config.ini; it receives the contents
    ''' of the "Fundo" folder next to this executable.
    ''' </summary>
    Dim EndVideoFundo As String
    ''' <summary>
    ''' Install folder taken from the registry value "Diretorio". Its first character is the drive
    ''' letter that ChecarEnds puts in place of a leading "#".
    ''' </summary>
    Dim EndProg As String
    ''' <summary>
    ''' Shared settings folder where config.ini and ritmo.ini are written. ChecarPastaComum builds
    ''' the same path and creates it if it is missing.
    ''' </summary>
    Dim PastaComum As String

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' This path must match the one ChecarPastaComum creates, because CopiarArquivo copies into
        ' it without creating folders.
        PastaComum = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\Radio Nordevo"


    End Sub


    Sub ProcurarDirPlayer()
        ' Only fixed drives are scanned. Every folder found on them is listed, so one machine may
        ' show several installations.
        For Each drvF In System.IO.DriveInfo.GetDrives
            If drvF.DriveType = IO.DriveType.Fixed Then
                BuscaRecursivaDiretorios(drvF.RootDirectory.FullName, 0)


            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first. The root call uses level 0, and recursion stops once tNivel
    ''' reaches 3, so folder names are checked down to four levels below the drive root. For
    ''' example, C:\a\b\c\dirplayer is found, but C:\a\b\c\d\dirplayer is not.
    ''' </summary>
    Sub BuscaRecursivaDiretorios(ByVal caminho As String, ByVal tNivel As Integer)
        Dim oDir As New IO.DirectoryInfo(caminho)
        ' Any exception ends the scan of this folder's remaining children without a message. This
        ' includes access denied here or in ChecarDirPlayer. Sibling branches higher up carry on.
        Try
            For Each oSubDir In oDir.GetDirectories


                ' The name match ignores case. A matching folder is still descended into, so
                ' nested dirplayer folders are found too.
                If UCase(oSubDir.Name) = UCase("dirplayer") Then
                    ChecarDirPlayer(oSubDir.FullName)

                End If

                If tNivel < 3 Then
                    BuscaRecursivaDiretorios(oSubDir.FullName, tNivel + 1)
                End If


            Next
        Catch ex As Exception

        End Try


    End Sub

    Sub ChecarDirPlayer(ByVal tEnd As String)
        Dim redb As IO.FileInfo()
        Dim oDir As New IO.DirectoryInfo(tEnd)


        ' A folder only counts as an installation when redb.rdb sits directly in it.
        redb = oDir.GetFiles("redb.rdb")

        If redb.Length > 0 Then
            List1.Items.Add(tEnd)
        End If

    End Sub

    ''' <summary>
    ''' Uses the opposite result convention to the helpers it calls: it returns 1 only when every
    ''' step succeeded and 0 as soon as any step fails. The helpers have already shown the error
    ''' message by then.
    ''' </summary>
    Function CopiarDirPlayer(ByVal tEnd As String, ByVal tTipo As Integer) As Integer
        Dim EndOrigem As String

        EndOrigem = My.Application.Info.DirectoryPath & "\dirplayer"

        CopiarDirPlayer = 0


        ' All subfolders are created before any copying. CopiarAlbumArt and CopiarMusicas write
        ' into alb and mre without creating them.
        If CriarDir(tEnd & "\mre") = 1 Then
            Exit Function
        End If

        If CriarDir(tEnd & "\list") = 1 Then
            Exit Function
        End If
        If CriarDir(tEnd & "\temp") = 1 Then
            Exit Function
        End If
        If CriarDir(tEnd & "\alb") = 1 Then
            Exit Function
        End If
        If CriarDir(tEnd & "\apr") = 1 Then
            Exit Function
        End If
        If CriarDir(tEnd & "\ava") = 1 Then
            Exit Function
        End If
        If CriarDir(tEnd & "\pap") = 1 Then
            Exit Function
        End If
        If CriarDir(tEnd & "\pas") = 1 Then
            Exit Function
        End If
        If CriarDir(tEnd & "\toc") = 1 Then
            Exit Function
        End If


        ' Each file is copied only if the update package contains it. An absent file is skipped
        ' rather than treated as an error.
        If System.IO.File.Exists(EndOrigem & "\RadioNordevoIE.exe") = True Then
            If CopiarArquivo(EndOrigem, tEnd, "RadioNordevoIE.exe", 0) = 1 Then
                Exit Function
            End If
        End If

        If System.IO.File.Exists(EndOrigem & "\ini.mp3") = True Then
            If CopiarArquivo(EndOrigem, tEnd, "ini.mp3", 0) = 1 Then
                Exit Function
            End If
        End If

        If System.IO.File.Exists(EndOrigem & "\telterel.ico") = True Then
            ' Copied silently with tTipo 1, and its result is ignored, so a failed icon copy never
            ' stops the update.
            CopiarArquivo(EndOrigem, tEnd, "telterel.ico", 1)
        End If
        If System.IO.File.Exists(EndOrigem & "\redb.rdb") = True Then
            If CopiarArquivo(EndOrigem, tEnd, "redb.rdb", 0) = 1 Then
                Exit Function
            End If
        End If
        If System.IO.File.Exists(EndOrigem & "\reie0.rdb") = True Then
            If CopiarArquivo(EndOrigem, tEnd, "reie0.rdb", 0) = 1 Then
                Exit Function
            End If
        End If
        If System.IO.File.Exists(EndOrigem & "\reie1.rdb") = True Then
            If CopiarArquivo(EndOrigem, tEnd, "reie1.rdb", 0) = 1 Then
                Exit Function
            End If
        End If
        If System.IO.File.Exists(EndOrigem & "\reie2.rdb") = True Then
            If CopiarArquivo(EndOrigem, tEnd, "reie2.rdb", 0) = 1 Then
                Exit Function
            End If
        End If

        ' The database is copied only on a fresh folder, so an existing radioesfera.mdb in the
        ' installation is never overwritten.
        If System.IO.File.Exists(tEnd & "\radioesfera.mdb") = False Then
            If System.IO.File.Exists(EndOrigem & "\radioesfera.mdb") = True Then
                If CopiarArquivo(EndOrigem, tEnd, "radioesfera.mdb", 0) = 1 Then
                    Exit Function
                End If
            End If
        End If


        ' A missing alb or mre folder in the package makes GetFiles throw. That counts as a
        ' failure and ends the whole copy.
        If CopiarAlbumArt(EndOrigem & "\alb", tEnd & "\alb") = 1 Then
            Exit Function
        End If

        If CopiarMusicas(EndOrigem & "\mre", tEnd & "\mre") = 1 Then
            Exit Function
        End If

        CopiarDirPlayer = 1


    End Function
    ''' <summary>
    ''' The source is the folder named tTipoVideo next to this executable. If it is absent, the
    ''' function returns without a message. Otherwise its whole tree is copied over the target,
    ''' overwriting files.
    ''' </summary>
    Function CopiarVideosPlayer(ByVal tEnd As String, ByVal tTipo As Integer, ByVal tTipoVideo As String) As Integer
        Dim EndOrigem As String
        EndOrigem = My.Application.Info.DirectoryPath & "\" & tTipoVideo

        CopiarVideosPlayer = 0
        If My.Computer.FileSystem.DirectoryExists(EndOrigem) = False Then

            CopiarVideosPlayer = 0
            Exit Function
        End If

        ' CopyDirectory needs the target's parent to exist, and creating the target here first
        ' covers a deeper missing path.
        If CriarDir(tEnd) = 1 Then
            Exit Function
        End If
        Try
            CopyDirectory(EndOrigem, tEnd, True)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try



    End Function
    Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, Optional ByVal Overwrite As Boolean = False)
        Dim SourceDir As New System.IO.DirectoryInfo(SourcePath)
        Dim DestDir As New System.IO.DirectoryInfo(DestPath)

        ' the source directory must exist, otherwise throw an exception
        If SourceDir.Exists Then

            ' if destination SubDir's parent SubDir does not exist throw an exception
            If Not DestDir.Parent.Exists Then
                Throw New System.IO.DirectoryNotFoundException("Destination directory does not exist: " + DestDir.Parent.FullName)
            End If

            If Not DestDir.Exists Then
                DestDir.Create()
            End If

            ' copy all the files into the new SubDir
            For Each File In SourceDir.GetFiles
                If Overwrite Then
                    File.CopyTo(IO.Path.Combine(DestDir.FullName, File.Name), True)
                Else
                    If Not IO.File.Exists(IO.Path.Combine(DestDir.FullName, File.Name)) Then
                        File.CopyTo(IO.Path.Combine(DestDir.FullName, File.Name), False)
                    End If
                End If
            Next

            For Each SubDir In SourceDir.GetDirectories
                CopyDirectory(SubDir.FullName, IO.Path.Combine(DestDir.FullName, SubDir.Name), Overwrite)
            Next

        Else
            Throw New System.IO.DirectoryNotFoundException("Source directory does not exist: " + SourceDir.FullName)
        End If
    End Sub


    ''' <summary>
    ''' Returns 0 on success and 1 on failure after showing the exception message. An existing
    ''' folder counts as success.
    ''' </summary>
    Function CriarDir(ByVal tEnd As String) As Integer
        Try

            If My.Computer.FileSystem.DirectoryExists(tEnd) = False Then
                System.IO.Directory.CreateDirectory(tEnd)
            End If

            CriarDir = 0
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 1

        End Try



    End Function

    ''' <summary>
    ''' tEnd is the source folder and tEnd2 the destination folder. An existing destination file is
    ''' overwritten. tTipo 0 shows the error message, and any other value fails silently. Returns 0
    ''' on success and 1 on failure.
    ''' </summary>
    Function CopiarArquivo(ByVal tEnd As String, ByVal tEnd2 As String, ByVal tArq As String, Optional ByVal tTipo As Integer = 0) As Integer

        Try
            Dim FInfos As New System.IO.FileInfo(System.IO.Path.Combine(tEnd, tArq))
            FInfos.CopyTo(System.IO.Path.Combine(tEnd2, tArq), True)
            ' The copied file's attributes are reset to Normal. This drops read-only or hidden
            ' flags the source file may carry.
            System.IO.File.SetAttributes(System.IO.Path.Combine(tEnd2, tArq), IO.FileAttributes.Normal)

            Return 0
        Catch ex As Exception
            If tTipo = 0 Then
                MsgBox(ex.Message)
            End If

            CopiarArquivo = 1
            Exit Function

        End Try

    End Function


    ''' <summary>
    ''' Copies only the *.mre files directly in tEnd, without subfolders, and overwrites existing
    ''' ones. The progress bar's maximum equals the file count, so it reaches full exactly at the
    ''' last file.
    ''' </summary>
    Function CopiarMusicas(ByVal tEnd As String, ByVal tEnd2 As String) As Integer


        Try


            Dim dirInfos As New System.IO.DirectoryInfo(tEnd)
            Dim dirInfos2 As New System.IO.DirectoryInfo(tEnd2)
            PBar1.Value = 0
            PBar1.Maximum = dirInfos.GetFiles("*.mre").Length

            For Each fiCurr As System.IO.FileInfo In dirInfos.GetFiles("*.mre")
                fiCurr.CopyTo(System.IO.Path.Combine(dirInfos2.FullName, fiCurr.Name), True)
                System.IO.File.SetAttributes(System.IO.Path.Combine(dirInfos2.FullName, fiCurr.Name), IO.FileAttributes.Normal)
                PBar1.Value = PBar1.Value + 1
                ' Lets the form repaint the progress bar and label between files, since the copy
                ' runs on the UI thread.
                Application.DoEvents()
            Next

            Return 0
        Catch ex As Exception
            MsgBox(ex.Message)

            Return 1

        End Try

    End Function

    ''' <summary>
    ''' Works the same way as CopiarMusicas, but for the *.jpg album art files. It shares the same
    ''' progress bar, which is reset to zero first.
    ''' </summary>
    Function CopiarAlbumArt(ByVal tEnd As String, ByVal tEnd2 As String) As Integer


        Try


            Dim dirInfos As New System.IO.DirectoryInfo(tEnd)
            Dim dirInfos2 As New System.IO.DirectoryInfo(tEnd2)
            PBar1.Value = 0
            PBar1.Maximum = dirInfos.GetFiles("*.jpg").Length

            For Each fiCurr As System.IO.FileInfo In dirInfos.GetFiles("*.jpg")
                fiCurr.CopyTo(System.IO.Path.Combine(dirInfos2.FullName, fiCurr.Name), True)
                System.IO.File.SetAttributes(System.IO.Path.Combine(dirInfos2.FullName, fiCurr.Name), IO.FileAttributes.Normal)
                PBar1.Value = PBar1.Value + 1
                Application.DoEvents()
            Next


            Return 0
        Catch ex As Exception
            MsgBox(ex.Message)

            Return 1

        End Try

    End Function

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Label1.Text = "Buscando instalações do Nordevo Player. Aguarde"
        Button2.Visible = False
        ' Lets the new label text appear before the scan of all fixed drives blocks the UI thread.
        Application.DoEvents()
        ProcurarDirPlayer()

        Label1.Text = "Selecione uma instalação e clique em atualizar"
        List1.Visible = True
        Button1.Visible = True

        If List1.Items.Count > 0 Then
            List1.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If List1.SelectedItem Is Nothing Then Exit Sub
        Button1.Enabled = False
        List1.Enabled = False

        ' A result of 1 means the installation was fully updated, and the program then exits. On
        ' failure the controls are re-enabled so another installation can be chosen.
        If CopiarDirPlayer(List1.SelectedItem.ToString, 0) = 1 Then
            End
        End If

        Button1.Enabled = True
        List1.Enabled = True
    End Sub

    Function AtualizarNordevo() As Integer
        WindowState = FormWindowState.Normal

        AtualizarNordevo = 0
        ChecarPastaComum()

        Dim oProcessa As Process
        Dim oProcessa2 As Process
        Dim oProcessa3 As Process
        Dim Reinicializar As Boolean
        Dim oProcessas As Process()
        Dim oProcessas2 As Process()
        Dim oProcessas3 As Process()
        ' The player is restarted afterwards only when a "Nordevo Player" process is running at
        ' this point. All of them are killed just below.
        If Process.GetProcessesByName("Nordevo Player").Length > 0 Then
            Reinicializar = True
        Else
            Reinicializar = False
        End If

        ' The player and its companion processes are killed before copying, so their executables
        ' and data files are not in use when they are overwritten.
        oProcessas = Process.GetProcessesByName("RadioNordevoIE")

        For Each oProcessa In oProcessas
            oProcessa.Kill()
            oProcessa.WaitForExit()
        Next
        oProcessas2 = Process.GetProcessesByName("Nordevo Player")
        For Each oProcessa2 In oProcessas2
            oProcessa2.Kill()
            oProcessa2.WaitForExit()
        Next

        oProcessas3 = Process.GetProcessesByName("JaltaVio")
        For Each oProcessa3 In oProcessas3
            oProcessa3.Kill()
            oProcessa3.WaitForExit()
        Next


        ' Procura a localização no regedit
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.LocalMachine
        Dim val As Object

        Try
            ' If the key is missing, OpenSubKey gives Nothing and GetValue throws. The catch then
            ' reports that the player is not installed and ends the program.
            regKey = regKey.OpenSubKey("SOFTWARE\TelteRel\NordevoPlayer")
            val = regKey.GetValue("Diretorio")
        Catch ex As Exception
            MsgBox("O NordevoPlayer não se encontra instalado. Instale o Nordevo Player primeiro, depois rode a atualização")
            End

        End Try
        EndProg = val

        ' Order matters here. The package's config.ini must be copied first, then read to fill the
        ' folder fields, and ChecarEnds below needs EndProg already set from the registry.
        If CopiarConfig() = False Then
            MsgBox("Erro ao copiar o arquivo de configurações.")

            Exit Function
        End If

        If AbrirConfig() = False Then
            MsgBox("Erro ao abrir o arquivo de configurações.")
            Exit Function

        End If

        Dim EndOrig As String
        ' The trailing backslash is needed for the File.Exists checks, which concatenate file
        ' names directly onto this path.
        EndOrig = My.Application.Info.DirectoryPath & "\atu\"

        If System.IO.File.Exists(EndOrig & "Nordevo Player.exe") = True Then
            If CopiarArquivo(EndOrig, EndProg, "Nordevo Player.exe", 0) = 1 Then
                Exit Function
            End If
        End If

        If System.IO.File.Exists(EndOrig & "ritmo.ini") = True Then
            ' ritmo.ini and config.ini go to the shared folder, not the install folder.
            If CopiarArquivo(EndOrig, PastaComum, "ritmo.ini", 0) = 1 Then
                Exit Function
            End If
        End If

        If System.IO.File.Exists(EndOrig & "JaltaVio.exe") = True Then
            If CopiarArquivo(EndOrig, EndProg, "JaltaVio.exe", 0) = 1 Then
                Exit Function
            End If
        End If


        ' Must run after AbrirConfig, since these fields are empty until config.ini has been read.
        EndDirPlayer = ChecarEnds(EndDirPlayer)
        EndVideoPri = ChecarEnds(EndVideoPri)
        EndVideoFundo = ChecarEnds(EndVideoFundo)

        If CopiarDirPlayer(EndDirPlayer, 0) = 1 Then

        Else
            MsgBox("Erro ao copiar as músicas")
            Exit Function

        End If

        ' The video copies' results are ignored, so a video failure never stops the update or the
        ' restart.
        If CopiarVideosPlayer(EndVideoFundo, 0, "Fundo") = 1 Then

        End If

        If CopiarVideosPlayer(EndVideoPri, 0, "Principal") = 1 Then

        End If

        If Reinicializar = True Then

            Try
                ' Window style 2 is AppWinStyle.MinimizedFocus, so the restarted player opens
                ' minimized with focus.
                Shell(EndProg & "Nordevo Player.exe", AppWinStyle.MinimizedFocus)

            Catch ex As Exception
                MsgBox("Não foi possivel abrir o player novamente")

            End Try

        End If

        ' Every early Exit Function leaves the result at 0, so 1 means the whole sequence ran.
        Return 1

    End Function

    ''' <summary>
    ''' Normalises a configured folder. It removes one trailing backslash and replaces a leading "#"
    ''' with the install drive's letter. For example, with EndProg "D:\Nordevo\", the value
    ''' "#:\Musicas\" becomes "#:\Musicas" and then "D:\Musicas". An empty or Nothing value comes
    ''' back unchanged.
    ''' </summary>
    Function ChecarEnds(ByVal tEnd As String) As String

        If tEnd <> "" Then
            If Mid(tEnd, Len(tEnd), 1) = "\" Then
                tEnd = Mid(tEnd, 1, Len(tEnd) - 1)
            End If

            If Mid(tEnd, 1, 1) = "#" Then
                tEnd = Mid(EndProg, 1, 1) & Mid(tEnd, 2, Len(tEnd) - 1)

            End If
        End If


        Return tEnd

    End Function


    ''' <summary>
    ''' Returns True when config.ini is absent from the package. In that case AbrirConfig reads
    ''' whatever config.ini is already in the shared folder.
    ''' </summary>
    Function CopiarConfig() As Boolean
        CopiarConfig = False

        Dim EndOrig As String
        EndOrig = My.Application.Info.DirectoryPath & "\atu\"

        If System.IO.File.Exists(EndOrig & "config.ini") Then
            If CopiarArquivo(EndOrig, PastaComum, "config.ini", 0) = 1 Then
                Exit Function
            End If

        End If

        CopiarConfig = True

    End Function

    Function AbrirConfig() As Boolean

        Dim strArquivo As String = PastaComum & "\config.ini"

        Try
            Dim oFile As New System.IO.StreamReader(strArquivo)

            Dim ok As String

            ok = oFile.ReadLine
            ok = oFile.ReadLine
            EndDirPlayer = oFile.ReadLine
            ' As in the player, "apppath" is the dirplayer folder beside its executable.
            If EndDirPlayer = "apppath" Then EndDirPlayer = System.IO.Path.Combine(EndProg, "dirplayer")
            ok = oFile.ReadLine
            ok = oFile.ReadLine
            ok = Val(ok)
            ok = oFile.ReadLine
            ok = oFile.ReadLine

            EndVideoFundo = oFile.ReadLine
            ok = oFile.ReadLine
            ok = oFile.ReadLine
            EndVideoPri = oFile.ReadLine

            oFile.Close()

            Return True

        Catch ex As Exception
            Return False

        End Try

    End Function

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so the update runs only once. The designer enables it with a
        ' 1000 ms interval, so the update starts about a second after the form appears.
        Timer1.Enabled = False
        Label1.Text = "Atualizando o nordevo player. Por favor, aguarde..."

        If AtualizarNordevo() <> 1 Then
            MsgBox("Ocorreram erros na atualização. O sistema não foi atualizado")
        End If


        End

    End Sub

    ''' <summary>
    ''' Creates the shared settings folder if needed. A failure is only shown, not returned, so a
    ''' later config copy into it would then fail instead.
    ''' </summary>
    Sub ChecarPastaComum()

        Try

            Dim EndComum As String

            EndComum = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\Radio Nordevo"


            If My.Computer.FileSystem.DirectoryExists(EndComum) = False Then
                System.IO.Directory.CreateDirectory(EndComum)
            End If


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
End Class
