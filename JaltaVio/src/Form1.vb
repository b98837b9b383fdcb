''' <summary>
''' JaltaVio's main window. Load points IniPath at the player's shared folder and APPPath at its
''' dirplayer, as the player itself finds them; the buttons open FormSerial and FormAutenticacaoHora.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Radio Nordevo"
        AbrirEndDirPlayer()
    End Sub

    ''' <summary>
    ''' Reads APPPath from the third line of IniPath\config.ini, as the player does: "apppath" means
    ''' the dirplayer folder beside the executable, and the path always ends in "\". A missing file
    ''' leaves APPPath empty.
    ''' </summary>
    Public Sub AbrirEndDirPlayer()
        APPPath = ""
        Try
            APPPath = System.IO.File.ReadAllLines(IniPath & "\config.ini")(2)
        Catch ex As Exception
        End Try
        If APPPath = "apppath" Then
            APPPath = My.Application.Info.DirectoryPath & "\dirplayer"
        End If
        If APPPath <> "" AndAlso Mid(APPPath, Len(APPPath), 1) <> "\" Then
            APPPath = APPPath & "\"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FormSerial.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FormAutenticacaoHora.ShowDialog()
    End Sub
End Class
