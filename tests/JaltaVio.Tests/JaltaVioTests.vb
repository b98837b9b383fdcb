''' <summary>
''' JaltaVio through its own forms and Module1, then the rules they rest on.
''' No valid key exists here: every key below is refused, and the work behind the licence is
''' run by calling RegistrarSerial and ZerarContagem directly.
''' </summary>
Public Class JaltaVioTests
    ' Right checksum digit (2+4+6 = 12), date 01/01/2000, but its store serial decodes as "-817-492",
    ' which no store serial can be.
    Private Const ChaveSomaCerta As String = "00002-00040-06000-00002"
    Private Const ChaveSomaErrada As String = "00002-00040-06000-00003"

    <Fact> Public Sub Form1_AchaAsPastasDoPlayerEAbreAsDuasJanelas()
        Using f As New Form1
            f.Show()
            ' Showing Form1 sets IniPath to the common application data folder plus "Radio
            ' Nordevo", before any temporary folder replaces it.
            Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Radio Nordevo", IniPath)

            Dim p = NovaPasta()
            ' With the word apppath as the third line of config.ini, AbrirEndDirPlayer uses the
            ' program's own folder plus dirplayer. Any other third line is taken as the folder
            ' itself and given a trailing backslash.
            File.WriteAllLines(p & "/config.ini", {"linha1", "linha2", "apppath", "linha4"})
            f.AbrirEndDirPlayer()
            Assert.Equal(JaltaVio.My.MyProject.Application.Info.DirectoryPath & "\dirplayer\", APPPath)
            File.WriteAllLines(p & "/config.ini", {"linha1", "linha2", "D:\Nordevo\dirplayer"})
            f.AbrirEndDirPlayer()
            Assert.Equal("D:\Nordevo\dirplayer\", APPPath)

            ' Button1 and Button2 each open a modal form. With no responder, Dialogos closes each
            ' one and records its Name, so the order shows which button opened which form.
            Assert.Equal({"FormSerial", "FormAutenticacaoHora"}, Dialogos(Sub()
                                                                              f.Button1.PerformClick()
                                                                              f.Button2.PerformClick()
                                                                          End Sub))
        End Using
    End Sub

    <Fact> Public Sub FormSerialEAtivacao_RecusamChaveErradaOuVazia()
        Dim p = NovaPasta()
        ' The serial and the unlock flag are shared module state, so they are cleared to start
        ' FormSerial unregistered and with Serial1 editable.
        AutSerial = "" : AutLiberado = False
        Using f As New FormSerial
            f.Show()
            f.Serial1.Text = "1026-001"
            ' A key with a wrong checksum digit and an empty key both get the same refusal
            ' message.
            Dim textos = Dialogos(Sub()
                                      f.Serial2.Text = ChaveSomaErrada
                                      f.Button1.PerformClick()
                                      f.Serial2.Text = ""
                                      f.Button1.PerformClick()
                                  End Sub)
            Assert.Equal({"Autenticação inválida", "Autenticação inválida"}, textos)
        End Using
        Using a As New Ativacao
            AutLiberado2 = False
            a.Show()
            a.Serial2.Text = ChaveSomaErrada
            Assert.Equal({"Ativação Inválida"}, Dialogos(Sub() a.Button2.PerformClick()))
        End Using
        ' A refused key leaves no trace: neither flag is set, no radioesfera.red is written and
        ' misc gets no row.
        Assert.False(AutLiberado Or AutLiberado2)
        Assert.False(File.Exists(p & "/radioesfera.red"))
        Assert.Empty(Sql(p, "select * from misc"))
    End Sub

    <Fact> Public Sub FormSerial_SerialRegistradoSoDestravaComASenha()
        AutSerial = "1026-001"
        Using f As New FormSerial
            f.Show()
            Assert.False(f.Serial1.Enabled)
            Assert.Equal("1026-001", f.Serial1.Text)
            ' Each FormSenha is answered from this queue in order: a string is typed and confirmed
            ' with Button1, and Nothing cancels with Button2.
            Dim senhas As New Queue(Of String)({"errada", Nothing, "readmin1234"})
            Dim responder = Sub(d As Form)
                                Dim s = DirectCast(d, FormSenha)
                                Dim senha = senhas.Dequeue()
                                If senha Is Nothing Then
                                    s.Button2.PerformClick()
                                Else
                                    s.Text1.Text = senha
                                    s.Button1.PerformClick()
                                End If
                            End Sub
            ' A wrong password shows Senha Inválida and leaves Serial1 locked. The correct one on
            ' the next click unlocks it.
            Assert.Equal({"Senha Inválida"}, Dialogos(Sub() f.ButtonSerial.PerformClick(), responder))
            Assert.False(f.Serial1.Enabled)
            Dialogos(Sub() f.ButtonSerial.PerformClick(), responder)
            Assert.True(f.Serial1.Enabled)
        End Using
        AutSerial = ""
    End Sub

    <Fact> Public Sub RegistrarSerial_GravaORedEALinhaDoMisc()
        Dim p = NovaPasta()
        ' On success RegistrarSerial returns 1. It writes the encrypted serial and key as the two
        ' lines of radioesfera.red, and a misc row with id 1 and AutComputador.
        Assert.Equal(1, RegistrarSerial("1026-001", "11111-22222-33333-44444"))
        Dim computador = AutComputador
        ' The player reads the file back with its own DesCriptografarStr.
        Dim player = Assembly.LoadFrom(Path.GetFullPath(Path.Combine(PastaDosTestes(), "../../../../out/Nordevo Player.exe")))
        Dim desCriptografar = player.GetType("WindowsApplication2.Module1").GetMethod("DesCriptografarStr")
        Assert.Equal({"1026-001", "11111-22222-33333-44444"}, File.ReadAllLines(p & "/radioesfera.red").Select(Function(l) desCriptografar.Invoke(Nothing, {l})))
        Assert.Equal({"1|1026-001|11111-22222-33333-44444|" & computador}, Sql(p, "select * from misc"))

        ' Registering again replaces the misc row instead of adding one, keeping id 1, and
        ' rewrites radioesfera.red.
        Assert.Equal(1, RegistrarSerial("1026-002", "55555-66666-77777-88888"))
        Assert.Equal({"1|1026-002|55555-66666-77777-88888|" & computador}, Sql(p, "select * from misc"))
        Assert.Equal(CriptografarStr("1026-002"), File.ReadAllLines(p & "/radioesfera.red")(0))

        ' APPPath is pointed at a folder that does not exist, so the database cannot be opened and
        ' RegistrarSerial returns 0.
        APPPath = p & "\falta\"
        Assert.Equal(0, RegistrarSerial("1026-001", "11111-22222-33333-44444"))
    End Sub

    <Fact> Public Sub FormAutenticacaoHora_RecusaCodigoErradoEZerarContagemLiberaOsLogs()
        Dim p = NovaPasta()
        AutSerial = "1026-001"
        ' Two logs with Especial 0 and one Contagem row give ZerarContagem something to change.
        Sql(p, "insert into Logs (Tipo, Musica, Data, Especial) values (0, 7, '01/02/2024 10:00:00', 0), (4, 7, '01/02/2024 10:05:00', 0);" &
               "insert into Contagem (Contagem) values (3);")
        Using f As New FormAutenticacaoHora
            f.Show()
            f.Button1.PerformClick()
            f.Serial2.Text = ChaveSomaErrada
            Assert.Equal({"Autenticação Inválida"}, Dialogos(Sub() f.Button2.PerformClick()))
        End Using
        ' The wrong code must not touch the logs.
        Assert.Equal({"0", "0"}, Sql(p, "select Especial from Logs"))

        Dim msg = ""
        ' On success ZerarContagem returns 1 and fills msg. It sets Especial to 1 on every log and
        ' empties Contagem.
        Assert.Equal(1, ZerarContagem(msg))
        Assert.Equal("Autenticação Concluída com Sucesso. Clique em Fechar e reinicie o player", msg)
        Assert.Equal({"1", "1"}, Sql(p, "select Especial from Logs"))
        Assert.Empty(Sql(p, "select * from Contagem"))

        APPPath = p & "\falta\"
        Assert.Equal(0, ZerarContagem(msg))
        Assert.Equal("Não foi possivel abrir o banco de dados", msg)
        AutSerial = ""
    End Sub

    <Fact> Public Sub DesSerial_ConfereODigitoEDepoisOSerialDaLoja()
        ' A 1900 sentinel shows whether DesSerial wrote the decoded expiry into limite.
        Dim limite = #1/1/1900#
        Assert.False(DesSerial(ChaveSomaErrada, "1026-001", limite))
        ' A wrong checksum makes DesSerial return before decoding the date, so limite keeps its
        ' sentinel.
        Assert.Equal(#1/1/1900#, limite)
        ' The checksum passes, so the expiry is decoded, but the store serial does not match.
        Assert.False(DesSerial(ChaveSomaCerta, "1026-001", limite))
        Assert.Equal(#1/1/2000#, limite)
    End Sub

    <Fact> Public Sub CriptografarStr_CincoDigitosPorCaractere()
        ' Each character becomes its five-digit, zero-padded code: '1' gives 00049, '0' gives
        ' 00048 and '-' gives 00045. So eight characters give 40 digits.
        Assert.Equal("0004900048000500005400045000480004800049", CriptografarStr("1026-001"))
        Assert.Equal("", CriptografarStr(""))
    End Sub

    <Fact> Public Sub PegarDados_SeparaPorPontoEVirgulaEBuscarTextoAteAvanca()
        Dim d1 = "", d2 = "", d3 = "", d4 = "", d5 = ""
        ' The last argument says how many fields to fill. The result is True only when each of
        ' them is ended by ';' and is not empty.
        Assert.True(PegarDados("1026;001;abc;", d1, d2, d3, d4, d5, 3))
        Assert.Equal({"1026", "001", "abc"}, {d1, d2, d3})
        Assert.False(PegarDados("1026;;abc;", d1, d2, d3, d4, d5, 3))
        Assert.False(PegarDados("1026;001", d1, d2, d3, d4, d5, 2))

        Dim pos As Long = 0
        Assert.Equal("ab", BuscarTextoAte("ab::cd::ef", pos, "::"))
        ' pos is left on the character after the delimiter: "ab::" is four characters, so the next
        ' read starts at 5.
        Assert.Equal(5L, pos)
        Assert.Equal("cd", BuscarTextoAte("ab::cd::ef", pos, "::"))
        ' With no delimiter after "ef", the result is an empty string rather than the remaining
        ' text, and pos moves to 10, the text's length.
        Assert.Equal("", BuscarTextoAte("ab::cd::ef", pos, "::"))
        Assert.Equal(10L, pos)
    End Sub
End Class
