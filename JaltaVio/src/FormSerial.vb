Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class FormSerial
    ''' <summary>
    ''' Closing raises FormClosed, whose handler below disposes the form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Registration counts only if both the encrypted file and the misc table are written. Only
    ''' then are the shared AutSerial, AutChave, AutDataLimite and AutLiberado values set and the
    ''' form closed. Any failure leaves them unchanged and the form open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DataLimiteDes As Date
        Dim OpRegED As Boolean = False
        Dim OpRegMDB As Boolean = False

        ' DesSerial checks the key against the serial, and DataLimiteDes is then read as the
        ' expiry. A False result and an expiry earlier than the current moment both give the same
        ' rejection.
        If DesSerial(Serial2.Text, Serial1.Text, DataLimiteDes) = False Then
            MsgBox("Autenticação inválida")
            Exit Sub
        Else
            If DataLimiteDes < Now Then
                MsgBox("Autenticação inválida")
                Exit Sub
            Else
                ' The remote check runs only while Serial1 is editable, meaning a new serial or
                ' one unlocked through ButtonSerial. A serial restored locked on load skips
                ' straight to the local saves.
                If Serial1.Enabled = True Then
                    ' This flag is reset so that only a successful insert lets registration
                    ' continue. A serial already in the remote table, a failed insert or a failed
                    ' connection all leave it False, show Ativacao and stop with "Ativação
                    ' necessária".
                    AutLiberado2 = False
                    Dim SQLConnSrv As New SqlConnection

                    Dim CmdSerialSrv As String
                    Dim CmdSerialSrv2 As SqlCommand
                    Dim ReadSerialSrv As SqlDataReader

                    ' Nothing in this method enables Button1 again, so it stays disabled even on
                    ' the early exit below.
                    Button1.Enabled = False
                    AutSerialTemp = Serial1.Text

                    Try
                        SQLConnSrv.ConnectionString = "Network Library=DBMSSOCN;Data Source=203.0.113.10,1433;Initial Catalog=telterel;User ID=telterel;Password=YOUR_DB_PASSWORD"
                        SQLConnSrv.Open()

                        CmdSerialSrv = "Select * from Serial where Serial=@Serial;"
                        CmdSerialSrv2 = New SqlCommand(CmdSerialSrv, SQLConnSrv)
                        CmdSerialSrv2.Parameters.AddWithValue("@Serial", Serial1.Text)
                        ReadSerialSrv = CmdSerialSrv2.ExecuteReader

                        ' A row for this serial means it has already been registered, so it cannot
                        ' be claimed again here.
                        If ReadSerialSrv.HasRows = True Then
                            ReadSerialSrv.Close()
                            Ativacao.ShowDialog()
                        Else
                            ' getdate() stamps DataIni with the server's clock, not the local one.
                            CmdSerialSrv = "Insert into Serial (Serial, DataIni) values (@Serial, getdate());"
                            ' The reader is closed before the insert because the connection cannot
                            ' run another command while a reader is still open on it.
                            ReadSerialSrv.Close()
                            Try
                                CmdSerialSrv2 = New SqlCommand(CmdSerialSrv, SQLConnSrv)
                                CmdSerialSrv2.Parameters.AddWithValue("@Serial", Serial1.Text)
                                CmdSerialSrv2.ExecuteNonQuery()
                                AutLiberado2 = True
                            Catch ex As Exception
                                AutLiberado2 = False
                                Ativacao.ShowDialog()
                            End Try

                        End If

                    Catch ex As Exception
                        Ativacao.ShowDialog()
                    End Try

                    If AutLiberado2 = False Then
                        MsgBox("Ativação necessária")
                        Exit Sub
                    End If

                End If
                ' The serial goes on the first line and the key on the second, each passed through
                ' CriptografarStr. A write error only shows a message and leaves OpRegED False,
                ' and the database step still runs.
                Dim FilePath As String = IniPath & "\radioesfera.red"
                Dim sw As System.IO.StreamWriter

                Try
                    sw = New System.IO.StreamWriter(FilePath)
                    sw.WriteLine(CriptografarStr(Serial1.Text))
                    sw.WriteLine(CriptografarStr(Serial2.Text))
                    sw.Close()
                    OpRegED = True
                Catch ex As Exception
                    MsgBox("Erro ao autenticar em arquivo - " & ex.Message.ToString)
                End Try

                ' The open call is outside every Try, so a failure here escapes the click handler
                ' itself.
                Dim SQLConn As New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & APPPath & "radioesfera.mdb;" & _
                           "Jet OLEDB:Database Password=YOUR_MDB_PASSWORD;")
                SQLConn.Open()

                ' The misc table keeps a single row with Codigo = 1. If that row exists it is
                ' updated, otherwise it is inserted along with a new Computador value. Serial and
                ' key are stored here as entered, not encrypted.
                Dim CmdSerial As String = "Select Codigo, Serial, Chave, Computador from misc where Codigo = 1;"
                Dim CmdSerial2 As OleDbCommand
                Dim ReadSerial As OleDbDataReader
                Try
                    CmdSerial2 = New OleDbCommand(CmdSerial, SQLConn)
                    ReadSerial = CmdSerial2.ExecuteReader

                    If ReadSerial.HasRows = True Then
                        ' OleDb binds ? placeholders by position and ignores parameter names, so
                        ' the order of the AddWithValue calls must match the SQL.
                        CmdSerial = "Update misc SET [Serial] = ?, [Chave] = ? where Codigo = 1;"
                        Try
                            CmdSerial2 = New OleDbCommand(CmdSerial, SQLConn)
                            CmdSerial2.Parameters.AddWithValue("@Serial", Serial1.Text)
                            CmdSerial2.Parameters.AddWithValue("@Chave", Serial2.Text)
                            CmdSerial2.ExecuteNonQuery()
                            OpRegMDB = True
                        Catch ex As Exception
                            MsgBox("Erro ao autenticar no banco de dados")
                        End Try
                    Else

                        Dim MyRandom As Random = New Random
                        Dim DiaRan As Integer = MyRandom.Next(1000, 9999)

                        ' The value is built from month, day, second and the random number. For
                        ' example, March 7 at second 5 with DiaRan 4821 gives "0307054821", and
                        ' Val turns it into 307054821 with the leading zero dropped.
                        Dim AutComputadorStr As String = Format(Now.Month, "00") & Format(Now.Day, "00") & Format(Now.Second, "00") & DiaRan

                        Try
                            AutComputador = Val(AutComputadorStr)
                        Catch ex As Exception
                            DiaRan = MyRandom.Next(1000000, 9999999)
                            AutComputador = DiaRan
                        End Try

                        ' Computador is placed directly in the SQL text, while serial and key are
                        ' bound by position.
                        CmdSerial = "Insert into misc (Codigo, Serial, Chave, Computador) values (1, ?, ?," & AutComputador & ");"
                        Try
                            CmdSerial2 = New OleDbCommand(CmdSerial, SQLConn)
                            CmdSerial2.Parameters.AddWithValue("@Serial", Serial1.Text)
                            CmdSerial2.Parameters.AddWithValue("@Chave", Serial2.Text)
                            CmdSerial2.ExecuteNonQuery()
                            OpRegMDB = True
                        Catch ex As Exception
                            MsgBox("Erro ao autenticar no banco de dados")
                        End Try
                    End If
                Catch ex As Exception
                    MsgBox("Erro ao autenticar no banco de dados")
                End Try

            End If
        End If

        If OpRegMDB = True And OpRegED = True Then
            AutSerial = Serial1.Text
            AutChave = Serial2.Text
            AutDataLimite = DataLimiteDes
            AutLiberado = True
            MsgBox("Nordevo Player autenticado com sucesso. Data Expiração: " & AutDataLimite)
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Once disposed, the form must be recreated before it is used again, so Load re-reads
    ''' AutMensagem and AutSerial each time.
    ''' </summary>
    Private Sub FormSerial_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub FormSerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.Text = AutMensagem
        ' A stored serial is shown locked, and ButtonSerial is the only way to make it editable.
        If AutSerial <> "" Then
            Serial1.Text = AutSerial
            Serial1.Enabled = False
            ButtonSerial.Enabled = True
        Else
            Serial1.Enabled = True
            ButtonSerial.Enabled = False
        End If
    End Sub

    Private Sub ButtonSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSerial.Click
        If Serial1.Enabled = True Then
            Exit Sub
        Else
            ' OpSenha is cleared first so that a True left over from an earlier prompt cannot
            ' unlock the field. Only FormSenha setting it True enables Serial1.
            OpSenha = False
            FormSenha.ShowDialog()
            If OpSenha = True Then
                Serial1.Enabled = True
            End If
        End If
    End Sub
End Class
