' Holds the JaltaVio tool's shared state and helpers. Form1's load sets IniPath to the shared
' settings folder and then APPPath to the dirplayer folder, and every database helper here depends
' on those two paths. The serial functions check a serial against a store code. RegistrarSerial
' stores the serial and key in a file under IniPath and in the misc table of radioesfera.mdb under
' APPPath. ZerarContagem rewrites the Logs and Contagem tables in that same database. Database
' failures are reported through EnviarErro, which logs to a remote SQL Server table.
' BuscarTextoAte and PegarDados split semicolon-separated text.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO

Module Module1
    ''' <summary>
    ''' The dirplayer folder, set by Form1.AbrirEndDirPlayer with a trailing backslash. The
    ''' connection strings append "radioesfera.mdb" directly to it, so that backslash is required.
    ''' </summary>
    Public APPPath As String
    Public PastaComum As String
    Public TempoDwl As Long
    Public AutSerial, AutChave As String
    Public AutDataLimite, AutDataLimiteTemp As Date
    Public AutMensagem As String
    Public AutLiberado, AutLiberado2 As Boolean
    Public AutSerialTemp As String
    Public AutComputador As String
    Public VHCodigoP As Long
    Public OpSenha As Boolean
    ''' <summary>
    ''' The shared settings folder, set in Form1_Load without a trailing backslash. RegistrarSerial
    ''' therefore adds "\" before the file name.
    ''' </summary>
    Public IniPath As String
    Public MusicIDAtual As Long

    ''' <summary>
    ''' Turns numeric text into a dot-decimal string for SQL, and returns "NULL" for empty or
    ''' non-numeric text. Dots count as thousands separators and the comma as the decimal mark. Val
    ''' always reads a dot as decimal, and assigning the result back to a String can bring a comma
    ''' back under the current culture, hence the second Replace. Example: "1.234,5" → "1234,5" →
    ''' "1234.5" → 1234.5 → "1234.5". Note that "3.5" becomes "35".
    ''' </summary>
    Public Function ValI(ByVal tTexto As String) As String

        If tTexto <> "" Then
            If IsNumeric(tTexto) Then
                tTexto = tTexto.Replace(".", "")
                tTexto = tTexto.Replace(",", ".")
                tTexto = Val(tTexto)
                tTexto = tTexto.Replace(",", ".")
                Return tTexto
            Else
                Return "NULL"
            End If
        Else
            Return "NULL"
        End If
    End Function

    ''' <summary>
    ''' Always gives four decimals with a dot. For example, 2.5 gives "2.5000" even under a culture
    ''' that writes "2,5000".
    ''' </summary>
    Public Function ValI4(ByVal tVal As Decimal) As String
        Dim Retorno As String
        Retorno = tVal.ToString("0.0000")
        Retorno = Retorno.Replace(",", ".")
        Return Retorno
    End Function

    ''' <summary>
    ''' Any runtime error, such as a short serial or an invalid date, jumps to L1 and returns False.
    ''' First the last character must equal the sum of the preceding digits mod 10, with dashes
    ''' skipped. Then day, month and year are derived from fixed positions and passed back through
    ''' AutDataLimiteTemp2. Finally a number built from seven other positions must rebuild
    ''' tSerialLoja in the form "NNNN-NNN".
    ''' </summary>
    Public Function DesSerial(ByVal tSerial As String, ByVal tSerialLoja As String, ByRef AutDataLimiteTemp2 As Date) As Boolean
        Dim n, ch As Integer
        Dim dia, mes, ano, ch1, ch2, ch3, ch4, chr1 As String
        Dim ch5 As Integer
        Dim chr As Long
        Dim chs As Long = 0

        On Error GoTo L1

        ' Val gives 0 for a non-digit character, so letters add nothing to the sum. Example:
        ' "12-34-5" sums 1+2+3+4 = 10, so 10 mod 10 = 0, which differs from the final 5, and the
        ' result is False.
        ch = Val(Mid(tSerial, Len(tSerial), 1))
        'Estou pegando o último digito do serial e armazenando na variável ch
        'A variável chr é uma variável temporária
        chr = Val(Mid(tSerial, Len(tSerial), 1))

        For n = 1 To Len(tSerial) - 1
            If Mid(tSerial, n, 1) <> "-" Then
                'Somando o valor de cada dígito do serial, para ver se bate
                'com o valor normal
                chs = chs + Val(Mid(tSerial, n, 1))
            End If
        Next

        ch3 = (chs Mod 10)

        If ch <> ch3 Then
            GoTo L1
        End If

        ' The digit at position 7 is an offset removed from every value derived below.
        ch5 = Val(Mid(tSerial, 7, 1))

        ch1 = Mid(tSerial, 3, 1) & Mid(tSerial, 5, 1)
        ch2 = Mid(tSerial, 8, 1) & Mid(tSerial, 10, 1)
        ch4 = Mid(tSerial, 14, 1) & Mid(tSerial, 17, 1) & Mid(tSerial, 20, 1) & Mid(tSerial, 22, 1)
        chr1 = Mid(tSerial, 2, 1) & Mid(tSerial, 4, 1) & Mid(tSerial, 9, 1) & Mid(tSerial, 13, 1)
        chr1 = chr1 & Mid(tSerial, 16, 1) & Mid(tSerial, 19, 1) & Mid(tSerial, 21, 1)


        chr = Val(Mid(tSerialLoja, 1, 4)) * 1000

        chr = chr + Val(Mid(tSerialLoja, 6, 3))

        'Somando ch5 mais 4 vezes
        chr = chr + (ch5)
        chr = chr + (ch5 * 10)
        chr = chr + (ch5 * 1000)
        chr = chr + (ch5 * 100000)

        chr = Val(chr1) - 1000001

        'Dividindo o chr por 2 para achar o valor da data da instalação
        chr = chr / 2

        chr = chr - 317492

        'Removendo os valores considerando o ch5
        chr = chr - (ch5)
        chr = chr - (ch5 * 10)
        chr = chr - (ch5 * 1000)
        chr = chr - (ch5 * 100000)

        ' Each value is divided, then the offset is removed. Example: day digits "24" with offset
        ' 2 give 24 / 2 = 12, then 12 − 2 = 10.
        ch1 = Val(ch1) / 2
        dia = CStr(ch1 - ch5)
        ch2 = Val(ch2) / 4
        mes = CStr(ch2 - ch5)
        ch4 = Val(ch4) / 3
        ano = CStr(ch4 - ch5 - (ch5 * 100))

        ' CDate reads the date in the current culture's order. An impossible date raises an error
        ' and returns False. The date is assigned before the store-code check, so the caller's
        ' variable can change even when the result is False.
        AutDataLimiteTemp2 = CDate(dia & "/" & mes & "/" & ano)

        Dim chavebanco As String

        ' The number is split into its first four digits, a dash, and the next three. For example,
        ' 1234567 gives "1234-567", which must equal tSerialLoja exactly.
        chavebanco = chr
        chavebanco = Mid(chavebanco, 1, 4) & "-" & Mid(chavebanco, 5, 3)

        If chavebanco <> tSerialLoja Then
            GoTo L1
        End If

        Return True

L1:
        Return False


    End Function

    ''' <summary>
    ''' Runs the same checks as DesSerial, but the derived date stays local and is discarded. Only
    ''' the True/False result reaches the caller.
    ''' </summary>
    Public Function DesSerial2(ByVal tSerial As String, ByVal tSerialLoja As String) As Boolean
        Dim n, ch As Integer
        Dim dia, mes, ano, ch1, ch2, ch3, ch4, chr1 As String
        Dim ch5 As Integer
        Dim chr As Long
        Dim chs As Long = 0
        Dim AutDataLimiteTemp2 As Date

        On Error GoTo L1

        ch = Val(Mid(tSerial, Len(tSerial), 1))
        'Estou pegando o último digito do serial e armazenando na variável ch
        'A variável chr é uma variável temporária
        chr = Val(Mid(tSerial, Len(tSerial), 1))

        For n = 1 To Len(tSerial) - 1
            If Mid(tSerial, n, 1) <> "-" Then
                'Somando o valor de cada dígito do serial, para ver se bate
                'com o valor normal
                chs = chs + Val(Mid(tSerial, n, 1))
            End If
        Next

        ch3 = (chs Mod 10)

        If ch <> ch3 Then
            GoTo L1
        End If

        ch5 = Val(Mid(tSerial, 7, 1))

        ch1 = Mid(tSerial, 3, 1) & Mid(tSerial, 5, 1)
        ch2 = Mid(tSerial, 8, 1) & Mid(tSerial, 10, 1)
        ch4 = Mid(tSerial, 14, 1) & Mid(tSerial, 17, 1) & Mid(tSerial, 20, 1) & Mid(tSerial, 22, 1)
        chr1 = Mid(tSerial, 2, 1) & Mid(tSerial, 4, 1) & Mid(tSerial, 9, 1) & Mid(tSerial, 13, 1)
        chr1 = chr1 & Mid(tSerial, 16, 1) & Mid(tSerial, 19, 1) & Mid(tSerial, 21, 1)


        chr = Val(Mid(tSerialLoja, 1, 4)) * 1000

        chr = chr + Val(Mid(tSerialLoja, 6, 3))

        'Somando ch5 mais 4 vezes
        chr = chr + (ch5)
        chr = chr + (ch5 * 10)
        chr = chr + (ch5 * 1000)
        chr = chr + (ch5 * 100000)

        chr = Val(chr1) - 1000001

        'Dividindo o chr por 2 para achar o valor da data da instalação
        chr = chr / 2

        chr = chr - 317492

        'Removendo os valores considerando o ch5
        chr = chr - (ch5)
        chr = chr - (ch5 * 10)
        chr = chr - (ch5 * 1000)
        chr = chr - (ch5 * 100000)

        ch1 = Val(ch1) / 2
        dia = CStr(ch1 - ch5)
        ch2 = Val(ch2) / 4
        mes = CStr(ch2 - ch5)
        ch4 = Val(ch4) / 3
        ano = CStr(ch4 - ch5 - (ch5 * 100))

        AutDataLimiteTemp2 = CDate(dia & "/" & mes & "/" & ano)

        Dim chavebanco As String

        chavebanco = chr
        chavebanco = Mid(chavebanco, 1, 4) & "-" & Mid(chavebanco, 5, 3)

        If chavebanco <> tSerialLoja Then
            GoTo L1
        End If

        Return True

L1:
        Return False


    End Function

    ''' <summary>
    ''' Each character becomes its Asc code padded to five digits. For example, "AB" gives
    ''' "0006500066", so the output is always five times the input length.
    ''' </summary>
    Public Function CriptografarStr(ByVal tTexto As String) As String
        Dim n As Long
        Dim tTextoFim As String = ""

        For n = 1 To Len(tTexto)
            tTextoFim &= Format(Asc(Mid(tTexto, n, 1)), "00000")
        Next
        Return tTextoFim
    End Function

    ''' <summary>
    ''' Returns 1 on success and 0 if the database cannot be opened or the Logs update fails. tMsg
    ''' carries the text shown to the user. A failure deleting Contagem is only reported, and the
    ''' function still returns 1.
    ''' </summary>
    Public Function ZerarContagem(ByRef tMsg As String) As Integer
        'Seleciona todas as contagens e zera
        Dim ErroObjConexaoBanco As Exception
        Dim ObjConexaoBanco As OleDbConnection
        Dim ObjCommand As OleDbCommand
        Dim CommandSQLBanco As String
        Dim ErroObjCommand As Exception

        Try
            ObjConexaoBanco = New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;" & _
                      "Data Source=" & APPPath & "radioesfera.mdb;" & _
                      "Jet OLEDB:Database Password=<db-password>;")
            ObjConexaoBanco.Open()
        Catch ErroObjConexaoBanco
            tMsg = "Não foi possivel abrir o banco de dados"
            Call EnviarErro(AutSerial, "Zerar Contagem - " & tMsg & " > " & ErroObjConexaoBanco.Message)
            Return 0
        End Try

        ' Flags every log row with a positive Codigo as Especial.
        CommandSQLBanco = "Update Logs SET [Especial] = 1 where Codigo > 0;"

        Try
            ObjCommand = New OleDbCommand(CommandSQLBanco, ObjConexaoBanco)
            ObjCommand.ExecuteNonQuery()
        Catch ErroObjCommand
            tMsg = "Erro ao autenticar no banco de dados"
            Call EnviarErro(AutSerial, "Zerar Contagem - Logs: " & tMsg & " > " & ErroObjCommand.Message)
            ' The connection is already open at this point, so it is closed before returning.
            ObjConexaoBanco.Close()
            Return 0
        End Try

        Try
            CommandSQLBanco = "DELETE from Contagem where Contagem > 0;"
            ObjCommand = New OleDbCommand(CommandSQLBanco, ObjConexaoBanco)
            ObjCommand.ExecuteNonQuery()
        Catch ErroObjCommand2 As Exception
            Call EnviarErro(AutSerial, "Zerar Contagem - Deletar contagem > " & ErroObjCommand2.Message)
        End Try

        tMsg = "Autenticação Concluída com Sucesso. Clique em Fechar e reinicie o player"

        ObjConexaoBanco.Close()

        Return 1
    End Function

    ''' <summary>
    ''' Writes the encoded serial and key to radioesfera.red, then updates or inserts row Codigo = 1
    ''' in misc. The Integer result holds Boolean values (True is -1), and the final If maps any
    ''' nonzero value to 1.
    ''' </summary>
    Public Function RegistrarSerial(ByVal tSerial As String, ByVal tChave As String) As Integer
        Dim arquivo, CommandSQLBanco As String
        Dim Escr As StreamWriter
        Dim ErroObjConexaoBanco As Exception
        Dim ObjConexaoBanco As OleDbConnection
        Dim ObjDataReader As OleDbDataReader
        Dim ObjCommand As OleDbCommand
        Dim ErroObjCommand As Exception

        RegistrarSerial = True

        arquivo = IniPath & "\radioesfera.red"

        'Salva o serial no arquivo ini
        Try
            ' This StreamWriter constructor overwrites an existing radioesfera.red. Line one holds
            ' the serial and line two the key, both encoded by CriptografarStr.
            Escr = New StreamWriter(arquivo)
            Escr.WriteLine(CriptografarStr(tSerial))
            Escr.WriteLine(CriptografarStr(tChave))
            Escr.Close()
        Catch ErroEscrArquivoIni As Exception
            Call EnviarErro(tSerial, "Registrar Serial - Erro registrar em arquivo")
            RegistrarSerial = False
        End Try

        'Salva serial no banco de dados
        Try
            ObjConexaoBanco = New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;" & _
                      "Data Source=" & APPPath & "radioesfera.mdb;" & _
                      "Jet OLEDB:Database Password=<db-password>;")
            ObjConexaoBanco.Open()

            CommandSQLBanco = "Select Codigo, Serial, Chave, Computador from misc where Codigo = 1;"

            ObjCommand = New OleDbCommand(CommandSQLBanco, ObjConexaoBanco)
            ObjDataReader = ObjCommand.ExecuteReader()

            ' An existing row 1 only gets its serial and key replaced. A new row also gets a
            ' random Computador value.
            If ObjDataReader.HasRows Then
                'Atualiza Serial
                CommandSQLBanco = "Update misc SET [Serial] = ?, [Chave] = ? where Codigo = 1;"

                Try
                    ObjCommand = New OleDbCommand(CommandSQLBanco, ObjConexaoBanco)
                    ' OleDb binds "?" placeholders by position, so the parameters must be added in
                    ' Serial, Chave order. A Nothing value is sent as an empty string.
                    ObjCommand.Parameters.AddWithValue("@Serial", If(tSerial, ""))
                    ObjCommand.Parameters.AddWithValue("@Chave", If(tChave, ""))
                    ObjCommand.ExecuteNonQuery()

                    RegistrarSerial = True
                Catch ErroObjCommand
                    Call EnviarErro(tSerial, "Registrar Serial - Erro ao autenticar no banco de dados")
                End Try
            Else
                ' The upper bound of Random.Next is exclusive, so the value falls between 1000000
                ' and 9999998. It is also kept in AutComputador.
                Dim rnd As New Random
                'Cria um número pseudo-randômico entre 1000000 e 9999999
                Dim numRandom As Integer = rnd.Next(1000000, 9999999)

                AutComputador = CStr(numRandom)
                ' The value is inserted as a literal rather than a parameter; it contains digits
                ' only.
                CommandSQLBanco = "Insert into misc (Codigo, Serial, Chave, Computador) values (1, ?, ?, " & AutComputador & ");"

                Try
                    ObjCommand = New OleDbCommand(CommandSQLBanco, ObjConexaoBanco)
                    ObjCommand.Parameters.AddWithValue("@Serial", If(tSerial, ""))
                    ObjCommand.Parameters.AddWithValue("@Chave", If(tChave, ""))
                    ObjCommand.ExecuteNonQuery()

                    RegistrarSerial = True
                Catch ErroObjCommand
                    RegistrarSerial = False
                    Call EnviarErro(tSerial, "Registrar Serial - Erro ao incluir registro no banco de dados")
                End Try
            End If

        Catch ErroObjConexaoBanco
            RegistrarSerial = False
            Call EnviarErro(tSerial, "Registrar Serial - Erro no banco de dados")
        End Try

        If RegistrarSerial Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Logs an error row with the server's time. The text is cut to 250 characters and apostrophes
    ''' are removed first. Failures to connect or insert are swallowed, and the function always
    ''' returns 1, so callers cannot tell whether the log was written.
    ''' </summary>
    Public Function EnviarErro(ByVal tSerial As String, ByVal tErro As String) As Integer
        Dim ConnectionDB As New SqlConnection
        Dim CommandSQLBanco As String
        Dim ObjSqlCommand As SqlCommand

        If Len(tErro) > 250 Then
            Try
                tErro = Mid(tErro, 1, 250)
            Catch Ex As Exception

            End Try
        End If

        tErro = tErro.Replace("'", "")

        Try
            ConnectionDB.ConnectionString = My.Settings.ConexaoLogsErro
            ConnectionDB.Open()

            CommandSQLBanco = "Insert into LogsErro (Data, Serial, Erro) values (getdate(), @Serial, @Erro);"
            ObjSqlCommand = New SqlCommand(CommandSQLBanco, ConnectionDB)
            ObjSqlCommand.Parameters.AddWithValue("@Serial", If(tSerial, ""))
            ObjSqlCommand.Parameters.AddWithValue("@Erro", tErro)
            ObjSqlCommand.ExecuteNonQuery()

            ConnectionDB.Close()

        Catch ErrGravarObs As Exception
            ConnectionDB.Close()
        End Try


        Return 1

    End Function

    ''' <summary>
    ''' Works like EnviarErro but writes to the LogsErroDwlMusica table.
    ''' </summary>
    Public Function EnviarErroDwlMusica(ByVal tSerial As String, ByVal tErro As String) As Integer
        Dim ConnectionDB As New SqlConnection
        Dim CommandSQLBanco As String
        Dim ObjSqlCommand As SqlCommand

        If Len(tErro) > 250 Then
            Try
                tErro = Mid(tErro, 1, 250)
            Catch Ex As Exception

            End Try
        End If

        tErro = tErro.Replace("'", "")

        Try
            ConnectionDB.ConnectionString = My.Settings.ConexaoLogsErro
            ConnectionDB.Open()

            CommandSQLBanco = "Insert into LogsErroDwlMusica (Data, Serial, Erro) values (getdate(), @Serial, @Erro);"
            ObjSqlCommand = New SqlCommand(CommandSQLBanco, ConnectionDB)
            ObjSqlCommand.Parameters.AddWithValue("@Serial", If(tSerial, ""))
            ObjSqlCommand.Parameters.AddWithValue("@Erro", tErro)
            ObjSqlCommand.ExecuteNonQuery()

            ConnectionDB.Close()

        Catch ErrGravarObs As Exception
            ConnectionDB.Close()
        End Try


        Return 1

    End Function

    ''' <summary>
    ''' Fills up to five output fields with successive ";"-terminated pieces of tDados. Pieces
    ''' beyond the fifth are read but discarded. It returns False at the first empty piece, leaving
    ''' earlier outputs set. Example: "a;b;c;" with tNumReg 3 gives a, b, c and True. "a;b" with
    ''' tNumReg 2 gives False, because the last piece has no closing ";".
    ''' </summary>
    Public Function PegarDados(ByVal tDados As String, ByRef tDado1 As String, ByRef tDado2 As String, ByRef tDado3 As String, ByRef tDado4 As String, ByRef tDado5 As String, ByVal tNumReg As Integer) As Boolean
        'Esta função pega vários dados de uma string, é util para se pegar dados de um paremetro.
        Dim x, n As Integer
        Dim tRet As String

        ' BuscarTextoAte advances x past each delimiter, so every pass of the loop reads the next
        ' piece.
        x = 1
        For n = 1 To tNumReg
            tRet = BuscarTextoAte(tDados, x, ";")
            If tRet = "" Then
                Return False
            Else
                Select Case n
                    Case 1
                        tDado1 = tRet
                    Case 2
                        tDado2 = tRet
                    Case 3
                        tDado3 = tRet
                    Case 4
                        tDado4 = tRet
                    Case 5
                        tDado5 = tRet
                End Select
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Returns the text from Pos up to the next tFim and moves Pos just past that delimiter. Pos
    ''' values of zero or below are treated as 1. Example: in "ab;cd;" starting at 1, the first call
    ''' gives "ab" with Pos 4, and the second gives "cd" with Pos 7.
    ''' </summary>
    Public Function BuscarTextoAte(ByRef tTexto As String, ByRef Pos As Long, ByVal tFim As String) As String
        Dim retorno As String = ""
        Dim py As Long
        Dim n, n2 As Long
        Dim ch As Boolean

        If Pos <= 0 Then
            Pos = 1
        End If

        'Pegar texto ate o final
        py = Pos
        ch = False
        For n = Pos To Len(tTexto)
            If Mid(tTexto, n, Len(tFim)) = tFim Then
                n2 = n
                n = n + Len(tFim) - 1
                retorno = Mid(tTexto, py, n2 - py)
                ch = True
                Pos = n + 1
                ' Pushing n past the end stops the For loop after the first match.
                n = Len(tTexto) + 1
            End If
        Next

        If Not ch Then
            ' With no delimiter found, the result is "" and Pos points at the last character, so a
            ' repeated call also finds nothing.
            Pos = Len(tTexto)
        End If

        Return retorno

    End Function

    Public ReadOnly Property ConexaoServidor As String
        Get
            Return My.Settings.ConexaoServidor
        End Get
    End Property

End Module
