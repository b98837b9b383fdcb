''' <summary>
''' Helpers for the player's tests: a fresh installation in a temp folder, laid out as the build lays
''' out the player's folder (IniPath with config.ini, dirplayer\ with the shipped files), and the
''' globals that a passed licence check leaves, so that a test starts behind the check.
''' </summary>
Friend Module Instalacao

    ' Lays out the installation and points IniPath and APPPath (ending in "\") at it, and the
    ' player's My.Application.Info at the player's assembly beside the tests. linhas sets
    ' config.ini lines by their number (1 is the first); line 3 names the dirplayer folder, and the
    ' others stay empty unless given. Returns APPPath.
    Function NovaInstalacao(Optional linhas As Dictionary(Of Integer, String) = Nothing) As String
        ApontarInfo(WindowsApplication2.My.MyProject.Application, GetType(NordevoPlayer).Assembly)
        Dim raiz = Path.Combine(Path.GetTempPath(), "player-" & Guid.NewGuid().ToString("N"))
        Dim dirplayer = raiz & "/dirplayer"
        Directory.CreateDirectory(raiz & "/ini")
        Directory.CreateDirectory(dirplayer)
        For Each f In Directory.GetFiles(Path.Combine(PastaDosTestes(), "dirplayer"))
            File.Copy(f, Path.Combine(dirplayer, Path.GetFileName(f)))
        Next
        Dim config(70) As String
        config(2) = dirplayer
        If linhas IsNot Nothing Then
            For Each l In linhas
                config(l.Key - 1) = l.Value
            Next
        End If
        File.WriteAllLines(raiz & "/ini/config.ini", config)
        IniPath = raiz & "/ini"
        APPPath = dirplayer & "\"
        Return APPPath
    End Function

    ' The globals a passed ChecarAutenticaçao leaves.
    Sub Liberar(Optional serial As String = "0001-001")
        AutSerial = serial
        AutLiberado = True
        AutDataLimite = Today.AddDays(30)
    End Sub

    ' The player's main form, the default instance that the modules and other forms reach.
    Function Player() As NordevoPlayer
        Return WindowsApplication2.My.MyProject.Forms.NordevoPlayer
    End Function
End Module
