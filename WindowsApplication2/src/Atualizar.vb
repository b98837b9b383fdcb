' Runs a timed update that downloads files from a web server into a "tempplayer" folder under
' APPPath and copies them into the player directory. The form's Load handler sets PastaComum and
' starts Timer1. Each tick stops the timer and runs the update chosen by the shared OpTipoAtu: 1
' fetches tag databases and ini files, 2 fetches the IE executable. A failed step writes a message
' to Label2, reports it through EnviarErro with AutSerial, and returns 0 so the tick rearms the
' timer. Success sets OpConcluido and closes the form. Most helpers return 1 for success and 0 for
' failure, but CopiarArquivo returns 0 for success and 1 for failure.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Public Class Atualizar
    Dim EndDirPlayer As String, EndVideoPri As String, EndVideoFundo As String, EndProg As String
    Dim PastaComum As String, EndDwl As String, SerialAtu As String
    ''' <summary>
    ''' The timer is switched off first so a slow download cannot be re-entered by the next tick. A
    ''' return of 0 retries after 60000 ms (one minute). On success the form has already closed, so
    ''' nothing rearms. Any other OpTipoAtu value leaves the timer off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Select Case OpTipoAtu
            Case 1
                If AtualizarTagsConfig() = 0 Then
                    Timer1.Interval = 60000
                    Timer1.Enabled = True
                End If
            Case 2
                If AtualizarRadioIE() = 0 Then
                    Timer1.Interval = 60000
                    Timer1.Enabled = True
                End If
        End Select
    End Sub
    Public Function AtualizarRadioIE() As Integer
        ' The player directory is APPPath normalized by ChecarEnds, and downloads land in a
        ' "tempplayer" folder built from APPPath.
        EndDirPlayer = ChecarEnds(APPPath)
        EndDwl = APPPath + "tempplayer"
        ' CriarDir returns 1 when the folder already exists or was created, and 0 only when
        ' creation throws.
        If CriarDir(EndDwl) = 0 Then
            Label2.Text = "Não foi possível criar um Dir Temp. O atualizador tentará novamente em instantes."
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        Try
            ' Leftover files from an earlier attempt are removed, except vinheta.jpg. Exceptions
            ' are swallowed so the update still goes ahead.
            ApagarDirectory(EndDwl)
        Catch ex As Exception
        End Try
        If FazerDwlIE() = 0 Then
            Label2.Text = "Não foi possível fazer o download do RadioNordevoIE. O atualizador tentará novamente em instantes."
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        ' CopiarArquivo reports failure as 1. Passing tTipo 1 suppresses its message box, so the
        ' error only reaches Label2 and EnviarErro.
        If CopiarArquivo(EndDwl, EndDirPlayer, "RadioNordevoIE.exe", 1) = 1 Then
            Label2.Text = "Não foi possível atualizar o RadioNordevoIE. O atualizador tentará novamente em instantes."
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        ' Completion is recorded in the shared flag before the form closes.
        OpConcluido = True
        Me.Close()
        Return 1
    End Function
    Public Function AtualizarTagsConfig() As Integer
        EndDirPlayer = ChecarEnds(APPPath)
        EndDwl = APPPath + "tempplayer"
        If CriarDir(EndDwl) = 0 Then
            Label2.Text = "Não foi possível criar um Dir Temp. O atualizador tentará novamente em instantes."
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        Try
            ApagarDirectory(EndDwl)
        Catch ex As Exception
        End Try
        If FazerDwlTags() = 0 Then
            Label2.Text = "Não foi possível fazer o download dos tags. O atualizador tentará novamente em instantes."
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        ' BG.png is optional. A failed download or a failed copy is ignored and the update
        ' continues.
        If FazerDwlBG() = 0 Then

        Else
            If CopiarArquivo(EndDwl, EndDirPlayer, "BG.png", 1) = 1 Then

            End If
        End If
        Dim MsgErro As String = ""
        ' Only this copy passes MsgErro by reference, so only here the exception text is appended
        ' to the label.
        If CopiarArquivo(EndDwl, EndDirPlayer, "redb.rdb", 1, MsgErro) = 1 Then
            Label2.Text = "Não foi possível atualizar o redb.rdb. O atualizador tentará novamente em instantes - " + MsgErro
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        ' Files are copied in a fixed order and the first failure stops the run. Files already
        ' copied stay replaced, and the retry starts again from the download.
        If CopiarArquivo(EndDwl, EndDirPlayer, "reie0.rdb", 1) = 1 Then
            Label2.Text = "Não foi possível atualizar o reie0.rdb. O atualizador tentará novamente em instantes."
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        If CopiarArquivo(EndDwl, EndDirPlayer, "reie1.rdb", 1) = 1 Then
            Label2.Text = "Não foi possível atualizar o reie1.rdb. O atualizador tentará novamente em instantes."
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        If CopiarArquivo(EndDwl, EndDirPlayer, "reie2.rdb", 1) = 1 Then
            Label2.Text = "Não foi possível atualizar o reie2.rdb. O atualizador tentará novamente em instantes."
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        If CopiarArquivo(EndDwl, EndDirPlayer, "ritmo.ini", 1) = 1 Then
            Label2.Text = "Não foi possível atualizar o ritmo.ini. O atualizador tentará novamente em instantes."
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        If CopiarArquivo(EndDwl, EndDirPlayer, "config.ini", 1) = 1 Then
            Label2.Text = "Não foi possível atualizar o config.ini. O atualizador tentará novamente em instantes."
            EnviarErro(AutSerial, Label2.Text)
            Return 0
        End If
        OpConcluido = True
        Me.Close()
        Return 1
    End Function
    ''' <summary>
    ''' Opens the SQL Server connection from My.Settings.ConexaoAtualizacao and sets Status to 1,
    ''' with the server's current time, on rows for SerialAtu whose Status is still 0. A Nothing
    ''' SerialAtu is sent as an empty string. Returns 0 if connecting or executing throws. Otherwise
    ''' it returns 1, even when no row matched. The Finally block closes the connection on both
    ''' paths.
    ''' </summary>
    Public Function MarcarAtu() As Integer
        Dim cn As New SqlConnection
        Dim Prog, Mensagem As String, cm As SqlCommand
        Try
            cn.ConnectionString = My.Settings.ConexaoAtualizacao
            cn.Open()
        Catch ex As Exception
            Return 0
        End Try
        Prog = "UPDATE [Atualizacao] SET [Status] = 1, [Atu] = getdate() WHERE Serial = @Serial AND Status = 0;"
        Try
            cm = New SqlClient.SqlCommand(Prog, cn)
            cm.Parameters.AddWithValue("@Serial", If(SerialAtu, ""))
            cm.ExecuteNonQuery()
        Catch ex As Exception
            Return 0
        Finally
            cn.Close()
        End Try
        Return 1
    End Function
    ''' <summary>
    ''' Reads the misc row with Codigo 1 from radioesfera.mdb in the player directory and returns
    ''' its Serial. If several rows come back, the last one read wins. Returns an empty string when
    ''' there is no row or the query throws. Conn.Open sits outside the Try, so a failure to open
    ''' reaches the caller. EndDirPlayer is concatenated directly, so it must already end with a
    ''' backslash.
    ''' </summary>
    Public Function GetSerial()
        Dim Conn As New System.Data.OleDb.OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & EndDirPlayer & "radioesfera.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>;")
        Dim cm As System.Data.OleDb.OleDbCommand
        Dim ds As System.Data.OleDb.OleDbDataReader, Prog, strSql, Serial As String
        Dim Erro, tDate As String
        Conn.Open()
        Prog = "Select Codigo, Serial, Chave, Computador from misc where Codigo = 1;"
        Serial = ""
        Try
            cm = New System.Data.OleDb.OleDbCommand(Prog, Conn)
            ds = cm.ExecuteReader
            If ds.HasRows = True Then
                While ds.Read
                    Serial = ds("Serial")
                End While
            End If
            ds.Close()
        Catch ex As Exception
        End Try
        Conn.Close()
        Return Serial
    End Function
    Public Function FazerDwl() As Integer
        Try
            ' Each .rea file on the server is saved under an .exe name. The first failed download
            ' returns 0, and files fetched before it remain in the folder.
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/atuesfera/esferaplayer.rea", EndDwl & "\Nordevo Player.exe")
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/atuesfera/jaltavio.rea", EndDwl & "\JaltaVio.exe")
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/atuesfera/radioesferaie.rea", EndDwl & "\RadioNordevoIE.exe")
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function FazerDwlIE() As Integer
        Try
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/atuesfera/radioesferaie.rea", EndDwl & "\RadioNordevoIE.exe")
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function FazerDwlTags() As Integer
        ' The first four characters of AutSerial pick the per-client folder on the server. For
        ' example, "ABCD1234" gives "ABCD". A shorter serial is used whole.
        Dim Nome As String = Mid(AutSerial, 1, 4)
        Try
            ' All six files must download; any exception returns 0.
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/tags/" + Nome + "/redb.rdb", EndDwl & "\redb.rdb")
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/tags/" + Nome + "/reie0.rdb", EndDwl & "\reie0.rdb")
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/tags/" + Nome + "/reie1.rdb", EndDwl & "\reie1.rdb")
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/tags/" + Nome + "/reie2.rdb", EndDwl & "\reie2.rdb")
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/tags/" + Nome + "/config.ini", EndDwl & "\config.ini")
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/tags/" + Nome + "/ritmo.ini", EndDwl & "\ritmo.ini")
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function FazerDwlBG() As Integer
        Dim Nome As String = Mid(AutSerial, 1, 4)
        Try
            My.Computer.Network.DownloadFile("http://www.updates.example/atu/misc/tags/" + Nome + "/BG.png", EndDwl & "\BG.png")
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Copies EndVideoFundo into BackUp\Fundo under the player directory, overwriting existing
    ''' files. Returns 0 if the source is missing, the backup folder cannot be created, or the copy
    ''' throws.
    ''' </summary>
    Public Function BackUpVinhetas() As Integer
        Dim tEnd1, tEnd2 As String
        tEnd1 = EndVideoFundo
        tEnd2 = EndDirPlayer + "\BackUp\Fundo"
        If My.Computer.FileSystem.DirectoryExists(tEnd1) = False Then
            Return 0
        End If
        If CriarDir(tEnd2) = 0 Then
            Return 0
        End If
        Try
            CopyDirectory(tEnd1, tEnd2, True)
            Return 1
        Catch ex As Exception
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Copies the download folder's contents into EndVideoFundo, creating that folder first if
    ''' needed.
    ''' </summary>
    Public Function CopiarVinhetas() As Integer
        Dim tEnd1, tEnd2 As String
        tEnd1 = EndVideoFundo
        tEnd2 = EndDwl
        If My.Computer.FileSystem.DirectoryExists(tEnd2) = False Then
            Return 0
        End If
        If CriarDir(tEnd1) = 0 Then
            Return 0
        End If
        Try
            CopyDirectory(tEnd2, tEnd1, True)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Copies the Tacocomercial subfolder's contents up into EndVideoFundo itself. The path is
    ''' built by concatenation, so EndVideoFundo must end with a backslash.
    ''' </summary>
    Public Function CopiarVideosFundo() As Integer
        Dim tEnd1, tEnd2 As String
        tEnd1 = EndVideoFundo
        tEnd2 = EndVideoFundo + "Tacocomercial\"
        If My.Computer.FileSystem.DirectoryExists(tEnd2) = False Then
            Return 0
        End If
        If CriarDir(tEnd1) = 0 Then
            Return 0
        End If
        Try
            CopyDirectory(tEnd2, tEnd1, True)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Copies files and then recurses into subfolders. Each nested call creates its own destination
    ''' level, which succeeds because the previous call already created the parent. With Overwrite
    ''' False, existing destination files are skipped rather than raising an error.
    ''' </summary>
    Public Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, Optional ByVal Overwrite As Boolean = False)
        Dim SourceDir As New System.IO.DirectoryInfo(SourcePath)
        Dim DestDir As New System.IO.DirectoryInfo(DestPath)
        ' the source directory must exist, otherwise throw an exception
        If SourceDir.Exists Then
            ' if destination SubDir's parent SubDir does not exist throw an exception
            If Not DestDir.Parent.Exists Then
                Throw New System.IO.DirectoryNotFoundException _
                    ("Destination directory does not exist: " & DestDir.Parent.FullName)
            End If

            If Not DestDir.Exists Then
                DestDir.Create()
            End If

            ' copy all the files into the new destination
            For Each File As System.IO.FileInfo In SourceDir.GetFiles
                If Overwrite Then
                    File.CopyTo(System.IO.Path.Combine(DestDir.FullName, File.Name), True)
                Else
                    If Not System.IO.File.Exists(System.IO.Path.Combine(DestDir.FullName, File.Name)) Then
                        File.CopyTo(System.IO.Path.Combine(DestDir.FullName, File.Name), False)
                    End If
                End If
            Next

            ' copy all the sub directories using recursion
            For Each SourceSubDir As System.IO.DirectoryInfo In SourceDir.GetDirectories
                CopyDirectory(SourceSubDir.FullName, _
                 System.IO.Path.Combine(DestDir.FullName, SourceSubDir.Name), Overwrite)
            Next

        Else
            Throw New System.IO.DirectoryNotFoundException _
             ("Source directory does not exist: " & SourceDir.FullName)
        End If
    End Sub
    ''' <summary>
    ''' Deletes only the top-level files, keeping vinheta.jpg and all subfolders. A missing folder
    ''' throws, which callers catch.
    ''' </summary>
    Public Sub ApagarDirectory(ByVal SourcePath As String, Optional ByVal Overwrite As Boolean = False)
        Dim SourceDir As New System.IO.DirectoryInfo(SourcePath)

        ' the source directory must exist, otherwise throw an exception
        If SourceDir.Exists Then
            For Each File As System.IO.FileInfo In SourceDir.GetFiles
                If File.Name <> "vinheta.jpg" Then
                    File.Delete()
                End If
            Next

        Else
            Throw New System.IO.DirectoryNotFoundException _
             ("Source directory does not exist: " & SourceDir.FullName)
        End If
    End Sub
    Public Function AbrirConfig() As Boolean
        Dim leitor As System.IO.StreamReader, tArq, tArq2, Linha, Coluna, CoordX, CoordY As String
        Dim Aux As Integer, Aux2 As Integer
        tArq = PastaComum + "\config.ini"
        Try
            leitor = New System.IO.StreamReader(tArq)
            Linha = leitor.ReadLine
            Linha = leitor.ReadLine
            EndDirPlayer = leitor.ReadLine
            Linha = leitor.ReadLine
            Linha = leitor.ReadLine
            Linha = Val(Linha)
            Linha = leitor.ReadLine
            Linha = leitor.ReadLine
            EndVideoFundo = leitor.ReadLine
            Linha = leitor.ReadLine
            Linha = leitor.ReadLine
            EndVideoPri = leitor.ReadLine
            leitor.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The file is loaded into a 51-slot array (indexes 0 to 50). A file of more than 51 lines
    ''' throws and returns 0 before anything is written.
    ''' </summary>
    Public Function AtuConfig() As Integer
        Dim leitor As System.IO.StreamReader, tArq, Linha, Coluna, CoordX, CoordY As String
        Dim Aux As Integer, Aux2 As Integer
        Dim Arq(50) As String
        tArq = PastaComum + "\config.ini"
        Aux = 0
        ' Abre o arquivo, para leitura.
        Try
            leitor = New System.IO.StreamReader(tArq)
            While leitor.Peek <> -1
                Arq(Aux) = leitor.ReadLine
                Aux += 1
            End While
            leitor.Close()
        Catch ex As Exception
            Return 0
        End Try
        Arq(9) = 3
        Arq(34) = 15
        If Aux < 35 Then
            Aux = 35
        End If
        Try
            Dim writer As New System.IO.StreamWriter(tArq)
            For Aux2 = 0 To Aux - 1
                writer.WriteLine(Arq(Aux2))
            Next
            writer.Close()
        Catch ex As Exception
            Return 0
        End Try
        Return 1
    End Function
    ''' <summary>
    ''' Ensures a trailing backslash and replaces a leading "#" with the drive letter of the
    ''' executable's folder. For example, "#:\Player" becomes "C:\Player\" when the program runs
    ''' from drive C. An empty string is returned unchanged.
    ''' </summary>
    Function ChecarEnds(ByVal tEnd As String) As String
        If tEnd <> "" Then
            If Mid(tEnd, Len(tEnd), 1) <> "\" Then
                tEnd = tEnd + "\"
            End If
            If Mid(tEnd, 1, 1) = "#" Then
                tEnd = Mid(My.Application.Info.DirectoryPath, 1, 1) + Mid(tEnd, 2, Len(tEnd) - 1)
            End If
        End If
        ChecarEnds = tEnd
    End Function
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The config functions read config.ini from this shared folder under the common
        ' application data path.
        PastaComum = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\Radio Nordevo"
        Timer1.Enabled = True
        Select Case OpTipoAtu
            Case 1
                Label1.Text = "Atualizando Acervo. Por Favor Aguarde..."
            Case 2
                Label1.Text = "Atualizando Player. Por Favor Aguarde..."
        End Select
    End Sub
    ''' <summary>
    ''' Returns 0 on success and 1 on failure, overwriting any existing target. Attributes are reset
    ''' to Normal so a read-only copy does not block the next overwrite. The exception text is
    ''' always placed in tMsgErro, and a message box is shown only when tTipo is 0.
    ''' </summary>
    Public Function CopiarArquivo(ByVal tEnd As String, ByVal tEnd2 As String, ByVal tArq As String, Optional ByVal tTipo As Integer = 0, Optional ByRef tMsgErro As String = "") As Integer
        Try
            Dim MyFile As New System.IO.FileInfo(System.IO.Path.Combine(tEnd, tArq))
            MyFile.CopyTo(System.IO.Path.Combine(tEnd2, tArq), True)
            IO.File.SetAttributes(IO.Path.Combine(tEnd2, tArq), IO.FileAttributes.Normal)
            Return 0
        Catch ex As Exception
            tMsgErro = ex.Message
            If tTipo = 0 Then
                MsgBox(ex.Message)
            End If
            Return 1
        End Try
    End Function
    Public Function CriarDir(ByVal tEnd As String) As Integer
        Try
            If My.Computer.FileSystem.DirectoryExists(tEnd) = False Then
                System.IO.Directory.CreateDirectory(tEnd)
            End If
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Class
