' Activates the application from a serial (Serial1) and key (Serial2). DesSerial and the
' AutDataLimiteTemp expiry must both pass first. When the serial field is editable, the serial is
' registered in a remote SQL Server Serial table, with the Ativacao dialog as fallback. A machine
' number is then generated and written with the serial and key, encrypted, to a file under
' IniPath. Only after that write succeeds are the temporary values copied into the global Aut*
' state. Load decides whether the database step runs by locking or unlocking Serial1.
Imports System.IO
Imports System.Data.SqlClient


Public Class FormSerial

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim AutenticacaoLocal As Boolean = False
        Dim AutenticacaoNet As Boolean = False
        Dim Arquivo As String
        Dim Arq As StreamWriter
        Dim objR As Random
        Dim numa As Integer
        Dim ss As String

        Dim MYSQL As SqlConnection
        Dim MYREADER As SqlDataReader
        Dim MYCMD As SqlCommand
        Dim CXTMP As String

        If Not DesSerial(Serial2.Text, Serial1.Text) Then
            MsgBox("Autenticação inválida")
            Exit Sub
        End If
        ' An expired AutDataLimiteTemp is rejected with the same message as a bad serial/key pair.
        If AutDataLimiteTemp < Now Then
            MsgBox("Autenticação inválida")
            Exit Sub
        End If

        ' Serial1 is disabled only when Load found a stored AutSerial, so re-authenticating skips
        ' database registration.
        If Serial1.Enabled = True Then
            AutLiberado2 = False
            MYSQL = New SqlClient.SqlConnection
            Button1.Enabled = False
            AutSerialTemp = Serial1.Text
            Try
                MYSQL.ConnectionString = "Network Library=DBMSSOCN;Data Source=203.0.113.10,1433;Initial Catalog=radioesfera;User ID=radioesfera;Password=YOUR_DB_PASSWORD"
                MYSQL.Open()
                CXTMP = "Select * from Serial where Serial=@Serial;"
                MYCMD = New SqlClient.SqlCommand(CXTMP, MYSQL)
                MYCMD.Parameters.AddWithValue("@Serial", Serial1.Text)
                MYREADER = MYCMD.ExecuteReader()
                ' A matching row means the serial is already registered, so the insert is skipped
                ' and the Ativacao dialog decides instead.
                If MYREADER.HasRows = True Then
                    MYREADER.Close()
                    Ativacao.ShowDialog()
                Else
                    CXTMP = "Insert into Serial (Serial, DataIni) values (@Serial, getdate());"
                    MYREADER.Close()
                    Try
                        MYCMD = New SqlClient.SqlCommand(CXTMP, MYSQL)
                        MYCMD.Parameters.AddWithValue("@Serial", Serial1.Text)
                        MYCMD.ExecuteNonQuery()
                        ' Only a successful insert of a new serial sets AutLiberado2 here; every
                        ' other path relies on Ativacao.
                        AutLiberado2 = True
                    Catch ex As Exception
                        AutLiberado2 = False
                        Ativacao.ShowDialog()
                    End Try
                End If
            Catch ex As Exception
                Ativacao.ShowDialog()
            End Try
            ' Stops before any file is written if activation was not granted.
            If AutLiberado2 = False Then
                MsgBox("Ativação necessária")
                Exit Sub
            End If
        End If
        objR = New Random
        numa = objR.Next(1000, 9999)
        ' Month, day, second and a random four digits: March 7, second 5, numa 4821 gives
        ' "0307054821", so Val yields 307054821.
        ss = Format(Now.Month, "00") & Format(Now.Day, "00") & Format(Now.Second, "00") & CStr(numa)
        Try
            AutComputador = Val(ss)
        Catch ex As Exception
            numa = objR.Next(1000000, 9999999)
            AutComputador = numa
        End Try
        ' The file holds three encrypted lines in a fixed order: serial, key, machine number.
        Arquivo = IniPath & "\radioesfera.red"
        Try
            Arq = New StreamWriter(Arquivo)
            Arq.WriteLine(CriptografarStr(Serial1.Text))
            Arq.WriteLine(CriptografarStr(Serial2.Text))
            Arq.WriteLine(CriptografarStr(CStr(AutComputador)))
            Arq.Close()
            ' A write failure leaves this False, so the success block below is skipped with no
            ' message.
            AutenticacaoLocal = True
        Catch ex As Exception
        End Try
        ' Set unconditionally, so only the local file write decides success.
        AutenticacaoNet = True
        If AutenticacaoNet = True And AutenticacaoLocal = True Then
            FazerBackUpBanco(1)
            AutSerial = Serial1.Text
            AutChave = Serial2.Text
            AutDataLimite = AutDataLimiteTemp
            AutLiberado = True
            MsgBox("Nordevo Player autenticado com sucesso. Data Expiração: " & AutDataLimite)
            Me.Close()
        End If
    End Sub

    Private Sub FormSerial_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub


    Private Sub FormSerial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.Text = AutMensagem
        ' A previously stored serial is shown read-only.
        If AutSerial <> "" Then
            Serial1.Text = AutSerial
            Serial1.Enabled = False

        Else
            Serial1.Enabled = True
        End If
    End Sub


End Class
